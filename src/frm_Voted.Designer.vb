<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Voted
#Region "Windows フォーム デザイナーで生成されたコード "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Voted))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Scr_Panel = New System.Windows.Forms.VScrollBar()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chk_Kessen = New System.Windows.Forms.CheckBox()
        Me.chk_DeadOmit = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ctx_PLList = New System.Windows.Forms.ContextMenu()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 508)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Scr_Panel)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(20, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(340, 264)
        Me.Panel2.TabIndex = 5
        '
        'Scr_Panel
        '
        Me.Scr_Panel.Location = New System.Drawing.Point(320, 0)
        Me.Scr_Panel.Name = "Scr_Panel"
        Me.Scr_Panel.Size = New System.Drawing.Size(16, 260)
        Me.Scr_Panel.SmallChange = 3
        Me.Scr_Panel.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(284, 16)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "空欄の部分をクリックして、投票内容を入力してください。"
        '
        'chk_Kessen
        '
        Me.chk_Kessen.Checked = True
        Me.chk_Kessen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kessen.Location = New System.Drawing.Point(16, 300)
        Me.chk_Kessen.Name = "chk_Kessen"
        Me.chk_Kessen.Size = New System.Drawing.Size(248, 20)
        Me.chk_Kessen.TabIndex = 51
        Me.chk_Kessen.Text = "リンチなしの場合、「死者：なし」 と出力する。"
        '
        'chk_DeadOmit
        '
        Me.chk_DeadOmit.Checked = True
        Me.chk_DeadOmit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_DeadOmit.Location = New System.Drawing.Point(16, 324)
        Me.chk_DeadOmit.Name = "chk_DeadOmit"
        Me.chk_DeadOmit.Size = New System.Drawing.Size(176, 20)
        Me.chk_DeadOmit.TabIndex = 52
        Me.chk_DeadOmit.Text = "すでに死んだ人は表示しない"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 328)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 28)
        Me.Button2.TabIndex = 54
        Me.Button2.Text = "閉じる"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(188, 328)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "OK"
        '
        'frm_Voted
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(370, 362)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chk_DeadOmit)
        Me.Controls.Add(Me.chk_Kessen)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Voted"
        Me.Text = "投票"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	
	'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	Private components As System.ComponentModel.IContainer
	 
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Scr_Panel As System.Windows.Forms.VScrollBar
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents chk_Kessen As System.Windows.Forms.CheckBox
	Friend WithEvents ctx_PLList As System.Windows.Forms.ContextMenu
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents chk_DeadOmit As System.Windows.Forms.CheckBox
#End Region
End Class
