<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's real windows: starts the main window and answers the modal dialogs and
''' message boxes that a click opens.
''' </summary>
Module UI
    Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Function StartupFile(ByVal Name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name)
    End Function

    ''' <summary>
    ''' Once a visible form that Match accepts is open, Act runs on it: the timer fires inside the
    ''' modal loop of the ShowDialog or MsgBox that the caller then starts.
    ''' </summary>
    Sub OnForm(ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
        Dim Tm As New Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                For Each F As Form In Application.OpenForms
                                    If F.Visible AndAlso Match(F) Then
                                        Tm.Stop()
                                        Act(F)
                                        Exit For
                                    End If
                                Next
                            End Sub
        Tm.Start()
    End Sub

    Sub OnDialog(Of T As Form)(ByVal Act As Action(Of T))
        OnForm(Function(F) TypeOf F Is T, Sub(F) Act(CType(F, T)))
    End Sub

    ''' <summary>
    ''' Answers the next message box with Answer; its text goes into Seen.
    ''' </summary>
    Sub OnMsgBox(ByVal Answer As DialogResult, ByVal Seen As List(Of String))
        OnForm(Function(F) F.GetType().Name = "MessageBoxForm", _
               Sub(F)
                   Seen.Add(CStr(F.GetType().GetField("msgbox_text", Hidden).GetValue(F)))
                   F.DialogResult = Answer
               End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next open or save dialog with the file Path.
    ''' </summary>
    Sub OnFileDialog(ByVal Path As String)
        OnForm(Function(F) F.GetType().Name = "DialogForm", _
               Sub(F)
                   For Each C As Control In F.Controls
                       If C.GetType() Is GetType(ComboBox) AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = Path
                   Next
                   F.AcceptButton.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks a label of a dialog; while the player menu that it shows is up, Act runs on the menu's
    ''' items, then the menu closes.
    ''' </summary>
    Sub AtMenu(ByVal D As Form, ByVal Label As String, ByVal Act As Action(Of Menu.MenuItemCollection))
        Dim Ctx As Menu = CType(D.GetType().GetProperty("ctx_PLList", Hidden).GetValue(D, Nothing), Menu)
        Dim Tm As New Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                Tm.Stop()
                                Act(Ctx.MenuItems)
                                Dim Tracker As Object = GetType(Menu).GetField("tracker", Hidden).GetValue(Ctx)
                                Tracker.GetType().GetMethod("Deactivate", Hidden Or Reflection.BindingFlags.Public).Invoke(Tracker, Nothing)
                            End Sub
        Tm.Start()
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(D.Controls.Find(Label, True)(0), New Object() {EventArgs.Empty})
    End Sub

    Function MenuTexts(ByVal D As Form, ByVal Label As String) As List(Of String)
        Dim Texts As List(Of String) = Nothing
        AtMenu(D, Label, Sub(Items) Texts = Items.Cast(Of MenuItem)().Select(Function(I) I.Text).ToList())
        Return Texts
    End Function

    Sub Pick(ByVal D As Form, ByVal Label As String, ByVal Name As String)
        AtMenu(D, Label, Sub(Items) Items.Cast(Of MenuItem)().First(Function(I) I.Text = Name).PerformClick())
    End Sub

    ''' <summary>
    ''' Starts the main window with Config.xml written from Cfg, or with none, runs Act and closes
    ''' the window.
    ''' </summary>
    Sub WithMain(ByVal Act As Action(Of frm_Main), Optional ByVal Cfg As clsJLEditorConfig = Nothing)
        IO.File.Delete(StartupFile(FILE_CONST))
        If Cfg IsNot Nothing Then Cfg.Save(StartupFile(FILE_CONST))
        Dim Main As New frm_Main
        Try
            Main.Show()
            Act(Main)
        Finally
            GameProv.Config.CfgSys.EndQuery = False
            Main.Close()
            Main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pastes Text into the log and reads its players.
    ''' </summary>
    Sub Paste(ByVal Main As frm_Main, ByVal Text As String)
        Main.txt_Log.Text = Text
        Main.btn_PickPlayer.PerformClick()
    End Sub

    ''' <summary>
    ''' Ann the villager, Bob the werewolf and Cid the seer, by the shipped role file.
    ''' </summary>
    Sub Game(ByVal Main As frm_Main)
        Paste(Main, "Ann: a" & vbCrLf & "Bob: b" & vbCrLf & "Cid: c" & vbCrLf)
        GameProv.Player(0).iYaku = 1
        GameProv.Player(1).iYaku = 5
        GameProv.Player(2).iYaku = 2
    End Sub

    ''' <summary>
    ''' Puts the caret at the end of the log.
    ''' </summary>
    Sub ToEnd(ByVal Main As frm_Main)
        Main.txt_Log.Select(Main.txt_Log.TextLength, 0)
    End Sub
End Module
