<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Roomd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ctx_PLList As System.Windows.Forms.ContextMenu
    Friend WithEvents chk_DeadOmit As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Roomd))
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ctx_PLList = New System.Windows.Forms.ContextMenu
        Me.chk_DeadOmit = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(316, 16)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "空欄の部分をクリックすると、部屋割りを行うことができます。"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 236)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "OK"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(96, 236)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 28)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "閉じる"
        '
        'chk_DeadOmit
        '
        Me.chk_DeadOmit.Checked = True
        Me.chk_DeadOmit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_DeadOmit.Location = New System.Drawing.Point(232, 236)
        Me.chk_DeadOmit.Name = "chk_DeadOmit"
        Me.chk_DeadOmit.Size = New System.Drawing.Size(172, 20)
        Me.chk_DeadOmit.TabIndex = 52
        Me.chk_DeadOmit.Text = "すでに死んだ人は表示しない"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(326, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 24)
        Me.Button3.TabIndex = 53
        Me.Button3.Text = "余り部屋確定"
        '
        'frm_Roomd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(416, 268)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.chk_DeadOmit)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label26)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Roomd"
        Me.Text = "部屋割り設定"
        Me.ResumeLayout(False)

    End Sub

End Class
