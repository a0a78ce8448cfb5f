' Lets the user arrange player names into a grid of 24 slots, eight rows of three, and returns the
' filled rows as display strings. Form_Load gathers eligible names into PLList and builds each
' slot as a checkbox beside a label. Clicking a label records it in PopMenuLabel and pops a menu
' built by MenuBuild, and the menu handlers write into that remembered label. AmariSet fills the
' first row after the last occupied one with up to three leftover names. Button1 joins each
' non-empty row and exposes the result through RoomAry before closing.
Option Explicit On 

Public Class frm_Roomd
    Inherits System.Windows.Forms.Form

    Private PLList As ArrayList
    ''' <summary>
    ''' Slot i sits in row i \ 3 and column i Mod 3; the label and checkbox at the same index form
    ''' one slot.
    ''' </summary>
    Private lblArray(23) As Label
    Private chkArray(23) As CheckBox
    ''' <summary>
    ''' Untyped, so its Text, Tag and ForeColor are reached by late binding; it holds whichever
    ''' label was clicked last.
    ''' </summary>
    Private PopMenuLabel

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' Set only by Button1_Click, so RoomAry stays Nothing when the form is closed with Button2.
    ''' </summary>
    Private AryRetVal As ArrayList
    Public ReadOnly Property RoomAry() As ArrayList
        Get
            RoomAry = AryRetVal
        End Get
    End Property


    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim wkCount As Integer
        Dim i As Integer, iRdIdx As Integer

        PLList = New ArrayList

        ' The scan stops at the first index whose counter is zero. Only named players other than
        ' the moderator (YAKU_SIKAI) are offered.
        For iRdIdx = 0 To GameProv.PLCount
            wkCount = Player_Counter(iRdIdx)
            If wkCount = 0 Then Exit For
            If GameProv.PLNameD(iRdIdx) <> "" AndAlso _
             GameProv.Player(iRdIdx).iYaku <> YAKU_SIKAI Then
                PLList.Add(GameProv.PLNameD(iRdIdx))
            End If
        Next

        For i = 0 To 23
            chkArray(i) = New CheckBox
            ' Example: i = 4 is column 1, row 1, placed at (140, 60); its label sits 16 pixels
            ' further right.
            chkArray(i).Location = New System.Drawing.Point(8 + 132 * (i Mod 3), 36 + 24 * (i \ 3))
            chkArray(i).Name = "chk_Dead" & i.ToString
            chkArray(i).Size = New System.Drawing.Size(16, 16)
            chkArray(i).TabIndex = i + 1
            chkArray(i).Checked = False
            ' A checkbox stays disabled until a name is placed in its label.
            chkArray(i).Enabled = False
            ' The index in Tag lets chk_Click find the paired label.
            chkArray(i).Tag = i
            AddHandler chkArray(i).Click, AddressOf chk_Click
            Me.Controls.Add(chkArray(i))
            lblArray(i) = New Label
            lblArray(i).Location = New System.Drawing.Point(24 + 132 * (i Mod 3), 36 + 24 * (i \ 3))
            lblArray(i).Name = "lbl_Room" & i.ToString
            lblArray(i).Size = New System.Drawing.Size(104, 16)
            lblArray(i).Tag = i
            lblArray(i).Text = ""
            lblArray(i).BorderStyle = BorderStyle.Fixed3D
            AddHandler lblArray(i).Click, AddressOf lbl_Click
            Me.Controls.Add(lblArray(i))
        Next i
    End Sub

    Private Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MenuBuild()
        ' Stored before the menu opens, because the menu handlers write to this label.
        PopMenuLabel = sender
        ctx_PLList.Show(sender, New Point(5, 5))
    End Sub
    Private Sub chk_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, CheckBox).Checked Then
            lblArray(CInt(sender.TAG)).ForeColor = Color.Red
        Else
            lblArray(CInt(sender.TAG)).ForeColor = Color.Black
        End If
    End Sub

    Private Sub MenuBuild()
        Dim i As Integer, ii As Integer

        PLList.Sort()
        ctx_PLList.MenuItems.Clear()
        For i = 0 To PLList.Count - 1
            ' The empty Then branch drops dead players, but only when AutoFilter and chk_DeadOmit
            ' are both on.
            If GameProv.Config.CfgSys.AutoFilter AndAlso _
             chk_DeadOmit.Checked AndAlso _
             GameProv.Player(GameProv.PLSearch(CType(PLList(i), String))).bDead Then
            Else
                For ii = 0 To 23
                    If GameProv.Config.CfgSys.AutoFilter AndAlso _
                     lblArray(ii).Text = CType(PLList(i), String) Then
                        ' Setting ii to 99 ends the loop with ii at 100. Without a match it ends
                        ' at 24, so only names not already in a label pass the ii < 99 test.
                        ii = 99
                    End If
                Next ii
                If ii < 99 Then ctx_PLList.MenuItems.Add(CType(PLList(i), String), New System.EventHandler(AddressOf mnu_PLList_Click))
            End If
        Next i
        ' The separator is added only when at least one name was offered.
        If ctx_PLList.MenuItems.Count > 0 Then ctx_PLList.MenuItems.Add("-")

        ctx_PLList.MenuItems.Add("空白(&E)", New System.EventHandler(AddressOf mnu_Empty_Click))
        ctx_PLList.MenuItems.Add("手入力(&H)", New System.EventHandler(AddressOf mnu_Hand_Click))
    End Sub

    Private Sub AmariSet()
        Dim wPos As Integer, ii As Integer, i As Integer, iCnt As Integer

        iCnt = 0
        ' wPos is the first slot of the row after the last occupied row.
        wPos = SearchEmptyRow()

        If wPos = -1 Then
            MsgBox("部屋が下まで埋まっているため、余り部屋を作ることができません。", MsgBoxStyle.Information)
            Exit Sub
        End If

        PLList.Sort()
        ctx_PLList.MenuItems.Clear()
        For i = 0 To PLList.Count - 1
            If GameProv.Config.CfgSys.AutoFilter AndAlso _
             chk_DeadOmit.Checked AndAlso _
             GameProv.Player(GameProv.PLSearch(CType(PLList(i), String))).bDead Then
            Else
                For ii = 0 To 23
                    If GameProv.Config.CfgSys.AutoFilter AndAlso _
                     lblArray(ii).Text = CType(PLList(i), String) Then
                        ii = 99
                    End If
                Next ii
                If ii < 99 Then
                    ' A fourth eligible name clears the three slots just filled and gives up.
                    ' Example: wPos started at 9, names went to 9, 10 and 11, and the fourth
                    ' clears 11, 10 and 9.
                    If iCnt >= 3 Then
                        For ii = wPos - 1 To wPos - 3 Step -1
                            lblArray(ii).Text = ""
                            chkArray(ii).Enabled = False
                        Next
                        MsgBox("残り人数が４人以上のため、余り部屋に入りきりません。", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    lblArray(wPos).Text = CType(PLList(i), String)
                    chkArray(wPos).Enabled = True
                    wPos = wPos + 1
                    iCnt = iCnt + 1
                End If
            End If
        Next i
    End Sub

    Private Function SearchEmptyRow() As Integer
        Dim wPos As Integer, iSw As Integer

        ' Scans from the bottom. The count resets at each row's rightmost slot and is tested at
        ' its leftmost slot, so the loop stops at the start of the lowest row holding any text.
        For wPos = 23 To 0 Step -1
            If wPos Mod 3 = 2 Then iSw = 0
            If lblArray(wPos).Text.Trim <> "" Then iSw = iSw + 1
            If wPos Mod 3 = 0 And iSw > 0 Then Exit For
        Next

        ' Stopping at 21 means the last row is used and no row is free. Reaching -1 means every
        ' slot is empty.
        If wPos = 21 Then Return -1
        If wPos = -1 Then Return 0

        ' Example: text only in slot 10 stops the scan at 9, so 12 is returned.
        Return wPos + 3
    End Function

    Private Sub mnu_PLList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PopMenuLabel.TEXT = sender.TEXT
        chkArray(CInt(PopMenuLabel.TAG)).Enabled = True
    End Sub

    Private Sub mnu_Hand_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sHand As String

        ' Cancel returns an empty string, which leaves the label unchanged.
        sHand = InputBox("キャラ名と役を入力して下さい", "手入力")
        If sHand <> "" Then
            PopMenuLabel.TEXT = sHand
            chkArray(CInt(PopMenuLabel.TAG)).Enabled = True
        End If
    End Sub

    Private Sub mnu_Empty_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PopMenuLabel.TEXT = ""
        ' Also clears any red mark and unchecks the slot, so the emptied slot starts fresh.
        PopMenuLabel.FORECOLOR = Color.Black
        chkArray(CInt(PopMenuLabel.TAG)).Enabled = False
        chkArray(CInt(PopMenuLabel.TAG)).Checked = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer, ii As Integer
        Dim AryWK As ArrayList, AryRet As ArrayList, sWork As String

        AryRet = New ArrayList
        AryWK = New ArrayList

        AryRet.Clear()
        For i = 0 To 7
            AryWK.Clear()
            For ii = 0 To 2
                ' Empty labels are skipped and the remaining names are joined with tabs. Rows with
                ' no names are left out entirely.
                If lblArray(i * 3 + ii).Text <> "" Then AryWK.Add(lblArray(i * 3 + ii).Text)
            Next ii
            If AryWK.Count <> 0 Then
                sWork = ""
                For ii = 0 To AryWK.Count - 1
                    If ii <> 0 Then sWork = sWork & vbTab
                    sWork = sWork & AryWK(ii)
                Next ii
                AryRet.Add(sWork)
            End If
        Next

        For i = 0 To AryRet.Count - 1
            ' Every row but the last uses " → " between names and the last uses "・". Example: rows
            ' "A", tab, "B" and "C", tab, "D" become "A → B" and "C・D", and a single row gets "・".
            If i < AryRet.Count - 1 Then
                AryRet(i) = CType(AryRet(i), String).Replace(vbTab, " → ")
            Else
                AryRet(i) = CType(AryRet(i), String).Replace(vbTab, "・")
            End If
        Next i

        AryRetVal = AryRet
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AmariSet()
    End Sub
End Class
