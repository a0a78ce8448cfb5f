''' <summary>
''' The main window's inserts and the game dialogs, with the shipped HTML markup.
''' </summary>
Public Class InsertTests
    ''' <summary>
    ''' Each heading button writes at the caret and takes its day number from the text before the
    ''' caret. The log here runs from day 1 to day 2, and then headings are added back at the start.
    ''' </summary>
    <Fact>
    Sub HeadingsCarryTheDayNumberBetweenLineFeeds()
        WithMain(Sub(Main)
                     ' With one automatic line feed, each inserted heading gets one extra line
                     ' break in front, so the meeting heading follows a blank line after the
                     ' existing day heading.
                     GameProv.Config.CfgSys.AutoLineFeed = 1
                     Main.txt_Log.Text = "<h2>1日目</h2>" & vbCrLf
                     ' Inserts go at the caret, so ToEnd places the next heading after the current
                     ' text.
                     ToEnd(Main)
                     Main.btn_Kaigi.PerformClick()
                     Assert.Equal("<h2>1日目</h2>" & vbCrLf & vbCrLf & "<h3>1日目 会議</h3>" & vbCrLf, Main.txt_Log.Text)
                     ToEnd(Main)
                     ' The day button counts on from the last day heading before the caret, so 1日目
                     ' becomes 2日目.
                     Main.btn_Day.PerformClick()
                     Assert.EndsWith(vbCrLf & "<h2>2日目</h2>" & vbCrLf, Main.txt_Log.Text)
                     ' A zero-length selection just before the day 2 heading makes the night
                     ' heading land between the two days. It still carries day 1, the last day
                     ' before the caret.
                     Main.txt_Log.Select(Main.txt_Log.Text.IndexOf("<h2>2日目"), 0)
                     Main.btn_Yoru.PerformClick()
                     Assert.Contains("<h3>1日目 夜の部屋</h3>" & vbCrLf & "<h2>2日目</h2>", Main.txt_Log.Text)
                     ' At position 0 no day heading precedes the caret, yet the vote heading still
                     ' reads day 1. The automatic line feed is added even at the very start of the
                     ' text.
                     Main.txt_Log.Select(0, 0)
                     Main.btn_Vote.PerformClick()
                     Assert.StartsWith(vbCrLf & "<h3>1日目 投票</h3>" & vbCrLf & "<h2>1日目</h2>", Main.txt_Log.Text)

                     ' With TitleWithDead on, the day button first opens the modal frm_Corpse. The
                     ' answer must be armed before the click, because the click only returns once
                     ' the dialog is closed.
                     Dim Opened As Boolean
                     GameProv.Config.CfgSys.TitleWithDead = True
                     OnDialog(Of frm_Corpse)(Sub(D)
                                                 Opened = True
                                                 ' Button2 closes the dialog. The dead-line test
                                                 ' shows that this writes nothing.
                                                 D.Button2.PerformClick()
                                             End Sub)
                     Main.btn_Day.PerformClick()
                     Assert.True(Opened)
                 End Sub)
    End Sub

    ''' <summary>
    ''' With BefButtonChg on, the last pressed insert button is highlighted. The button pressed
    ''' before it gets back the colour Own, captured from the day button before any click.
    ''' </summary>
    <Fact>
    Sub LastPressedButtonTakesTheColour()
        WithMain(Sub(Main)
                     Dim Own As Color = Main.btn_Day.BackColor
                     GameProv.Config.CfgSys.BefButtonChg = True
                     Main.btn_Footer.PerformClick()
                     ' This is the highlight used before BefButtonColor is set.
                     Assert.Equal(Color.FromArgb(208, 255, 255), Main.btn_Footer.BackColor)
                     GameProv.Config.CfgSys.BefButtonColor = Color.Red.ToArgb()
                     Main.btn_Day.PerformClick()
                     ' Color.Red is a named colour, and it never equals an unnamed colour with the
                     ' same value, so these checks compare ToArgb.
                     Assert.Equal(Color.Red.ToArgb(), Main.btn_Day.BackColor.ToArgb())
                     Main.btn_Header.PerformClick()
                     Assert.Equal(Color.Red.ToArgb(), Main.btn_Header.BackColor.ToArgb())
                     ' Pressing the header button moved the highlight away from the day button and
                     ' restored its colour.
                     Assert.Equal(Own, Main.btn_Day.BackColor)
                     ' With the option off, the next click clears the header's highlight without
                     ' marking the footer.
                     GameProv.Config.CfgSys.BefButtonChg = False
                     Main.btn_Footer.PerformClick()
                     Assert.Equal(Own, Main.btn_Header.BackColor)
                     Assert.Equal(Own, Main.btn_Footer.BackColor)
                 End Sub)
    End Sub

    ''' <summary>
    ''' The dead-line dialog writes the checked players as dead and marks them dead. The vote and
    ''' room dialogs then leave those players out of their player menus.
    ''' </summary>
    <Fact>
    Sub DeadLineFlagsPlayersThatTheOtherDialogsLeaveOut()
        WithMain(Sub(Main)
                     Game(Main)
                     ToEnd(Main)
                     ' Button2 with nothing checked writes nothing, so the log still ends with the
                     ' pasted lines.
                     OnDialog(Of frm_Corpse)(Sub(D) D.Button2.PerformClick())
                     Main.btn_Dead.PerformClick()
                     Assert.EndsWith("Cid: c" & vbCrLf, Main.txt_Log.Text)

                     OnDialog(Of frm_Corpse)(Sub(D)
                                                 ' List items are display names: the player's name
                                                 ' followed by the role's mark, as Game sets them up.
                                                 D.lst_PL.SetItemChecked(D.lst_PL.Items.IndexOf("Bob狼"), True)
                                                 D.Button1.PerformClick()
                                             End Sub)
                     Main.btn_Dead.PerformClick()
                     Assert.EndsWith("死者：Bob狼" & vbCrLf, Main.txt_Log.Text)
                     ' Button1 both writes the dead line and sets bDead on the second player.
                     Assert.True(GameProv.Player(1).bDead)

                     ' MenuTexts clicks the first room label inside each dialog and reads the
                     ' player menu's items before Button2 closes the dialog.
                     Dim Voted As List(Of String) = Nothing, Roomd As List(Of String) = Nothing
                     OnDialog(Of frm_Voted)(Sub(D)
                                                Voted = MenuTexts(D, "lbl_Room0")
                                                D.Button2.PerformClick()
                                            End Sub)
                     Main.btn_Voted.PerformClick()
                     ' The room dialog is opened with AutoFilter on. Both menus must still list
                     ' Ann and leave Bob out.
                     GameProv.Config.CfgSys.AutoFilter = True
                     OnDialog(Of frm_Roomd)(Sub(D)
                                                Roomd = MenuTexts(D, "lbl_Room0")
                                                D.Button2.PerformClick()
                                            End Sub)
                     Main.btn_Roomd.PerformClick()
                     For Each Names As List(Of String) In {Voted, Roomd}
                         Assert.Contains("Ann村", Names)
                         Assert.DoesNotContain("Bob狼", Names)
                     Next
                 End Sub)
    End Sub

    ''' <summary>
    ''' Room labels pair up as voter and target: 0 with 1, and 2 with 3. Both rows name Bob, so the
    ''' block ends with Bob as the lynched player, and he is marked dead.
    ''' </summary>
    <Fact>
    Sub VotesWriteEachLineAndTheLynchedPlayer()
        WithMain(Sub(Main)
                     Game(Main)
                     ToEnd(Main)
                     OnDialog(Of frm_Voted)(Sub(D)
                                                Pick(D, "lbl_Room0", "Ann村")
                                                Pick(D, "lbl_Room1", "Bob狼")
                                                Pick(D, "lbl_Room2", "Cid占")
                                                Pick(D, "lbl_Room3", "Bob狼")
                                                D.Button1.PerformClick()
                                            End Sub)
                     Main.btn_Voted.PerformClick()
                     ' The block starts with its own heading right after the existing text. It has
                     ' one line per row in label order, then the lynch line.
                     Assert.EndsWith("Cid: c" & vbCrLf & "<h4>投票結果</h4>" & vbCrLf & "Ann村 → Bob狼" & vbCrLf & _
                                     "Cid占 → Bob狼" & vbCrLf & "処刑：Bob狼" & vbCrLf, Main.txt_Log.Text)
                     Assert.True(GameProv.Player(1).bDead)
                 End Sub)
    End Sub

    ''' <summary>
    ''' A vote row with only its voter set makes OK ask about it in a message box. Answering Cancel
    ''' keeps the dialog open and leaves both the log and the players untouched.
    ''' </summary>
    <Fact>
    Sub OneSidedVoteRowIsAskedAboutAndCancelWritesNothing()
        WithMain(Sub(Main)
                     Game(Main)
                     Dim Before As String = Main.txt_Log.Text, Seen As New List(Of String), StillOpen As Boolean
                     OnDialog(Of frm_Voted)(Sub(D)
                                                Pick(D, "lbl_Room0", "Ann村")
                                                ' The message box is modal too, so its answer is
                                                ' armed inside the dialog handler before Button1 is
                                                ' pressed.
                                                OnMsgBox(DialogResult.Cancel, Seen)
                                                D.Button1.PerformClick()
                                                StillOpen = D.Visible
                                                ' The dialog has to be closed here because Cancel
                                                ' left it open, and the vote click would otherwise
                                                ' not return.
                                                D.Close()
                                            End Sub)
                     Main.btn_Voted.PerformClick()
                     Assert.Single(Seen)
                     Assert.True(StillOpen)
                     Assert.Equal(Before, Main.txt_Log.Text)
                     Assert.False(GameProv.Player(1).bDead)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Writing the same rooms twice adds the block twice, but AryRoomJ keeps each room once. The
    ''' room-name dialog then offers those rooms as titles.
    ''' </summary>
    <Fact>
    Sub RoomsGoIntoTheTextOnceEachAndTitleOffersThem()
        WithMain(Sub(Main)
                     Game(Main)
                     Main.txt_Log.Text = ""
                     For Each Time As Integer In {1, 2}
                         OnDialog(Of frm_Roomd)(Sub(D)
                                                    Pick(D, "lbl_Room0", "Ann村")
                                                    Pick(D, "lbl_Room1", "Bob狼")
                                                    ' Label 2 stays empty, so label 3 has no partner. It
                                                    ' is written as the name alone, and no message box
                                                    ' is armed or needed.
                                                    Pick(D, "lbl_Room3", "Cid占")
                                                    D.Button1.PerformClick()
                                                End Sub)
                         Main.btn_Roomd.PerformClick()
                     Next
                     ' The second run starts a new block right after the first, which is why this
                     ' check ends on an h4 tag.
                     Assert.StartsWith("<h4>部屋割り</h4>" & vbCrLf & "Ann村 → Bob狼" & vbCrLf & "Cid占" & vbCrLf & "<h4>", Main.txt_Log.Text)
                     ' Two runs leave two entries, not four.
                     Assert.Equal(New Object() {"Ann村 → Bob狼", "Cid占"}, GameProv.AryRoomJ.ToArray())

                     Main.txt_Log.Text = ""
                     Dim Offered As Object() = Nothing
                     OnDialog(Of frm_RoomName)(Sub(D)
                                                   ' The offered titles are a fixed first entry, then
                                                   ' each room from AryRoomJ with の部屋 added.
                                                   Offered = D.cmb_Room.Items.Cast(Of Object)().ToArray()
                                                   D.cmb_Room.SelectedIndex = 1
                                                   ' Index 1 is the first room. OK writes it as an h4
                                                   ' heading into the emptied log.
                                                   D.Button1.PerformClick()
                                               End Sub)
                     Main.btn_RoomName.PerformClick()
                     Assert.Equal(New Object() {"幽霊＆観戦", "Ann村 → Bob狼の部屋", "Cid占の部屋"}, Offered)
                     Assert.Equal("<h4>Ann村 → Bob狼の部屋</h4>" & vbCrLf, Main.txt_Log.Text)
                     ' Closing without OK leaves the log as it was.
                     OnDialog(Of frm_RoomName)(Sub(D) D.Close())
                     Main.btn_RoomName.PerformClick()
                     Assert.Equal("<h4>Ann村 → Bob狼の部屋</h4>" & vbCrLf, Main.txt_Log.Text)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Header, filler, the chosen extra item and footer are written as the markup gives them. Each
    ''' goes after the one before, with no line feeds between them.
    ''' </summary>
    <Fact>
    Sub OtherItemsInsertAsTheyAre()
        WithMain(Sub(Main)
                     Main.btn_Header.PerformClick()
                     Main.btn_Filler1.PerformClick()
                     Main.cmb_Etc.SelectedIndex = 1
                     Main.btn_Etc.PerformClick()
                     Main.btn_Footer.PerformClick()
                     Assert.Equal(New Object() {"ネタバレ注意", "引用の始め", "引用の終わり"}, Main.cmb_Etc.Items.Cast(Of Object)().ToArray())
                     Assert.Equal("<html><body><hr><blockquote></body></html>", Main.txt_Log.Text)
                 End Sub)
    End Sub
End Class
