''' <summary>
''' The editing tools, work files, game info, the role table and the about box.
''' </summary>
Public Class EditTests
    Const Text3 As String = "a" & vbCrLf & vbCrLf & "b" & vbCrLf & "c"

    ''' <summary>
    ''' Runs frm_PTdlg from Item with the range Opt and the colour or characters Value; Nothing
    ''' closes the dialog by its title bar.
    ''' </summary>
    Sub RunPT(ByVal Main As frm_Main, ByVal Item As ToolStripMenuItem, ByVal Opt As String, ByVal Value As String)
        ' The handler is queued before Item.PerformClick, because the menu handler shows frm_PTdlg
        ' modally and returns only after the dialog has closed.
        OnDialog(Of frm_PTdlg)(Sub(D)
                                   ' Closing by the title bar leaves dlg.Value at EDIT_CANCEL,
                                   ' which mnu_PTdlg_Click set before ShowDialog, so EditLines
                                   ' returns without touching the log.
                                   If Value Is Nothing Then D.Close() : Exit Sub
                                   ' Opt is the Name of one of the dialog's range radio buttons;
                                   ' the collection's string indexer finds it by that name.
                                   CType(D.Controls(Opt), RadioButton).Checked = True
                                   ' ColorVisible comes from which menu item opened the dialog:
                                   ' the colour form takes a combo item, the insert form takes
                                   ' free text.
                                   If D.ColorVisible Then D.cmb_Color.SelectedItem = Value Else D.txt_Char.Text = Value
                                   D.Button1.PerformClick()
                               End Sub)
        Item.PerformClick()
    End Sub

    <Fact>
    Sub ColourChangeWrapsEachNonEmptyLineOfTheRange()
        WithMain(Sub(Main)
                     Dim Red As String = "<font color=""red"">"
                     ' Each run gives the range button, the text to select ("" leaves a bare caret
                     ' before "c") and the expected log. For opt_Over the caret sits at offset 8,
                     ' so EditLines takes "a\r\n\r\nb\r\n", splits it on Lf into "a\r", "\r",
                     ' "b\r" and "", and wraps only a and b. The empty pieces are skipped, and "c"
                     ' lies outside the range.
                     For Each Run As String() In {({"opt_ALL", "", Red & "a</font>" & vbCrLf & vbCrLf & Red & "b</font>" & vbCrLf & Red & "c</font>"}),
                                                  ({"opt_Over", "", Red & "a</font>" & vbCrLf & vbCrLf & Red & "b</font>" & vbCrLf & "c"}),
                                                  ({"opt_Under", "", "a" & vbCrLf & vbCrLf & "b" & vbCrLf & Red & "c</font>"}),
                                                  ({"opt_Selected", vbCrLf & "b" & vbCrLf, "a" & vbCrLf & vbCrLf & Red & "b</font>" & vbCrLf & "c"})}
                         Main.txt_Log.Text = Text3
                         ' A zero-length selection at "c" gives opt_Over and opt_Under their split
                         ' point; opt_ALL ignores it.
                         Main.txt_Log.Select(Text3.IndexOf("c"), Run(1).Length)
                         ' For opt_Selected the selection is "\r\nb\r\n" from offset 3, whose Lf
                         ' pieces are "\r", "b\r" and "". Only b is wrapped, and "</font>" lands
                         ' before its Cr, so the CrLf stays intact.
                         If Run(1) <> "" Then Main.txt_Log.Select(Text3.IndexOf(Run(1)), Run(1).Length)
                         RunPT(Main, Main.mnu_Color, Run(0), "red")
                         Assert.Equal(Run(2), Main.txt_Log.Text)
                     Next
                     Main.txt_Log.Text = Text3
                     ' A cancelled dialog must leave the text exactly as it was.
                     RunPT(Main, Main.mnu_Color, "opt_ALL", Nothing)
                     Assert.Equal(Text3, Main.txt_Log.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub InsertedCharactersGoInFrontOfEachLine()
        WithMain(Sub(Main)
                     Main.txt_Log.Text = Text3
                     ' Empty characters are ignored, because mnu_PTdlg_Click edits only when
                     ' PTColor is not "".
                     RunPT(Main, Main.mnu_InsChar, "opt_ALL", "")
                     Assert.Equal(Text3, Main.txt_Log.Text)
                     ' Inserted characters are added with SkipEmpty off, so the empty second line
                     ' also gets "> ".
                     RunPT(Main, Main.mnu_InsChar, "opt_ALL", "> ")
                     Assert.Equal("> a" & vbCrLf & "> " & vbCrLf & "> b" & vbCrLf & "> c", Main.txt_Log.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub ShippedDeletePatternsRemoveWhatTheySay()
        WithMain(Sub(Main)
                     ' The check marks come from each shipped pattern's DefVal: the first two are
                     ' on and the third is off.
                     Assert.Equal({True, True, False}, Enumerable.Range(0, 3).Select(Function(i) Main.clb_Del.GetItemChecked(i)))
                     Main.txt_Log.Text = "Ann: hi  " & vbCrLf & "You see Bob." & vbCrLf & vbCrLf & "Bob: yo"
                     ' With only the default patterns checked, the trailing spaces and the whole
                     ' "You see" line go, but the empty line stays.
                     Main.btn_Del.PerformClick()
                     Assert.Equal("Ann: hi" & vbCrLf & vbCrLf & "Bob: yo", Main.txt_Log.Text)
                     ' Checking the third pattern then removes the empty line left behind.
                     Main.clb_Del.SetItemChecked(2, True)
                     Main.btn_Del.PerformClick()
                     Assert.Equal("Ann: hi" & vbCrLf & "Bob: yo", Main.txt_Log.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub WorkFileOpensAgainAfterNewAndOtherFilesChangeNothing()
        ' A fresh name in the temp folder keeps runs from reading each other's work files.
        Dim Work As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".jle")
        WithMain(Sub(Main)
                     Game(Main)
                     ' The room and rule are set so the test can see mnu_New clear AryRoomJ and
                     ' reset info through NewInfo.
                     GameProv.AryRoomJ.Add("Ann村")
                     GameProv.info.Rule = "R"
                     OnFileDialog(Work)
                     Main.mnu_Save.PerformClick()
                     Main.mnu_New.PerformClick()
                     Assert.Equal("", Main.txt_Log.Text)
                     Assert.Equal(0, Main.lvw_PL.Items.Count)
                     Assert.Equal(0, GameProv.AryRoomJ.Count)
                     Assert.Equal("", GameProv.info.Rule)

                     ' Reopening must bring back the log, the players with their roles, the rooms
                     ' and the game info, so the work file carries all of them.
                     OnFileDialog(Work)
                     Main.mnu_Open.PerformClick()
                     Assert.StartsWith("Ann: a", Main.txt_Log.Text)
                     Assert.Equal("Bob", Main.lvw_PL.Items(1).Text)
                     Assert.Equal("人狼", Main.lvw_PL.Items(1).SubItems(2).Text)
                     Assert.Equal(New Object() {"Ann村"}, GameProv.AryRoomJ.ToArray())
                     Assert.Equal("R", GameProv.info.Rule)

                     Dim Seen As New List(Of String)
                     ' A plain text file is not a work file, so opening it must show one message
                     ' and change nothing.
                     IO.File.WriteAllText(Work, "Ann: renamed text")
                     OnFileDialog(Work)
                     OnMsgBox(DialogResult.OK, Seen)
                     Main.mnu_Open.PerformClick()
                     ' A binary file holding a Hashtable deserializes to the wrong type; the
                     ' second message names that type.
                     Using Fs As IO.FileStream = IO.File.Create(Work)
                         Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(Fs, New Hashtable)
                     End Using
                     OnFileDialog(Work)
                     OnMsgBox(DialogResult.OK, Seen)
                     Main.mnu_Open.PerformClick()
                     ' Two messages were shown, and the log and all three players are still those
                     ' of the earlier game.
                     Assert.Equal(2, Seen.Count)
                     Assert.Contains("System.Collections.Hashtable", Seen(1))
                     Assert.StartsWith("Ann: a", Main.txt_Log.Text)
                     Assert.Equal(3, Main.lvw_PL.Items.Count)
                 End Sub)
    End Sub

    <Fact>
    Sub GameInfoDialogEditsTheGame()
        WithMain(Sub(Main)
                     Game(Main)
                     OnDialog(Of frm_GameInfo)(Sub(D)
                                                   D.cmb_Rule.SelectedIndex = 1
                                                   D.cmb_Winner.SelectedIndex = 1
                                                   ' Index 2 gives GuardsDay 4, and opt_Yuu gives
                                                   ' GuardsTime 1, as the next assertions show.
                                                   D.cmb_Guards.SelectedIndex = 2
                                                   D.opt_Yuu.Checked = True
                                                   D.cmb_EditBy.Text = "Ann"
                                                   D.Button1.PerformClick()
                                               End Sub)
                     Main.mnu_GameInfo.PerformClick()
                     With GameProv.info
                         Assert.Equal({"初心者ルール", "狼サイド", "Ann"}, {.Rule, .Winner, .EditBy})
                         Assert.Equal({4, 1}, {.GuardsDay, .GuardsTime})
                     End With
                     ' The editor's name is also kept in the config, so it can be offered again.
                     Assert.Equal("Ann", GameProv.Config.CfgSys.EditBy)
                 End Sub)
    End Sub

    <Fact>
    Sub RoleTableAndGameInfoFillTheirTokens()
        WithMain(Sub(Main)
                     Paste(Main, "Ann: a" & vbCrLf & "Bob: b" & vbCrLf & "Cid: c" & vbCrLf & "Dan: d" & vbCrLf & "Mod: m")
                     For Each i As Integer In {0, 1, 2, 3, 4}
                         ' Ann and Cid get role 1 and Bob gets role 5. Dan is hidden and Mod
                         ' hosts, so FillList counts neither, which gives Persons 3, a balance of
                         ' 村人2 and 人狼1, and Stay 2 once Bob is dead.
                         GameProv.Player(i).iYaku = {1, 5, 1, YAKU_HIDDEN, YAKU_SIKAI}(i)
                     Next
                     GameProv.Player(1).bDead = True
                     With GameProv.info
                         .Rule = "標準ルール" : .Winner = "村サイド" : .EditBy = "Ed" : .Siten = "Ann"
                         .GameNo = 12 : .GuardsDay = 3 : .GuardsTime = 1 : .GameDate = New Date(2006, 11, 4)
                     End With
                     ' DayCount finds two Day titles in the whole log, so the game-day tokens read
                     ' 2.
                     Main.txt_Log.Text = "<h2>1日目</h2>" & vbCrLf & "<h2>2日目</h2>" & vbCrLf
                     ' The inserts go in at the caret, so the caret is moved past the headings for
                     ' the expected text to follow them.
                     ToEnd(Main)
                     Main.btn_GameInfo.PerformClick()
                     Main.btn_HaiyakuList.PerformClick()
                     ' Role names in the table come from PLNameD, with the short name behind the
                     ' name because YakuDispFirst is off here.
                     Assert.Equal("<h2>1日目</h2>" & vbCrLf & "<h2>2日目</h2>" & vbCrLf & _
                                  "<h1>第１２ゲーム（2006/11/04）</h1>" & vbCrLf & "ルール：標準ルール" & vbCrLf & _
                                  "ガード到着：3日目の夕方" & vbCrLf & "勝利：村サイド" & vbCrLf & "編集：Ed（Ann視点）" & vbCrLf & _
                                  "<h2>配役 3人（村人2、人狼1）</h2>" & vbCrLf & _
                                  "２００６年１１月４日 第12ゲーム（2006/11/4）" & vbCrLf & "役職：村人、人狼" & vbCrLf & "司会：Mod" & vbCrLf & _
                                  "Ann村" & vbCrLf & "Bob狼" & vbCrLf & "Cid村" & vbCrLf & _
                                  "2日目（２日目）で終了、生存 2人（２人）、参加 ３人、期限 ３日目" & vbCrLf, Main.txt_Log.Text)

                     ' NumWideChar switches the balance counts to full-width digits. An emptied
                     ' Rule token makes Rep skip it, so the literal placeholder stays in the
                     ' output.
                     Main.Mark.HaiyakuSetting.NumWideChar = True
                     Main.Mark.HaiyakuListMark.Rule = ""
                     Main.txt_Log.Text = ""
                     Main.btn_GameInfo.PerformClick()
                     Main.btn_HaiyakuList.PerformClick()
                     Assert.Contains("ルール：{Rule}", Main.txt_Log.Text)
                     Assert.Contains("（村人２、人狼１）", Main.txt_Log.Text)
                     ' Without a HaiyakuListMark, FillList returns the template unchanged.
                     Main.Mark.HaiyakuListMark = Nothing
                     Main.txt_Log.Text = ""
                     Main.btn_HaiyakuList.PerformClick()
                     Assert.Equal(Main.Mark.HaiyakuList, Main.txt_Log.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub AboutShowsVersionAndSite()
        WithMain(Sub(Main)
                     Dim Seen As New List(Of String)
                     OnMsgBox(DialogResult.OK, Seen)
                     Main.mnu_About.PerformClick()
                     ' The about message must contain each of these pieces.
                     For Each Part As String In {APP_TITLE, INFO_VERSION, INFO_RELEASE, INFO_COPYRIGHT, INFO_SITEURL}
                         Assert.Contains(Part, Seen(0))
                     Next
                 End Sub)
    End Sub
End Class
