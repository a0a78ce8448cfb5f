Imports System.Text.RegularExpressions

''' <summary>
''' The main window: the log being edited, its players and roles, and the buttons that write the
''' chosen markup's items into the log at the caret.
''' </summary>
Public Class frm_Main

    ''' <summary>
    ''' The markup chosen in cmb_Mark.
    ''' </summary>
    Public Mark As clsMarkUp
    Public RuleList As clsRule
    Private DelPattern As clsDelPattern

    ''' <summary>
    ''' The insert button pressed last, and its own colour.
    ''' </summary>
    Private BefButton As Button
    Private BefColor As Color

    ''' <summary>
    ''' A heading that MakeIndex found: the line, its number from 1 and the offset of its start.
    ''' </summary>
    Public Class clsMidInfo
        Public Str As String
        Public Line As Long
        Public Callet As Long
    End Class

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frm_Main)
    End Sub

    ''' <summary>
    ''' A data file's path. A relative folder or name is taken from the program's own folder.
    ''' </summary>
    Private Shared Function DataFile(ByVal Folder As String, Optional ByVal Name As String = "") As String
        Return System.IO.Path.Combine(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Folder), Name)
    End Function

    Private Sub frm_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, YakuList As clsYakuList

        GameProv.Config = clsSettingClsBase.Load(Of clsJLEditorConfig)(DataFile(FILE_CONST))
        GameProv.Config.Initialize()
        With GameProv.Config.CfgUser
            ' Blank names fall back to the data files shipped beside the program.
            If Trim(.MarkFolder) = "" Then .MarkFolder = "MarkUp"
            If Trim(.CfgFolder) = "" Then .CfgFolder = "Config"
            If Trim(.YakuFile) = "" Then .YakuFile = "Yaku.xml"
            If Trim(.RuleFile) = "" Then .RuleFile = "Rule.xml"
            If Trim(.DelFile) = "" Then .DelFile = "DelPattern.xml"
            ReadMarkFiles(DataFile(.MarkFolder))
            RuleList = clsSettingClsBase.Load(Of clsRule)(DataFile(.CfgFolder, .RuleFile))
            DelPattern = clsSettingClsBase.Load(Of clsDelPattern)(DataFile(.CfgFolder, .DelFile))
            YakuList = clsSettingClsBase.Load(Of clsYakuList)(DataFile(.CfgFolder, .YakuFile))
        End With

        ReDim GameProv.Yaku(YakuList.YakuList.Count - 1)
        For i = 0 To GameProv.Yaku.GetUpperBound(0)
            GameProv.Yaku(i).sYakuName = YakuList(i)
            GameProv.Yaku(i).sYakuSName = YakuList.sYakuSName(i)
        Next
        ShowPlayers()

        For i = 0 To MarkList.Count - 1
            cmb_Mark.Items.Add(CType(MarkList(i), clsMarkUp).MarkTitle)
        Next
        ComboSel(GameProv.Config.CfgSys.DefMark, cmb_Mark, 0)

        For i = 0 To DelPattern.DelList.Count - 1
            clb_Del.Items.Add(DelPattern(i), CType(DelPattern.DelList(i), clsDelPattern.clsRegexList).DefVal)
        Next
    End Sub

    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If GameProv.Config.CfgSys.EndQuery AndAlso _
           MsgBox("終了してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APP_TITLE) <> MsgBoxResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If
        GameProv.Config.Save(DataFile(FILE_CONST))
    End Sub

    Private Sub cmb_Mark_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Mark.SelectedIndexChanged
        Dim i As Integer

        Mark = CType(MarkList(cmb_Mark.SelectedIndex), clsMarkUp)
        GameProv.Config.CfgSys.DefMark = Mark.MarkTitle
        cmb_Etc.Items.Clear()
        For i = 0 To Mark.Etc.Count - 1
            cmb_Etc.Items.Add(CType(Mark.Etc(i), clsMarkUp.clsMarkUpEtc).Caption)
        Next
        If cmb_Etc.Items.Count > 0 Then cmb_Etc.SelectedIndex = 0
    End Sub

    '------------------------------------------------------------------------------------
    ' Players
    '------------------------------------------------------------------------------------

    ''' <summary>
    ''' Lists the roles to choose from (hidden, unset, then the roles by index, so that an item's
    ''' index is iYaku + 2) and the players with their says and roles.
    ''' </summary>
    Private Sub ShowPlayers()
        Dim i As Integer

        cmb_Yaku.Items.Clear()
        cmb_Yaku.Items.AddRange(New Object() {"非表示", "未設定"})
        For i = 0 To GameProv.Yaku.GetUpperBound(0)
            cmb_Yaku.Items.Add(GameProv.Yaku(i).sYakuName)
        Next
        lvw_PL.Items.Clear()
        For i = 0 To GameProv.PLCount - 1
            With GameProv.Player(i)
                lvw_PL.Items.Add(.sName).SubItems.AddRange(New String() {CStr(.iSay), CStr(cmb_Yaku.Items(.iYaku + 2))})
            End With
        Next
    End Sub

    Private Sub btn_PickPlayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_PickPlayer.Click
        PickPlayer(txt_Log.Text)
        ShowPlayers()
    End Sub

    Private Sub lvw_PL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PL.SelectedIndexChanged
        If lvw_PL.SelectedIndices.Count = 0 Then Exit Sub
        cmb_Yaku.SelectedIndex = GameProv.Player(lvw_PL.SelectedIndices(0)).iYaku + 2
    End Sub

    Private Sub cmb_Yaku_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Yaku.SelectedIndexChanged
        If lvw_PL.SelectedIndices.Count = 0 OrElse cmb_Yaku.SelectedIndex < 0 Then Exit Sub
        GameProv.Player(lvw_PL.SelectedIndices(0)).iYaku = cmb_Yaku.SelectedIndex - 2
        lvw_PL.SelectedItems(0).SubItems(2).Text = cmb_Yaku.Text
    End Sub

    '------------------------------------------------------------------------------------
    ' Inserts
    '------------------------------------------------------------------------------------

    ''' <summary>
    ''' Writes s into the log at the caret.
    ''' </summary>
    Private Sub InsertText(ByVal s As String)
        txt_Log.SelectionLength = 0
        txt_Log.SelectedText = s
    End Sub

    Private Function Fill(ByVal Item As String, ByVal Value As String) As String
        Return Item.Replace(Mark.Inmark, Value)
    End Function

    ''' <summary>
    ''' The markup item that the button's Tag names.
    ''' </summary>
    Private Function TagItem(ByVal sender As Object) As String
        Return CStr(GetType(clsMarkUp).GetField(CStr(CType(sender, Button).Tag)).GetValue(Mark))
    End Function

    ''' <summary>
    ''' With Config.CfgSys.BefButtonChg, the button pressed last takes BefButtonColor; the one
    ''' before gets its own colour back.
    ''' </summary>
    Private Sub Pressed(ByVal sender As Object)
        If BefButton IsNot Nothing Then BefButton.BackColor = BefColor
        BefButton = Nothing
        If Not GameProv.Config.CfgSys.BefButtonChg Then Exit Sub
        BefButton = CType(sender, Button)
        BefColor = BefButton.BackColor
        BefButton.BackColor = Color.FromArgb(GameProv.Config.CfgSys.BefButtonColor)
    End Sub

    ''' <summary>
    ''' The number of Day titles in s: Mark.Day with a number in place of Inmark.
    ''' </summary>
    Private Function DayCount(ByVal s As String) As Integer
        Dim i As Integer, Parts() As String = Mark.Day.Split(New String() {Mark.Inmark}, StringSplitOptions.None)
        For i = 0 To Parts.GetUpperBound(0)
            Parts(i) = Regex.Escape(Parts(i))
        Next
        Return Regex.Matches(s, Join(Parts, "\d+")).Count
    End Function

    ''' <summary>
    ''' Inserts the heading that the button's Tag names, between Config.CfgSys.AutoLineFeed line
    ''' breaks. Day opens the next day: the Day titles above the caret plus one; the others belong
    ''' to the day above them (1 when there is none).
    ''' </summary>
    Private Sub btn_Heading_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Day.Click, btn_Kaigi.Click, btn_Vote.Click, btn_Room.Click, btn_Yoru.Click
        Dim LF As String = Replace(Space(GameProv.Config.CfgSys.AutoLineFeed), " ", vbCrLf)
        Dim Days As Integer = DayCount(txt_Log.Text.Substring(0, txt_Log.SelectionStart))

        Pressed(sender)
        If sender Is btn_Day Then Days += 1 Else Days = Math.Max(Days, 1)
        InsertText(LF & Fill(TagItem(sender), CStr(Days)) & LF)
        If sender Is btn_Day AndAlso GameProv.Config.CfgSys.TitleWithDead Then InsertDead()
    End Sub

    Private Sub btn_Item_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Header.Click, btn_Footer.Click, btn_Filler1.Click, btn_Filler2.Click, btn_Filler3.Click
        Pressed(sender)
        InsertText(TagItem(sender))
    End Sub

    Private Sub btn_Etc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Etc.Click
        Pressed(sender)
        If cmb_Etc.SelectedIndex < 0 Then Exit Sub
        InsertText(CType(Mark.Etc(cmb_Etc.SelectedIndex), clsMarkUp.clsMarkUpEtc).Value)
    End Sub

    Private Sub btn_Dead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Dead.Click
        Pressed(sender)
        InsertDead()
    End Sub

    Private Sub InsertDead()
        Using dlg As New frm_Corpse
            dlg.ShowDialog(Me)
            If dlg.CorpseAry IsNot Nothing Then InsertText(Fill(Mark.Dead, Join(dlg.CorpseAry.ToArray(), "、")) & vbCrLf)
        End Using
    End Sub

    ''' <summary>
    ''' Head, then each item of Ary, each on its own line.
    ''' </summary>
    Private Shared Function Block(ByVal Head As String, ByVal Ary As ArrayList) As String
        Block = Head & vbCrLf
        For Each Line As String In Ary
            Block &= Line & vbCrLf
        Next
    End Function

    Private Sub btn_Voted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Voted.Click
        Dim s As String

        Pressed(sender)
        Using dlg As New frm_Voted
            dlg.ShowDialog(Me)
            If dlg.VoteAry Is Nothing Then Exit Sub
            s = Block(Mark.Voted, dlg.VoteAry)
            If dlg.Rinch <> "" Then s &= Fill(Mark.Deadv, dlg.Rinch) & vbCrLf
            InsertText(s)
        End Using
    End Sub

    ''' <summary>
    ''' Each room also goes into GameProv.AryRoomJ, once, for frm_RoomName to offer.
    ''' </summary>
    Private Sub btn_Roomd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Roomd.Click
        Pressed(sender)
        Using dlg As New frm_Roomd
            dlg.ShowDialog(Me)
            If dlg.RoomAry Is Nothing Then Exit Sub
            For Each Room As String In dlg.RoomAry
                If Not GameProv.AryRoomJ.Contains(Room) Then GameProv.AryRoomJ.Add(Room)
            Next
            InsertText(Block(Mark.Roomd, dlg.RoomAry))
        End Using
    End Sub

    Private Sub btn_RoomName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RoomName.Click
        Pressed(sender)
        Using dlg As New frm_RoomName
            dlg.ShowDialog(Me)
            If dlg.RoomName IsNot Nothing Then InsertText(Fill(Mark.RoomName, dlg.RoomName) & vbCrLf)
        End Using
    End Sub

    '------------------------------------------------------------------------------------
    ' Game info and role table
    '------------------------------------------------------------------------------------

    Private Shared Function Wide(ByVal n As Integer) As String
        Return StrConv(CStr(n), VbStrConv.Wide)
    End Function

    ''' <summary>
    ''' s with Token replaced by Value; a token left empty in the markup file is skipped.
    ''' </summary>
    Private Shared Function Rep(ByVal s As String, ByVal Token As String, ByVal Value As String) As String
        If Token = "" Then Return s
        Return s.Replace(Token, Value)
    End Function

    ''' <summary>
    ''' Template with each token of Mark.HaiyakuListMark replaced by the value it stands for.
    ''' </summary>
    Private Function FillList(ByVal Template As String) As String
        Dim T As clsMarkUp.clsHaiyakuListMark = Mark.HaiyakuListMark
        If T Is Nothing Then Return Template

        Dim i As Integer, Persons As Integer, Stay As Integer, Days As Integer = DayCount(txt_Log.Text)
        Dim Balance As New ArrayList, Used As New ArrayList, Haiyaku As New ArrayList, Sikai As String = ""
        Dim Count(GameProv.Yaku.GetUpperBound(0)) As Integer
        Dim NumWide As Boolean = Mark.HaiyakuSetting IsNot Nothing AndAlso Mark.HaiyakuSetting.NumWideChar
        For i = 0 To GameProv.PLCount - 1
            With GameProv.Player(i)
                If .iYaku = YAKU_SIKAI Then Sikai = .sName
                If .iYaku > YAKU_SIKAI Then
                    Count(.iYaku) += 1
                    Persons += 1
                    If Not .bDead Then Stay += 1
                    Haiyaku.Add(GameProv.PLNameD(i))
                End If
            End With
        Next
        For i = 1 To Count.GetUpperBound(0)
            If Count(i) > 0 Then
                Used.Add(GameProv.Yaku(i).sYakuName)
                Balance.Add(GameProv.Yaku(i).sYakuName & IIf(NumWide, Wide(Count(i)), Count(i)))
            End If
        Next

        Dim s As String = Template
        With GameProv.info
            s = Rep(s, T.Rule, .Rule)
            s = Rep(s, T.PersonsWide, Wide(Persons))
            s = Rep(s, T.PersonsHalf, CStr(Persons))
            s = Rep(s, T.YakuBalance, Join(Balance.ToArray(), "、"))
            s = Rep(s, T.Deadline, Mark.GuardsCaption)
            s = Rep(s, T.GuardsDayWide, Wide(.GuardsDay))
            s = Rep(s, T.GuardsDayHalf, CStr(.GuardsDay))
            s = Rep(s, T.GuardsTime, IIf(.GuardsTime = mod_JLEditor.GuardsTime.Yuu, Mark.GuardsYuu, Mark.GuardsAsa))
            s = Rep(s, T.Winner, .Winner)
            s = Rep(s, T.GameWide, Wide(.GameNo))
            s = Rep(s, T.GameHalf, CStr(.GameNo))
            s = Rep(s, T.GameDayWide, Wide(Days))
            s = Rep(s, T.GameDayHalf, CStr(Days))
            s = Rep(s, T.RealDate, Format(.GameDate, T.Format))
            s = Rep(s, T.YearWide, Wide(.GameDate.Year))
            s = Rep(s, T.MonthWide, Wide(.GameDate.Month))
            s = Rep(s, T.DayWide, Wide(.GameDate.Day))
            s = Rep(s, T.YearHalf, CStr(.GameDate.Year))
            s = Rep(s, T.MonthHalf, CStr(.GameDate.Month))
            s = Rep(s, T.DayHalf, CStr(.GameDate.Day))
            s = Rep(s, T.YakuList, Join(Used.ToArray(), "、"))
            s = Rep(s, T.Haiyaku, Join(Haiyaku.ToArray(), vbCrLf))
            s = Rep(s, T.Sikai, Sikai)
            s = Rep(s, T.StayWide, Wide(Stay))
            s = Rep(s, T.StayHalf, CStr(Stay))
            s = Rep(s, T.EditBy, .EditBy)
            s = Rep(s, T.Siten, .Siten)
        End With
        Return s
    End Function

    Private Sub btn_List_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_GameInfo.Click, btn_HaiyakuList.Click
        Pressed(sender)
        InsertText(FillList(TagItem(sender)))
    End Sub

    '------------------------------------------------------------------------------------
    ' Menus
    '------------------------------------------------------------------------------------

    Private Sub mnu_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_New.Click
        txt_Log.Text = ""
        ReDim GameProv.Player(0)
        GameProv.FlgReadLog = False
        GameProv.AryRoomJ.Clear()
        GameProv.info = GameProv.NewInfo()
        ShowPlayers()
    End Sub

    Private Sub mnu_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Open.Click
        Dim s As String = txt_Log.Text

        If dlg_Open.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' A file that fails to load leaves the game and s as they were.
        JLEditLoad(dlg_Open.FileName, s)
        txt_Log.Text = s
        ShowPlayers()
    End Sub

    Private Sub mnu_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Save.Click
        Dim s As String = txt_Log.Text

        If dlg_Save.ShowDialog(Me) = DialogResult.OK Then JLEditSave(dlg_Save.FileName, s)
    End Sub

    Private Sub mnu_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the caret to the heading chosen in frm_Jump; -1 leaves it.
    ''' </summary>
    Private Sub mnu_Jump_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Jump.Click
        Using dlg As New frm_Jump
            dlg.ShowDialog(Me)
            If dlg.Callet = -1 Then Exit Sub
            txt_Log.Select(CInt(dlg.Callet), 0)
            txt_Log.ScrollToCaret()
        End Using
    End Sub

    ''' <summary>
    ''' Lists each line of the log that matches Mark.MidIndex, for frm_Jump.
    ''' </summary>
    Public Sub MakeIndex(ByRef ary As ArrayList)
        Dim Pos As Integer, No As Integer, Line As String

        ary = New ArrayList
        For Each Raw As String In txt_Log.Text.Split(ControlChars.Lf)
            No += 1
            Line = Raw.TrimEnd(ControlChars.Cr)
            If Regex.IsMatch(Line, Mark.MidIndex) Then
                ary.Add(New clsMidInfo With {.Str = Line, .Line = No, .Callet = Pos})
            End If
            Pos += Raw.Length + 1
        Next
    End Sub

    ''' <summary>
    ''' Puts Head in front of, and Tail behind, each line of the range that Value picks by the
    ''' EDIT_ constants; with SkipEmpty, empty lines are left as they are.
    ''' </summary>
    Private Sub EditLines(ByVal Value As Integer, ByVal Head As String, ByVal Tail As String, ByVal SkipEmpty As Boolean)
        Dim i As Integer, Line As String
        Dim iStart As Integer = 0, iEnd As Integer = txt_Log.TextLength

        Select Case Value
            Case EDIT_SELECTED
                iStart = txt_Log.SelectionStart
                iEnd = iStart + txt_Log.SelectedText.Length
            Case EDIT_OVER
                iEnd = txt_Log.SelectionStart
            Case EDIT_UNDER
                iStart = txt_Log.SelectionStart
            Case EDIT_CANCEL
                Exit Sub
        End Select
        Dim Lines() As String = txt_Log.Text.Substring(iStart, iEnd - iStart).Split(ControlChars.Lf)
        For i = 0 To Lines.GetUpperBound(0)
            Line = Lines(i).TrimEnd(ControlChars.Cr)
            If Line <> "" OrElse Not SkipEmpty Then Lines(i) = Head & Line & Tail & Lines(i).Substring(Line.Length)
        Next
        txt_Log.Text = txt_Log.Text.Substring(0, iStart) & Join(Lines, vbLf) & txt_Log.Text.Substring(iEnd)
    End Sub

    Private Sub mnu_PTdlg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Color.Click, mnu_InsChar.Click
        Using dlg As New frm_PTdlg
            dlg.ColorVisible = sender Is mnu_Color
            dlg.Value = EDIT_CANCEL
            dlg.ShowDialog(Me)
            If dlg.ColorVisible Then
                EditLines(dlg.Value, Fill(Mark.ColorChange1, dlg.PTColor), Mark.ColorChange2, True)
            ElseIf dlg.PTColor <> "" Then
                EditLines(dlg.Value, dlg.PTColor, "", False)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Removes every match of each checked delete pattern from the log.
    ''' </summary>
    Private Sub btn_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Del.Click
        Dim s As String = txt_Log.Text

        For Each i As Integer In clb_Del.CheckedIndices
            s = Regex.Replace(s, DelPattern.Regex(i), "", RegexOptions.Multiline)
        Next
        txt_Log.Text = s
    End Sub

    Private Sub mnu_GameInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_GameInfo.Click
        Using dlg As New frm_GameInfo
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnu_Config_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Config.Click
        Using dlg As New frm_Config
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnu_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_About.Click
        MsgBox(APP_TITLE & vbCrLf & "Version " & INFO_VERSION & " (" & INFO_RELEASE & ")" & vbCrLf & _
               INFO_COPYRIGHT & vbCrLf & INFO_SITEURL, MsgBoxStyle.Information, APP_TITLE)
    End Sub
End Class
