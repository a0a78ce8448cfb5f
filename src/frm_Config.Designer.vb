<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Config
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents dlg_Color As System.Windows.Forms.ColorDialog
    Friend WithEvents lbl_SampleColor As System.Windows.Forms.Label
    Friend WithEvents chk_BefButton As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EndQuery As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AutoFilter As System.Windows.Forms.CheckBox
    Friend WithEvents chk_YakuDispFirst As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UD_AutoLineFeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_TitleWithDead As System.Windows.Forms.CheckBox

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Config))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_SampleColor = New System.Windows.Forms.Label()
        Me.chk_BefButton = New System.Windows.Forms.CheckBox()
        Me.chk_EndQuery = New System.Windows.Forms.CheckBox()
        Me.chk_AutoFilter = New System.Windows.Forms.CheckBox()
        Me.chk_YakuDispFirst = New System.Windows.Forms.CheckBox()
        Me.dlg_Color = New System.Windows.Forms.ColorDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.chk_TitleWithDead = New System.Windows.Forms.CheckBox()
        Me.UD_AutoLineFeed = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.UD_AutoLineFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(304, 264)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.UD_AutoLineFeed)
        Me.TabPage1.Controls.Add(Me.chk_TitleWithDead)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.lbl_SampleColor)
        Me.TabPage1.Controls.Add(Me.chk_BefButton)
        Me.TabPage1.Controls.Add(Me.chk_EndQuery)
        Me.TabPage1.Controls.Add(Me.chk_AutoFilter)
        Me.TabPage1.Controls.Add(Me.chk_YakuDispFirst)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(296, 239)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "エディタの設定"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 192)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(248, 32)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(116, 124)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "色の変更"
        '
        'lbl_SampleColor
        '
        Me.lbl_SampleColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SampleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SampleColor.Location = New System.Drawing.Point(64, 124)
        Me.lbl_SampleColor.Name = "lbl_SampleColor"
        Me.lbl_SampleColor.Size = New System.Drawing.Size(48, 20)
        Me.lbl_SampleColor.TabIndex = 4
        '
        'chk_BefButton
        '
        Me.chk_BefButton.Location = New System.Drawing.Point(12, 102)
        Me.chk_BefButton.Name = "chk_BefButton"
        Me.chk_BefButton.Size = New System.Drawing.Size(276, 16)
        Me.chk_BefButton.TabIndex = 3
        Me.chk_BefButton.Text = "前に押したボタンの色を変える。"
        '
        'chk_EndQuery
        '
        Me.chk_EndQuery.Location = New System.Drawing.Point(12, 80)
        Me.chk_EndQuery.Name = "chk_EndQuery"
        Me.chk_EndQuery.Size = New System.Drawing.Size(276, 16)
        Me.chk_EndQuery.TabIndex = 2
        Me.chk_EndQuery.Text = "エディタ終了時に確認メッセージを表示する。"
        '
        'chk_AutoFilter
        '
        Me.chk_AutoFilter.Location = New System.Drawing.Point(12, 36)
        Me.chk_AutoFilter.Name = "chk_AutoFilter"
        Me.chk_AutoFilter.Size = New System.Drawing.Size(276, 16)
        Me.chk_AutoFilter.TabIndex = 1
        Me.chk_AutoFilter.Text = "自動絞り込み機能を使用する。"
        '
        'chk_YakuDispFirst
        '
        Me.chk_YakuDispFirst.Location = New System.Drawing.Point(12, 14)
        Me.chk_YakuDispFirst.Name = "chk_YakuDispFirst"
        Me.chk_YakuDispFirst.Size = New System.Drawing.Size(276, 16)
        Me.chk_YakuDispFirst.TabIndex = 0
        Me.chk_YakuDispFirst.Text = "役を名前の前に表示する。"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(244, 280)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 24)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "キャンセル"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(164, 280)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 24)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "OK"
        '
        'chk_TitleWithDead
        '
        Me.chk_TitleWithDead.Location = New System.Drawing.Point(12, 58)
        Me.chk_TitleWithDead.Name = "chk_TitleWithDead"
        Me.chk_TitleWithDead.Size = New System.Drawing.Size(276, 16)
        Me.chk_TitleWithDead.TabIndex = 7
        Me.chk_TitleWithDead.Text = "日付を貼り付ける時に、死者も一緒に貼り付ける。"
        '
        'UD_AutoLineFeed
        '
        Me.UD_AutoLineFeed.Location = New System.Drawing.Point(192, 152)
        Me.UD_AutoLineFeed.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UD_AutoLineFeed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UD_AutoLineFeed.Name = "UD_AutoLineFeed"
        Me.UD_AutoLineFeed.Size = New System.Drawing.Size(36, 19)
        Me.UD_AutoLineFeed.TabIndex = 8
        Me.UD_AutoLineFeed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "見出しの前後に入れる改行の数："
        '
        'frm_Config
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(324, 310)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Config"
        Me.Text = "設定画面"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.UD_AutoLineFeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
