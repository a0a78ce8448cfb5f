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

End Module
