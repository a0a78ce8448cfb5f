''' <summary>
''' The start, settings, markups, players, the settings dialog and the jump list.
''' </summary>
Public Class MainTests
    ''' <summary>
    ''' A Config.xml written from Cfg is read at start, and the shipped rule and role data are
    ''' loaded. Closing the window writes the settings back to the same file.
    ''' </summary>
    <Fact>
    Sub StartLoadsSettingsAndShippedDataAndCloseSavesThem()
        Dim Cfg As New clsJLEditorConfig
        Cfg.CfgSys.BefVersion = INFO_VERSION
        Cfg.CfgSys.AutoLineFeed = 3
        WithMain(Sub(Main)
                     Assert.Equal(3, GameProv.Config.CfgSys.AutoLineFeed)
                     Assert.Equal("HTML", Main.Mark.MarkTitle)
                     Assert.Equal("標準ルール", Main.RuleList(0))
                     Assert.Equal("司会", GameProv.Yaku(YAKU_SIKAI).sYakuName)
                     ' EditBy is changed only while the window is open, so finding it in the file
                     ' shows that the close saved it.
                     GameProv.Config.CfgSys.EditBy = "Ed"
                 End Sub, Cfg)
        ' WithMain has closed the window by this point, so this reads what the close wrote.
        Dim Saved As clsJLEditorConfig = clsSettingClsBase.Load(Of clsJLEditorConfig)(StartupFile(FILE_CONST))
        Assert.Equal("Ed", Saved.CfgSys.EditBy)
        Assert.Equal(3, Saved.CfgSys.AutoLineFeed)
        ' Cfg set no DefMark, so HTML was chosen at start and written back.
        Assert.Equal("HTML", Saved.CfgSys.DefMark)
    End Sub

    ''' <summary>
    ''' With EndQuery on, closing asks once. Answering No keeps the window shown and writes no
    ''' Config.xml, since WithMain deleted it before start.
    ''' </summary>
    <Fact>
    Sub EndQueryAnsweredNoKeepsTheWindowOpen()
        WithMain(Sub(Main)
                     Dim Seen As New List(Of String)
                     ' WithMain turns EndQuery off again before its own Close, so the window can
                     ' still be shut at the end.
                     GameProv.Config.CfgSys.EndQuery = True
                     OnMsgBox(DialogResult.No, Seen)
                     Main.Close()
                     Assert.Single(Seen)
                     Assert.True(Main.Visible)
                     Assert.False(IO.File.Exists(StartupFile(FILE_CONST)))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Markups load from MarkFolder and are listed by Priority, not by file name, so b.xml comes
    ''' first. DefMark picks the current markup, and choosing another writes it back to DefMark.
    ''' </summary>
    <Fact>
    Sub MarkupsSortByPriorityAndDefMarkIsChosen()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(Dir)
        Call New clsMarkUp With {.MarkTitle = "Late", .Priority = 9}.Save(IO.Path.Combine(Dir, "a.xml"))
        Call New clsMarkUp With {.MarkTitle = "Early", .Priority = 1}.Save(IO.Path.Combine(Dir, "b.xml"))
        Dim Cfg As New clsJLEditorConfig
        Cfg.CfgUser.MarkFolder = Dir
        Cfg.CfgSys.DefMark = "Late"
        WithMain(Sub(Main)
                     Assert.Equal(New Object() {"Early", "Late"}, Main.cmb_Mark.Items.Cast(Of Object)().ToArray())
                     Assert.Equal("Late", Main.Mark.MarkTitle)
                     Main.cmb_Mark.SelectedIndex = 0
                     Assert.Equal("Early", Main.Mark.MarkTitle)
                     Assert.Equal("Early", GameProv.Config.CfgSys.DefMark)
                 End Sub, Cfg)
    End Sub

    ''' <summary>
    ''' Picking players lists each name once, in order of first appearance, with its line count and
    ''' an unset role. The role combo then changes the selected row.
    ''' </summary>
    <Fact>
    Sub PastedLogListsPlayersAndChosenRoleShowsInName()
        WithMain(Sub(Main)
                     Paste(Main, "Ann: hi" & vbCrLf & "Bob: yo" & vbCrLf & "Ann: ok" & vbCrLf)
                     Dim Rows As ListView.ListViewItemCollection = Main.lvw_PL.Items
                     Assert.Equal(2, Rows.Count)
                     Assert.Equal({"Ann", "2", "未設定"}, Rows(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(S) S.Text))
                     Assert.Equal({"Bob", "1", "未設定"}, Rows(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(S) S.Text))
                     Rows(0).Selected = True
                     ' Combo index 5 + 2 picks role 5, the role Game gives Bob. Index 0 gives
                     ' YAKU_HIDDEN.
                     Main.cmb_Yaku.SelectedIndex = 5 + 2
                     Assert.Equal("人狼", Rows(0).SubItems(2).Text)
                     Assert.Equal("Ann狼", GameProv.PLNameD(0))
                     Rows(1).Selected = True
                     Main.cmb_Yaku.SelectedIndex = 0
                     Assert.Equal(YAKU_HIDDEN, GameProv.Player(1).iYaku)
                 End Sub)
    End Sub

    ''' <summary>
    ''' PLNameD adds the role mark for a player with a role and none without one, and it gives an
    ''' empty string past the last player. PLSearch finds a player by bare or display name, while a
    ''' mark placed before the name returns -1.
    ''' </summary>
    <Fact>
    Sub DisplayNameAndSearchFollowTheRole()
        WithMain(Sub(Main)
                     Paste(Main, "Ann: hi" & vbCrLf & "Bob: yo")
                     GameProv.Player(0).iYaku = YAKU_SIKAI
                     Assert.Equal(2, GameProv.PLCount)
                     Assert.Equal("Ann司", GameProv.PLNameD(0))
                     Assert.Equal("Bob", GameProv.PLNameD(1))
                     Assert.Equal("", GameProv.PLNameD(2))
                     Assert.Equal(0, GameProv.PLSearch("Ann司"))
                     Assert.Equal(0, GameProv.PLSearch("Ann"))
                     Assert.Equal(-1, GameProv.PLSearch("司Ann"))
                     Assert.Equal(0, Player_Counter(2))
                     ' A paste with no name lines leaves no players, and searching for an empty
                     ' name then gives -1.
                     Paste(Main, "no names here")
                     Assert.Equal(0, GameProv.PLCount)
                     Assert.Equal(-1, GameProv.PLSearch(""))
                 End Sub)
    End Sub

    ''' <summary>
    ''' In frm_Config, Button2 drops the change and Button3 applies it. With chk_YakuDispFirst
    ''' applied, the mark comes before the name.
    ''' </summary>
    <Fact>
    Sub SettingsDialogOkTakesEffectAndCancelDoesNot()
        WithMain(Sub(Main)
                     Paste(Main, "Ann: hi")
                     GameProv.Player(0).iYaku = 5
                     OnDialog(Of frm_Config)(Sub(D)
                                                 D.chk_YakuDispFirst.Checked = True
                                                 D.Button2.PerformClick()
                                             End Sub)
                     Main.mnu_Config.PerformClick()
                     Assert.Equal("Ann狼", GameProv.PLNameD(0))
                     OnDialog(Of frm_Config)(Sub(D)
                                                 D.chk_YakuDispFirst.Checked = True
                                                 D.Button3.PerformClick()
                                             End Sub)
                     Main.mnu_Config.PerformClick()
                     Assert.Equal("狼Ann", GameProv.PLNameD(0))
                 End Sub)
    End Sub

    <Fact>
    Sub JumpListsHeadingsAndMovesTheCaret()
        WithMain(Sub(Main)
                     Main.txt_Log.Text = "Ann: hi" & vbCrLf & "<h2>1日目</h2>" & vbCrLf & "x" & vbLf & "<h3>1日目 会議</h3>"
                     Dim Ary As ArrayList = Nothing
                     Main.MakeIndex(Ary)
                     Assert.Equal(2, Ary.Count)
                     Dim Mid As frm_Main.clsMidInfo = CType(Ary(1), frm_Main.clsMidInfo)
                     Assert.Equal("<h3>1日目 会議</h3>", Mid.Str)
                     Assert.Equal(4, Mid.Line)
                     ' Callet is the heading's character offset in the text.
                     Assert.Equal(Main.txt_Log.Text.IndexOf("<h3>"), CInt(Mid.Callet))

                     OnDialog(Of frm_Jump)(Sub(D)
                                               D.List.Items(1).Selected = True
                                               ' Button3 jumps to the selected entry. Closing the
                                               ' dialog instead leaves the caret where it is.
                                               D.Button3.PerformClick()
                                           End Sub)
                     Main.mnu_Jump.PerformClick()
                     Assert.Equal(CInt(Mid.Callet), Main.txt_Log.SelectionStart)
                     OnDialog(Of frm_Jump)(Sub(D) D.Close())
                     Main.mnu_Jump.PerformClick()
                     Assert.Equal(CInt(Mid.Callet), Main.txt_Log.SelectionStart)
                 End Sub)
    End Sub
End Class
