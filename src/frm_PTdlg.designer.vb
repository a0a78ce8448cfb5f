<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PTdlg
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lbl_SampleColor As System.Windows.Forms.Label
    Friend WithEvents cmb_Color As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents opt_ALL As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Selected As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Over As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Under As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ColorCap As System.Windows.Forms.Label
    Friend WithEvents txt_Char As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Attention As System.Windows.Forms.Label

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_PTdlg))
        Me.opt_ALL = New System.Windows.Forms.RadioButton
        Me.opt_Selected = New System.Windows.Forms.RadioButton
        Me.opt_Over = New System.Windows.Forms.RadioButton
        Me.opt_Under = New System.Windows.Forms.RadioButton
        Me.cmb_Color = New System.Windows.Forms.ComboBox
        Me.lbl_ColorCap = New System.Windows.Forms.Label
        Me.lbl_SampleColor = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txt_Char = New System.Windows.Forms.TextBox
        Me.lbl_Attention = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'opt_ALL
        '
        Me.opt_ALL.Checked = True
        Me.opt_ALL.Location = New System.Drawing.Point(20, 8)
        Me.opt_ALL.Name = "opt_ALL"
        Me.opt_ALL.Size = New System.Drawing.Size(248, 20)
        Me.opt_ALL.TabIndex = 0
        Me.opt_ALL.TabStop = True
        Me.opt_ALL.Text = "文章全体を操作する。"
        '
        'opt_Selected
        '
        Me.opt_Selected.Location = New System.Drawing.Point(20, 32)
        Me.opt_Selected.Name = "opt_Selected"
        Me.opt_Selected.Size = New System.Drawing.Size(248, 20)
        Me.opt_Selected.TabIndex = 1
        Me.opt_Selected.Text = "選択範囲のみ操作する。"
        '
        'opt_Over
        '
        Me.opt_Over.Location = New System.Drawing.Point(20, 56)
        Me.opt_Over.Name = "opt_Over"
        Me.opt_Over.Size = New System.Drawing.Size(248, 20)
        Me.opt_Over.TabIndex = 2
        Me.opt_Over.Text = "現在位置より上を操作する。"
        '
        'opt_Under
        '
        Me.opt_Under.Location = New System.Drawing.Point(20, 80)
        Me.opt_Under.Name = "opt_Under"
        Me.opt_Under.Size = New System.Drawing.Size(248, 20)
        Me.opt_Under.TabIndex = 3
        Me.opt_Under.Text = "現在位置より下を操作する。"
        '
        'cmb_Color
        '
        Me.cmb_Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Color.Items.AddRange(New Object() {"pink", "magenta", "red", "orange", "yellow", "limegreen", "green", "cyan", "blue", "purple", "gray", "black", "white"})
        Me.cmb_Color.Location = New System.Drawing.Point(88, 104)
        Me.cmb_Color.Name = "cmb_Color"
        Me.cmb_Color.Size = New System.Drawing.Size(132, 20)
        Me.cmb_Color.TabIndex = 4
        '
        'lbl_ColorCap
        '
        Me.lbl_ColorCap.AutoSize = True
        Me.lbl_ColorCap.Location = New System.Drawing.Point(16, 108)
        Me.lbl_ColorCap.Name = "lbl_ColorCap"
        Me.lbl_ColorCap.Size = New System.Drawing.Size(64, 15)
        Me.lbl_ColorCap.TabIndex = 5
        Me.lbl_ColorCap.Text = "変更後の色"
        '
        'lbl_SampleColor
        '
        Me.lbl_SampleColor.BackColor = System.Drawing.Color.Yellow
        Me.lbl_SampleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SampleColor.Location = New System.Drawing.Point(224, 104)
        Me.lbl_SampleColor.Name = "lbl_SampleColor"
        Me.lbl_SampleColor.Size = New System.Drawing.Size(40, 20)
        Me.lbl_SampleColor.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(108, 148)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "OK"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(192, 148)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "キャンセル"
        '
        'txt_Char
        '
        Me.txt_Char.Location = New System.Drawing.Point(92, 104)
        Me.txt_Char.Name = "txt_Char"
        Me.txt_Char.Size = New System.Drawing.Size(52, 19)
        Me.txt_Char.TabIndex = 9
        Me.txt_Char.Text = ""
        '
        'lbl_Attention
        '
        Me.lbl_Attention.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Attention.Location = New System.Drawing.Point(12, 132)
        Me.lbl_Attention.Name = "lbl_Attention"
        Me.lbl_Attention.Size = New System.Drawing.Size(256, 32)
        Me.lbl_Attention.TabIndex = 10
        '
        'frm_PTdlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(280, 176)
        Me.Controls.Add(Me.txt_Char)
        Me.Controls.Add(Me.lbl_ColorCap)
        Me.Controls.Add(Me.opt_ALL)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbl_SampleColor)
        Me.Controls.Add(Me.cmb_Color)
        Me.Controls.Add(Me.opt_Under)
        Me.Controls.Add(Me.opt_Over)
        Me.Controls.Add(Me.opt_Selected)
        Me.Controls.Add(Me.lbl_Attention)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PTdlg"
        Me.Text = "編集設定"
        Me.ResumeLayout(False)

    End Sub

End Class
