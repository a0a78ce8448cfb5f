''' <summary>
''' Dialog for viewing and editing the game-level details stored in GameProv.info: play date, game
''' number, guards day and time, rule, winner, EditBy and Siten. On load it fills the combo lists
''' from the owning frm_Main and the player list, then shows the stored values; Button1 writes every
''' control back and also saves EditBy and the chk_Same state into GameProv.Config.CfgSys. Button2
''' closes without writing anything. The form must be shown with a frm_Main owner, because Load
''' casts Owner to that type.
''' </summary>
Public Class frm_GameInfo

    Private Sub frm_GameInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With CType(Me.Owner, frm_Main)
            Me.cmb_Winner.Items.Clear()
            Me.cmb_Winner.Items.Add(.Mark.WinMura)
            Me.cmb_Winner.Items.Add(.Mark.WinWolf)
            Me.cmb_Rule.Items.Clear()
            With .RuleList
                Dim i As Integer
                ' Rules are added in index order, so cmb_Rule lists them in the same order as the
                ' rule list.
                For i = 0 To .RuleList.Count - 1
                    Me.cmb_Rule.Items.Add(.Rule(i))
                Next
            End With
        End With
        dtp_PlayDay.Value = GameProv.info.GameDate
        ' GameNo is 1-based, so game 1 selects item 0; Button1_Click adds the 1 back.
        cmb_Game.SelectedIndex = GameProv.info.GameNo - 1
        ' GuardsDay is stored offset by 2, so day 2 selects item 0 and day 4 selects item 2.
        cmb_Guards.SelectedIndex = GameProv.info.GuardsDay - 2
        ' Other values leave both time options unchecked.
        Select Case GameProv.info.GuardsTime
            Case GuardsTime.Asa
                Me.opt_Asa.Checked = True
            Case GuardsTime.Yuu
                Me.opt_Yuu.Checked = True
        End Select
        Call ComboSel(GameProv.info.Rule, cmb_Rule, 0)
        Call ComboSel(GameProv.info.Winner, cmb_Winner, 0)
        cmb_EditBy.Items.Clear()
        ' The configured EditBy name is always item 0 in both lists, which makes it the fallback
        ' used below.
        cmb_EditBy.Items.Add(GameProv.Config.CfgSys.EditBy)
        cmb_Siten.Items.Clear()
        cmb_Siten.Items.Add(GameProv.Config.CfgSys.EditBy)
        Dim intLp As Integer
        For intLp = 0 To GameProv.PLCount - 1
            With GameProv.Player(intLp)
                ' Hidden players (YAKU_HIDDEN) are left out of both name lists.
                If .iYaku <> YAKU_HIDDEN Then
                    cmb_EditBy.Items.Add(.sName)
                    cmb_Siten.Items.Add(.sName)
                End If
            End With
        Next
        ' A blank or whitespace-only stored name falls back to item 0.
        If GameProv.info.EditBy.Trim = "" Then
            cmb_EditBy.Text = CType(cmb_EditBy.Items(0), String)
        Else
            cmb_EditBy.Text = GameProv.info.EditBy
        End If
        If GameProv.info.Siten.Trim = "" Then
            cmb_Siten.Text = CType(cmb_Siten.Items(0), String)
        Else
            cmb_Siten.Text = GameProv.info.Siten
        End If
        ' Changing Checked here raises chk_Same_CheckedChanged, which can copy EditBy into
        ' cmb_Siten and lock it.
        chk_Same.Checked = GameProv.Config.CfgSys.EditSitenSame
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GameProv.info.GameDate = dtp_PlayDay.Value
        GameProv.info.GameNo = cmb_Game.SelectedIndex + 1
        GameProv.info.GuardsDay = cmb_Guards.SelectedIndex + 2
        ' Any state other than opt_Yuu checked saves Asa, including neither option checked.
        If Me.opt_Yuu.Checked = False Then
            GameProv.info.GuardsTime = GuardsTime.Asa
        Else
            GameProv.info.GuardsTime = GuardsTime.Yuu
        End If
        GameProv.info.Rule = cmb_Rule.Text
        GameProv.info.Winner = cmb_Winner.Text

        GameProv.info.EditBy = cmb_EditBy.Text
        GameProv.info.Siten = cmb_Siten.Text
        ' Persisting these values makes the next Load default to this editor and link setting.
        With GameProv.Config.CfgSys
            .EditBy = cmb_EditBy.Text
            .EditSitenSame = chk_Same.Checked
        End With
        Me.Close()

    End Sub

    Private Sub cmb_Rule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Rule.SelectedIndexChanged

    End Sub

    Private Sub cmb_EditBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_EditBy.SelectedIndexChanged

    End Sub

    Private Sub chk_Same_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Same.CheckedChanged
        If chk_Same.Checked = True Then
            cmb_Siten.Text = cmb_EditBy.Text
            ' While linked, cmb_Siten stays disabled and cmb_EditBy_TextChanged keeps its text in
            ' sync.
            cmb_Siten.Enabled = False
        Else
            cmb_Siten.Enabled = True
        End If
    End Sub

    Private Sub cmb_Siten_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Siten.SelectedIndexChanged

    End Sub

    Private Sub cmb_EditBy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_EditBy.TextChanged
        ' Copies EditBy into Siten only while the link is on; otherwise Siten is left unchanged.
        If chk_Same.Checked = True Then
            cmb_Siten.Text = cmb_EditBy.Text
        End If
    End Sub

End Class
