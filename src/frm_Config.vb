''' <summary>
''' Edits the settings held in GameProv.Config. On load, the CfgSys values are copied into check
''' boxes, a color sample label and a numeric up-down. Button3 writes them back and closes, while
''' Button2 just closes. The sample label's BackColor holds the chosen color until saving.
''' </summary>
Public Class frm_Config
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Seeding the dialog with the label's color makes it open on the current choice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'カラーの指定対話を表示

        '数値で設定されている色を獲得
        dlg_Color.Color = lbl_SampleColor.BackColor

        '対話の表示
        dlg_Color.ShowDialog()

        'その色をラベルのBackColorに設定
        lbl_SampleColor.BackColor = dlg_Color.Color
    End Sub

    Private Sub frm_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsConf As clsJLEditorConfig
        clsConf = GameProv.Config

        'チェックボックス類軍初期化
        chk_YakuDispFirst.Checked = clsConf.CfgSys.YakuDispFirst
        chk_AutoFilter.Checked = clsConf.CfgSys.AutoFilter
        chk_TitleWithDead.Checked = clsConf.CfgSys.TitleWithDead
        chk_EndQuery.Checked = clsConf.CfgSys.EndQuery
        chk_BefButton.Checked = clsConf.CfgSys.BefButtonChg
        ' The color is stored as a packed ARGB Integer, so FromArgb rebuilds it; Button3 packs it
        ' again with ToArgb.
        lbl_SampleColor.BackColor = Color.FromArgb(clsConf.CfgSys.BefButtonColor)
        ' A value outside the up-down's Minimum–Maximum range raises an exception here.
        UD_AutoLineFeed.Value = clsConf.CfgSys.AutoLineFeed
        clsConf = Nothing
    End Sub

    ''' <summary>
    ''' Edits are discarded, since only Button3 writes to the configuration.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'フォームを閉じる
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim clsConf As clsJLEditorConfig
        clsConf = GameProv.Config


        '設定の保存
        clsConf.CfgSys.YakuDispFirst = chk_YakuDispFirst.Checked
        clsConf.CfgSys.AutoFilter = chk_AutoFilter.Checked
        clsConf.CfgSys.TitleWithDead = chk_TitleWithDead.Checked
        clsConf.CfgSys.EndQuery = chk_EndQuery.Checked
        clsConf.CfgSys.BefButtonChg = chk_BefButton.Checked
        clsConf.CfgSys.BefButtonColor = lbl_SampleColor.BackColor.ToArgb()
        ' CInt converts the up-down's Decimal value to Integer.
        clsConf.CfgSys.AutoLineFeed = CInt(UD_AutoLineFeed.Value)
        clsConf = Nothing

        '設定画面を閉じる
        Me.Close()
    End Sub

End Class
