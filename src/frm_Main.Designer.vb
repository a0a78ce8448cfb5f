<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents mnu_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Jump As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Color As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_InsChar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_GameInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Config As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_Log As System.Windows.Forms.TextBox
    Friend WithEvents pnl_Side As System.Windows.Forms.Panel
    Friend WithEvents lbl_Mark As System.Windows.Forms.Label
    Friend WithEvents cmb_Mark As System.Windows.Forms.ComboBox
    Friend WithEvents btn_PickPlayer As System.Windows.Forms.Button
    Friend WithEvents lvw_PL As System.Windows.Forms.ListView
    Friend WithEvents clm_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents clm_Say As System.Windows.Forms.ColumnHeader
    Friend WithEvents clm_Yaku As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbl_Yaku As System.Windows.Forms.Label
    Friend WithEvents cmb_Yaku As System.Windows.Forms.ComboBox
    Friend WithEvents flp_Insert As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Day As System.Windows.Forms.Button
    Friend WithEvents btn_Kaigi As System.Windows.Forms.Button
    Friend WithEvents btn_Vote As System.Windows.Forms.Button
    Friend WithEvents btn_Room As System.Windows.Forms.Button
    Friend WithEvents btn_Yoru As System.Windows.Forms.Button
    Friend WithEvents btn_Dead As System.Windows.Forms.Button
    Friend WithEvents btn_Voted As System.Windows.Forms.Button
    Friend WithEvents btn_Roomd As System.Windows.Forms.Button
    Friend WithEvents btn_RoomName As System.Windows.Forms.Button
    Friend WithEvents btn_Header As System.Windows.Forms.Button
    Friend WithEvents btn_Footer As System.Windows.Forms.Button
    Friend WithEvents btn_Filler1 As System.Windows.Forms.Button
    Friend WithEvents btn_Filler2 As System.Windows.Forms.Button
    Friend WithEvents btn_Filler3 As System.Windows.Forms.Button
    Friend WithEvents btn_GameInfo As System.Windows.Forms.Button
    Friend WithEvents btn_HaiyakuList As System.Windows.Forms.Button
    Friend WithEvents cmb_Etc As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Etc As System.Windows.Forms.Button
    Friend WithEvents clb_Del As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn_Del As System.Windows.Forms.Button
    Friend WithEvents dlg_Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlg_Save As System.Windows.Forms.SaveFileDialog

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Main))
        Me.mnu_Main = New System.Windows.Forms.MenuStrip()
        Me.mnu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Jump = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Color = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_InsChar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_GameInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Config = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.txt_Log = New System.Windows.Forms.TextBox()
        Me.pnl_Side = New System.Windows.Forms.Panel()
        Me.lbl_Mark = New System.Windows.Forms.Label()
        Me.cmb_Mark = New System.Windows.Forms.ComboBox()
        Me.btn_PickPlayer = New System.Windows.Forms.Button()
        Me.lvw_PL = New System.Windows.Forms.ListView()
        Me.clm_Name = New System.Windows.Forms.ColumnHeader()
        Me.clm_Say = New System.Windows.Forms.ColumnHeader()
        Me.clm_Yaku = New System.Windows.Forms.ColumnHeader()
        Me.lbl_Yaku = New System.Windows.Forms.Label()
        Me.cmb_Yaku = New System.Windows.Forms.ComboBox()
        Me.flp_Insert = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Day = New System.Windows.Forms.Button()
        Me.btn_Kaigi = New System.Windows.Forms.Button()
        Me.btn_Vote = New System.Windows.Forms.Button()
        Me.btn_Room = New System.Windows.Forms.Button()
        Me.btn_Yoru = New System.Windows.Forms.Button()
        Me.btn_Dead = New System.Windows.Forms.Button()
        Me.btn_Voted = New System.Windows.Forms.Button()
        Me.btn_Roomd = New System.Windows.Forms.Button()
        Me.btn_RoomName = New System.Windows.Forms.Button()
        Me.btn_Header = New System.Windows.Forms.Button()
        Me.btn_Footer = New System.Windows.Forms.Button()
        Me.btn_Filler1 = New System.Windows.Forms.Button()
        Me.btn_Filler2 = New System.Windows.Forms.Button()
        Me.btn_Filler3 = New System.Windows.Forms.Button()
        Me.btn_GameInfo = New System.Windows.Forms.Button()
        Me.btn_HaiyakuList = New System.Windows.Forms.Button()
        Me.cmb_Etc = New System.Windows.Forms.ComboBox()
        Me.btn_Etc = New System.Windows.Forms.Button()
        Me.clb_Del = New System.Windows.Forms.CheckedListBox()
        Me.btn_Del = New System.Windows.Forms.Button()
        Me.dlg_Open = New System.Windows.Forms.OpenFileDialog()
        Me.dlg_Save = New System.Windows.Forms.SaveFileDialog()
        Me.mnu_Main.SuspendLayout()
        Me.pnl_Side.SuspendLayout()
        Me.flp_Insert.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnu_Main
        '
        Me.mnu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_File, Me.mnu_Edit, Me.mnu_Help})
        Me.mnu_Main.Name = "mnu_Main"
        '
        'mnu_File
        '
        Me.mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_New, Me.mnu_Open, Me.mnu_Save, Me.mnu_Exit})
        Me.mnu_File.Name = "mnu_File"
        Me.mnu_File.Text = "ファイル(&F)"
        '
        'mnu_New
        '
        Me.mnu_New.Name = "mnu_New"
        Me.mnu_New.Text = "新規作成(&N)"
        '
        'mnu_Open
        '
        Me.mnu_Open.Name = "mnu_Open"
        Me.mnu_Open.Text = "開く(&O)..."
        '
        'mnu_Save
        '
        Me.mnu_Save.Name = "mnu_Save"
        Me.mnu_Save.Text = "保存(&S)..."
        '
        'mnu_Exit
        '
        Me.mnu_Exit.Name = "mnu_Exit"
        Me.mnu_Exit.Text = "終了(&X)"
        '
        'mnu_Edit
        '
        Me.mnu_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Jump, Me.mnu_Color, Me.mnu_InsChar, Me.mnu_GameInfo, Me.mnu_Config})
        Me.mnu_Edit.Name = "mnu_Edit"
        Me.mnu_Edit.Text = "編集(&E)"
        '
        'mnu_Jump
        '
        Me.mnu_Jump.Name = "mnu_Jump"
        Me.mnu_Jump.Text = "見出しへジャンプ(&J)..."
        '
        'mnu_Color
        '
        Me.mnu_Color.Name = "mnu_Color"
        Me.mnu_Color.Text = "文字色の変更(&C)..."
        '
        'mnu_InsChar
        '
        Me.mnu_InsChar.Name = "mnu_InsChar"
        Me.mnu_InsChar.Text = "文字の挿入(&I)..."
        '
        'mnu_GameInfo
        '
        Me.mnu_GameInfo.Name = "mnu_GameInfo"
        Me.mnu_GameInfo.Text = "ゲーム情報(&G)..."
        '
        'mnu_Config
        '
        Me.mnu_Config.Name = "mnu_Config"
        Me.mnu_Config.Text = "設定(&S)..."
        '
        'mnu_Help
        '
        Me.mnu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_About})
        Me.mnu_Help.Name = "mnu_Help"
        Me.mnu_Help.Text = "ヘルプ(&H)"
        '
        'mnu_About
        '
        Me.mnu_About.Name = "mnu_About"
        Me.mnu_About.Text = "バージョン情報(&A)"
        '
        'txt_Log
        '
        Me.txt_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Log.MaxLength = 0
        Me.txt_Log.Multiline = True
        Me.txt_Log.Name = "txt_Log"
        Me.txt_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Log.TabIndex = 0
        Me.txt_Log.WordWrap = False
        '
        'pnl_Side
        '
        Me.pnl_Side.Controls.Add(Me.lbl_Mark)
        Me.pnl_Side.Controls.Add(Me.cmb_Mark)
        Me.pnl_Side.Controls.Add(Me.btn_PickPlayer)
        Me.pnl_Side.Controls.Add(Me.lvw_PL)
        Me.pnl_Side.Controls.Add(Me.lbl_Yaku)
        Me.pnl_Side.Controls.Add(Me.cmb_Yaku)
        Me.pnl_Side.Controls.Add(Me.flp_Insert)
        Me.pnl_Side.Controls.Add(Me.cmb_Etc)
        Me.pnl_Side.Controls.Add(Me.btn_Etc)
        Me.pnl_Side.Controls.Add(Me.clb_Del)
        Me.pnl_Side.Controls.Add(Me.btn_Del)
        Me.pnl_Side.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_Side.Name = "pnl_Side"
        Me.pnl_Side.Size = New System.Drawing.Size(280, 560)
        Me.pnl_Side.TabIndex = 1
        '
        'lbl_Mark
        '
        Me.lbl_Mark.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Mark.Name = "lbl_Mark"
        Me.lbl_Mark.Size = New System.Drawing.Size(72, 16)
        Me.lbl_Mark.Text = "マークアップ"
        '
        'cmb_Mark
        '
        Me.cmb_Mark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Mark.Location = New System.Drawing.Point(80, 4)
        Me.cmb_Mark.Name = "cmb_Mark"
        Me.cmb_Mark.Size = New System.Drawing.Size(190, 20)
        Me.cmb_Mark.TabIndex = 0
        '
        'btn_PickPlayer
        '
        Me.btn_PickPlayer.Location = New System.Drawing.Point(8, 30)
        Me.btn_PickPlayer.Name = "btn_PickPlayer"
        Me.btn_PickPlayer.Size = New System.Drawing.Size(262, 24)
        Me.btn_PickPlayer.TabIndex = 1
        Me.btn_PickPlayer.Text = "ログからプレイヤーを読み込む"
        '
        'lvw_PL
        '
        Me.lvw_PL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clm_Name, Me.clm_Say, Me.clm_Yaku})
        Me.lvw_PL.FullRowSelect = True
        Me.lvw_PL.HideSelection = False
        Me.lvw_PL.Location = New System.Drawing.Point(8, 58)
        Me.lvw_PL.MultiSelect = False
        Me.lvw_PL.Name = "lvw_PL"
        Me.lvw_PL.Size = New System.Drawing.Size(262, 150)
        Me.lvw_PL.TabIndex = 2
        Me.lvw_PL.View = System.Windows.Forms.View.Details
        '
        'clm_Name
        '
        Me.clm_Name.Text = "名前"
        Me.clm_Name.Width = 120
        '
        'clm_Say
        '
        Me.clm_Say.Text = "発言"
        Me.clm_Say.Width = 40
        '
        'clm_Yaku
        '
        Me.clm_Yaku.Text = "役"
        Me.clm_Yaku.Width = 80
        '
        'lbl_Yaku
        '
        Me.lbl_Yaku.Location = New System.Drawing.Point(8, 216)
        Me.lbl_Yaku.Name = "lbl_Yaku"
        Me.lbl_Yaku.Size = New System.Drawing.Size(32, 16)
        Me.lbl_Yaku.Text = "役"
        '
        'cmb_Yaku
        '
        Me.cmb_Yaku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Yaku.Location = New System.Drawing.Point(40, 212)
        Me.cmb_Yaku.Name = "cmb_Yaku"
        Me.cmb_Yaku.Size = New System.Drawing.Size(230, 20)
        Me.cmb_Yaku.TabIndex = 3
        '
        'flp_Insert
        '
        Me.flp_Insert.Controls.AddRange(New System.Windows.Forms.Control() {Me.btn_Day, Me.btn_Kaigi, Me.btn_Vote, Me.btn_Room, Me.btn_Yoru, Me.btn_Dead, Me.btn_Voted, Me.btn_Roomd, Me.btn_RoomName, Me.btn_Header, Me.btn_Footer, Me.btn_Filler1, Me.btn_Filler2, Me.btn_Filler3, Me.btn_GameInfo, Me.btn_HaiyakuList})
        Me.flp_Insert.Location = New System.Drawing.Point(4, 238)
        Me.flp_Insert.Name = "flp_Insert"
        Me.flp_Insert.Size = New System.Drawing.Size(272, 184)
        Me.flp_Insert.TabIndex = 4
        '
        'btn_Day
        '
        Me.btn_Day.Name = "btn_Day"
        Me.btn_Day.Size = New System.Drawing.Size(84, 24)
        Me.btn_Day.Tag = "Day"
        Me.btn_Day.Text = "日付"
        '
        'btn_Kaigi
        '
        Me.btn_Kaigi.Name = "btn_Kaigi"
        Me.btn_Kaigi.Size = New System.Drawing.Size(84, 24)
        Me.btn_Kaigi.Tag = "Kaigi"
        Me.btn_Kaigi.Text = "会議"
        '
        'btn_Vote
        '
        Me.btn_Vote.Name = "btn_Vote"
        Me.btn_Vote.Size = New System.Drawing.Size(84, 24)
        Me.btn_Vote.Tag = "Vote"
        Me.btn_Vote.Text = "投票"
        '
        'btn_Room
        '
        Me.btn_Room.Name = "btn_Room"
        Me.btn_Room.Size = New System.Drawing.Size(84, 24)
        Me.btn_Room.Tag = "Room"
        Me.btn_Room.Text = "部屋割り"
        '
        'btn_Yoru
        '
        Me.btn_Yoru.Name = "btn_Yoru"
        Me.btn_Yoru.Size = New System.Drawing.Size(84, 24)
        Me.btn_Yoru.Tag = "Yoru"
        Me.btn_Yoru.Text = "夜の部屋"
        '
        'btn_Dead
        '
        Me.btn_Dead.Name = "btn_Dead"
        Me.btn_Dead.Size = New System.Drawing.Size(84, 24)
        Me.btn_Dead.Text = "死者"
        '
        'btn_Voted
        '
        Me.btn_Voted.Name = "btn_Voted"
        Me.btn_Voted.Size = New System.Drawing.Size(84, 24)
        Me.btn_Voted.Text = "投票結果"
        '
        'btn_Roomd
        '
        Me.btn_Roomd.Name = "btn_Roomd"
        Me.btn_Roomd.Size = New System.Drawing.Size(84, 24)
        Me.btn_Roomd.Text = "部屋割り詳細"
        '
        'btn_RoomName
        '
        Me.btn_RoomName.Name = "btn_RoomName"
        Me.btn_RoomName.Size = New System.Drawing.Size(84, 24)
        Me.btn_RoomName.Text = "部屋の名前"
        '
        'btn_Header
        '
        Me.btn_Header.Name = "btn_Header"
        Me.btn_Header.Size = New System.Drawing.Size(84, 24)
        Me.btn_Header.Tag = "Header"
        Me.btn_Header.Text = "ヘッダー"
        '
        'btn_Footer
        '
        Me.btn_Footer.Name = "btn_Footer"
        Me.btn_Footer.Size = New System.Drawing.Size(84, 24)
        Me.btn_Footer.Tag = "Footer"
        Me.btn_Footer.Text = "フッター"
        '
        'btn_Filler1
        '
        Me.btn_Filler1.Name = "btn_Filler1"
        Me.btn_Filler1.Size = New System.Drawing.Size(84, 24)
        Me.btn_Filler1.Tag = "Filler1"
        Me.btn_Filler1.Text = "予備1"
        '
        'btn_Filler2
        '
        Me.btn_Filler2.Name = "btn_Filler2"
        Me.btn_Filler2.Size = New System.Drawing.Size(84, 24)
        Me.btn_Filler2.Tag = "Filler2"
        Me.btn_Filler2.Text = "予備2"
        '
        'btn_Filler3
        '
        Me.btn_Filler3.Name = "btn_Filler3"
        Me.btn_Filler3.Size = New System.Drawing.Size(84, 24)
        Me.btn_Filler3.Tag = "Filler3"
        Me.btn_Filler3.Text = "予備3"
        '
        'btn_GameInfo
        '
        Me.btn_GameInfo.Name = "btn_GameInfo"
        Me.btn_GameInfo.Size = New System.Drawing.Size(84, 24)
        Me.btn_GameInfo.Tag = "GameInfo"
        Me.btn_GameInfo.Text = "ゲーム情報"
        '
        'btn_HaiyakuList
        '
        Me.btn_HaiyakuList.Name = "btn_HaiyakuList"
        Me.btn_HaiyakuList.Size = New System.Drawing.Size(84, 24)
        Me.btn_HaiyakuList.Tag = "HaiyakuList"
        Me.btn_HaiyakuList.Text = "配役表"
        '
        'cmb_Etc
        '
        Me.cmb_Etc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Etc.Location = New System.Drawing.Point(8, 430)
        Me.cmb_Etc.Name = "cmb_Etc"
        Me.cmb_Etc.Size = New System.Drawing.Size(172, 20)
        Me.cmb_Etc.TabIndex = 5
        '
        'btn_Etc
        '
        Me.btn_Etc.Location = New System.Drawing.Point(186, 428)
        Me.btn_Etc.Name = "btn_Etc"
        Me.btn_Etc.Size = New System.Drawing.Size(84, 24)
        Me.btn_Etc.TabIndex = 6
        Me.btn_Etc.Text = "その他"
        '
        'clb_Del
        '
        Me.clb_Del.CheckOnClick = True
        Me.clb_Del.Location = New System.Drawing.Point(8, 458)
        Me.clb_Del.Name = "clb_Del"
        Me.clb_Del.Size = New System.Drawing.Size(262, 64)
        Me.clb_Del.TabIndex = 7
        '
        'btn_Del
        '
        Me.btn_Del.Location = New System.Drawing.Point(8, 528)
        Me.btn_Del.Name = "btn_Del"
        Me.btn_Del.Size = New System.Drawing.Size(262, 24)
        Me.btn_Del.TabIndex = 8
        Me.btn_Del.Text = "チェックしたパターンを削除"
        '
        'dlg_Open
        '
        Me.dlg_Open.Filter = "作業ファイル (*.jle)|*.jle|すべてのファイル (*.*)|*.*"
        '
        'dlg_Save
        '
        Me.dlg_Save.DefaultExt = "jle"
        Me.dlg_Save.Filter = "作業ファイル (*.jle)|*.jle"
        '
        'frm_Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(800, 584)
        Me.Controls.Add(Me.txt_Log)
        Me.Controls.Add(Me.pnl_Side)
        Me.Controls.Add(Me.mnu_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnu_Main
        Me.Name = "frm_Main"
        Me.Text = "汝は人狼なりや？ ログエディタ"
        Me.mnu_Main.ResumeLayout(False)
        Me.mnu_Main.PerformLayout()
        Me.pnl_Side.ResumeLayout(False)
        Me.flp_Insert.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
