<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_RoomName
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ctx_PLList As System.Windows.Forms.ContextMenu
    Friend WithEvents opt_List As System.Windows.Forms.RadioButton
    Friend WithEvents cmb_Room As System.Windows.Forms.ComboBox
    Friend WithEvents opt_PLSel As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_RoomName))
        Me.opt_List = New System.Windows.Forms.RadioButton
        Me.opt_PLSel = New System.Windows.Forms.RadioButton
        Me.cmb_Room = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ctx_PLList = New System.Windows.Forms.ContextMenu
        Me.SuspendLayout()
        '
        'opt_List
        '
        Me.opt_List.Checked = True
        Me.opt_List.Location = New System.Drawing.Point(20, 24)
        Me.opt_List.Name = "opt_List"
        Me.opt_List.Size = New System.Drawing.Size(124, 16)
        Me.opt_List.TabIndex = 0
        Me.opt_List.TabStop = True
        Me.opt_List.Text = "一覧から選択する"
        '
        'opt_PLSel
        '
        Me.opt_PLSel.Location = New System.Drawing.Point(20, 96)
        Me.opt_PLSel.Name = "opt_PLSel"
        Me.opt_PLSel.Size = New System.Drawing.Size(180, 16)
        Me.opt_PLSel.TabIndex = 1
        Me.opt_PLSel.Text = "プレイヤーを選択して作成する"
        '
        'cmb_Room
        '
        Me.cmb_Room.Location = New System.Drawing.Point(40, 48)
        Me.cmb_Room.Name = "cmb_Room"
        Me.cmb_Room.Size = New System.Drawing.Size(332, 20)
        Me.cmb_Room.TabIndex = 2
        Me.cmb_Room.Text = "幽霊＆観戦"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(324, 176)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 28)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "閉じる"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(232, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 55
        Me.Button1.Text = "OK"
        '
        'frm_RoomName
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(416, 218)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmb_Room)
        Me.Controls.Add(Me.opt_PLSel)
        Me.Controls.Add(Me.opt_List)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_RoomName"
        Me.Text = "部屋のタイトルの設定"
        Me.ResumeLayout(False)

    End Sub

End Class
