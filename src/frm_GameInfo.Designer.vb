<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GameInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtp_PlayDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmb_Game As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Rule As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Guards As System.Windows.Forms.ComboBox
    Friend WithEvents opt_Asa As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Yuu As System.Windows.Forms.RadioButton
    Friend WithEvents cmb_Winner As System.Windows.Forms.ComboBox
    Friend WithEvents Help As System.Windows.Forms.HelpProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_Same As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_EditBy As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Siten As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_GameInfo))
        Me.dtp_PlayDay = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_Game = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_Rule = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_Guards = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.opt_Asa = New System.Windows.Forms.RadioButton
        Me.opt_Yuu = New System.Windows.Forms.RadioButton
        Me.cmb_Winner = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Help = New System.Windows.Forms.HelpProvider
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_EditBy = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmb_Siten = New System.Windows.Forms.ComboBox
        Me.chk_Same = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'dtp_PlayDay
        '
        Me.dtp_PlayDay.Location = New System.Drawing.Point(80, 17)
        Me.dtp_PlayDay.Name = "dtp_PlayDay"
        Me.dtp_PlayDay.Size = New System.Drawing.Size(120, 19)
        Me.dtp_PlayDay.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "プレイ日時"
        '
        'cmb_Game
        '
        Me.cmb_Game.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Game.Items.AddRange(New Object() {"第１ゲーム", "第２ゲーム", "第３ゲーム", "第４ゲーム", "第５ゲーム", "第６ゲーム", "第７ゲーム", "第８ゲーム", "第９ゲーム", "第１０ゲーム"})
        Me.cmb_Game.Location = New System.Drawing.Point(208, 16)
        Me.cmb_Game.Name = "cmb_Game"
        Me.cmb_Game.Size = New System.Drawing.Size(104, 20)
        Me.cmb_Game.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "使用ルール"
        '
        'cmb_Rule
        '
        Me.cmb_Rule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Rule.Location = New System.Drawing.Point(80, 45)
        Me.cmb_Rule.Name = "cmb_Rule"
        Me.cmb_Rule.Size = New System.Drawing.Size(172, 20)
        Me.cmb_Rule.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ガード到着"
        '
        'cmb_Guards
        '
        Me.cmb_Guards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Guards.Items.AddRange(New Object() {"２日目", "３日目", "４日目", "５日目", "６日目", "７日目", "８日目", "９日目", "１０日目"})
        Me.cmb_Guards.Location = New System.Drawing.Point(80, 74)
        Me.cmb_Guards.Name = "cmb_Guards"
        Me.cmb_Guards.Size = New System.Drawing.Size(104, 20)
        Me.cmb_Guards.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "勝利サイド"
        '
        'opt_Asa
        '
        Me.opt_Asa.Location = New System.Drawing.Point(192, 75)
        Me.opt_Asa.Name = "opt_Asa"
        Me.opt_Asa.Size = New System.Drawing.Size(44, 20)
        Me.opt_Asa.TabIndex = 10
        Me.opt_Asa.Text = "朝"
        '
        'opt_Yuu
        '
        Me.opt_Yuu.Location = New System.Drawing.Point(240, 75)
        Me.opt_Yuu.Name = "opt_Yuu"
        Me.opt_Yuu.Size = New System.Drawing.Size(56, 20)
        Me.opt_Yuu.TabIndex = 11
        Me.opt_Yuu.Text = "夕方"
        '
        'cmb_Winner
        '
        Me.cmb_Winner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Winner.Items.AddRange(New Object() {"村サイド", "狼サイド"})
        Me.cmb_Winner.Location = New System.Drawing.Point(80, 103)
        Me.cmb_Winner.Name = "cmb_Winner"
        Me.cmb_Winner.Size = New System.Drawing.Size(104, 20)
        Me.cmb_Winner.TabIndex = 12
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(248, 191)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 24)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "キャンセル"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 191)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 24)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "OK"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "編集した人"
        '
        'cmb_EditBy
        '
        Me.cmb_EditBy.Items.AddRange(New Object() {"村サイド", "狼サイド"})
        Me.cmb_EditBy.Location = New System.Drawing.Point(80, 132)
        Me.cmb_EditBy.Name = "cmb_EditBy"
        Me.cmb_EditBy.Size = New System.Drawing.Size(104, 20)
        Me.cmb_EditBy.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "視点"
        '
        'cmb_Siten
        '
        Me.cmb_Siten.Items.AddRange(New Object() {"村サイド", "狼サイド"})
        Me.cmb_Siten.Location = New System.Drawing.Point(80, 161)
        Me.cmb_Siten.Name = "cmb_Siten"
        Me.cmb_Siten.Size = New System.Drawing.Size(104, 20)
        Me.cmb_Siten.TabIndex = 18
        '
        'chk_Same
        '
        Me.chk_Same.Location = New System.Drawing.Point(188, 164)
        Me.chk_Same.Name = "chk_Same"
        Me.chk_Same.Size = New System.Drawing.Size(120, 16)
        Me.chk_Same.TabIndex = 19
        Me.chk_Same.Text = "編集した人と同じ"
        '
        'frm_GameInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(322, 224)
        Me.Controls.Add(Me.chk_Same)
        Me.Controls.Add(Me.cmb_Siten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmb_EditBy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmb_Winner)
        Me.Controls.Add(Me.opt_Yuu)
        Me.Controls.Add(Me.opt_Asa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmb_Guards)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmb_Rule)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmb_Game)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtp_PlayDay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_GameInfo"
        Me.Text = "ゲーム情報"
        Me.ResumeLayout(False)

    End Sub

End Class
