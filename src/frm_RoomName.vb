''' <summary>
''' Builds a room label either by picking an existing room from cmb_Room or by filling up to three
''' player slots. Load gathers named players other than YAKU_SIKAI into PLList, creates the three
''' slot labels and fills the combo with the ghost-room mark plus each sorted room name suffixed
''' with RoomNormal. The opt_List and opt_PLSel radio buttons switch which input is enabled.
''' Clicking a slot rebuilds a context menu whose handlers write into the clicked label through
''' PopMenuLabel. Button1 stores the result in sRetVal, which the caller reads through RoomName; the
''' Owner must be a frm_Main.
''' </summary>
Public Class frm_RoomName
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Private lblArray(2) As Label
    ''' <summary>
    ''' Late-bound reference to the clicked slot label, so the menu handlers can set its Text
    ''' without a cast.
    ''' </summary>
    Private PopMenuLabel As Object
    Private sRetVal As String       '返す値

    Private PLList As ArrayList

#End Region

    ''' <summary>
    ''' Stays Nothing if the form is closed with Button2.
    ''' </summary>
    Public ReadOnly Property RoomName() As String
        Get
            RoomName = sRetVal
        End Get
    End Property

    Private Sub frm_RoomName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, str As String

        '初期化
        PLList = New ArrayList

        ' PLCount itself is included as an index; unnamed players and the moderator
        ' (YAKU_SIKAI) are skipped.
        For i = 0 To GameProv.PLCount
            str = GameProv.PLNameD(i)
            '観戦中のプレイヤーはどーでもいいでしょう。
            If str <> "" AndAlso GameProv.Player(i).iYaku <> YAKU_SIKAI Then
                PLList.Add(str)
            End If
        Next i

        ' The slots sit at x = 40, 160 and 280, all at y = 128, and stay disabled until opt_PLSel
        ' is chosen.
        For i = 0 To 2
            lblArray(i) = New Label
            lblArray(i).Location = New System.Drawing.Point(40 + 120 * i, 128)
            lblArray(i).Name = "lbl_member" & i.ToString
            lblArray(i).Size = New System.Drawing.Size(104, 16)
            lblArray(i).Tag = i
            lblArray(i).Text = ""
            lblArray(i).BorderStyle = BorderStyle.Fixed3D
            lblArray(i).BackColor = Me.BackColor
            AddHandler lblArray(i).Click, AddressOf lbl_Click
            lblArray(i).Enabled = False

            Controls.Add(lblArray(i))
        Next i


        '部屋一覧を並び替え
        GameProv.AryRoomJ.Sort()

        '部屋のリストを作る
        cmb_Room.Items.Clear()
        ' DirectCast throws unless Owner is a frm_Main.
        cmb_Room.Items.Add(DirectCast(Me.Owner, frm_Main).Mark.RoomGhost)    '幽霊部屋
        For i = 0 To GameProv.AryRoomJ.Count - 1
            cmb_Room.Items.Add(GameProv.AryRoomJ.Item(i) & DirectCast(Me.Owner, frm_Main).Mark.RoomNormal)
        Next i

    End Sub

    Private Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'ポップアップメニューの作成
        MenuBuild()         '##194
        ' Set before the menu opens, because every menu handler writes to this label.
        PopMenuLabel = sender
        ctx_PLList.Show(CType(sender, Control), New System.Drawing.Point(5, 5))   '##194
    End Sub

    '------------------------------------------------------------------------------------
    '　関数名    ：MenuBuild
    '　機能      ：プレイヤーメニュー作成
    '　処理      ：## 194
    '　備考      ：
    '------------------------------------------------------------------------------------
    Private Sub MenuBuild()
        Dim i As Integer, j As Integer

        '初期化
        PLList.Sort()             '並び替え
        ctx_PLList.MenuItems.Clear()

        For i = 0 To PLList.Count - 1
            '既に入っていないかをチェック
            For j = 0 To lblArray.GetUpperBound(0)
                ' Setting j to 99 ends the loop early, leaving j at 100 after Next, so a name
                ' already in a slot fails the j < 99 test and gets no menu item; with no match, j
                ' ends at 3.
                If lblArray(j).Text = CStr(PLList.Item(i)) Then
                    j = 99
                End If
            Next j
            If j < 99 Then
                ctx_PLList.MenuItems.Add(CStr(PLList.Item(i)), AddressOf mnu_PLList_Click)
            End If
        Next i

        ' The separator is added only when at least one player item exists.
        If ctx_PLList.MenuItems.Count > 0 Then
            ctx_PLList.MenuItems.Add("-")
        End If
        ctx_PLList.MenuItems.Add("空白(&E)", AddressOf mnu_Empty_Click)
        ctx_PLList.MenuItems.Add("手入力(&H)", AddressOf mnu_Hand_Click)
    End Sub

    Private Sub mnu_PLList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '選択されたラベルに項目を入れる
        PopMenuLabel.TEXT = sender.TEXT
    End Sub

    Private Sub mnu_Hand_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim str As String
        str = InputBox("キャラ名と役を入力して下さい", "手入力", , , )
        If str <> "" Then
            '選択されたラベルに項目を入れる
            PopMenuLabel.TEXT = str
        End If
    End Sub

    Private Sub mnu_Empty_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '選択されたラベルを空白にする
        PopMenuLabel.TEXT = ""
    End Sub

    Private Sub opt_List_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_List.CheckedChanged
        Dim i As Integer

        ' Exits when the CheckedChanged event fires before Load has created the labels.
        If lblArray(0) Is Nothing Then Exit Sub

        cmb_Room.Enabled = True
        For i = 0 To lblArray.GetUpperBound(0)
            lblArray(i).Enabled = False
            lblArray(i).BackColor = Me.BackColor
        Next i
    End Sub

    Private Sub opt_PLSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_PLSel.CheckedChanged
        Dim i As Integer

        If lblArray(0) Is Nothing Then Exit Sub

        cmb_Room.Enabled = False
        For i = 0 To lblArray.GetUpperBound(0)
            lblArray(i).Enabled = True
            lblArray(i).BackColor = Color.WhiteSmoke
        Next i
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ALst As New ArrayList, j As Integer, str As String

        If opt_PLSel.Checked = True Then
            'プレイヤーを選択している場合
            ALst.Clear()
            For j = 0 To 2
                If lblArray(j).Text <> "" Then
                    ALst.Add(lblArray(j).Text)
                End If
            Next j

            ' Labels "A", "" and "B" give "A, B". If every slot is blank, str stays Nothing and
            ' the result is the RoomNormal mark alone.
            If ALst.Count <> 0 Then
                str = ""
                For j = 0 To ALst.Count - 1
                    If j <> 0 Then str = str & ", "
                    str = str & ALst.Item(j)
                Next j
            End If

            sRetVal = str & DirectCast(Me.Owner, frm_Main).Mark.RoomNormal
        Else
            sRetVal = cmb_Room.Text
        End If

        Me.Close()
    End Sub

End Class
