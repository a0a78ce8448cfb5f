''' <summary>
''' Dialog that asks which items an irreversible edit applies to and for either a color name or a
''' text string, then closes so the caller can read Value and PTColor. ColorVisible must be set
''' before the form loads, because Load uses it to show either the color list or the text box.
''' PTColor holds whichever input was shown.
''' </summary>
Public Class frm_PTdlg

    Public Value As Integer
    Public PTColor As String
    Public ColorVisible As Boolean

    Private Sub frm_PTdlg_Load(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                               Handles MyBase.Load
        lbl_Attention.Text = "※ この操作は元に戻すことができません。" & vbCrLf & "ご注意下さい。"
        ' Setting the index fires SelectedIndexChanged, so the sample swatch is colored on first
        ' display.
        cmb_Color.SelectedIndex = 4
        cmb_Color.Visible = ColorVisible
        lbl_SampleColor.Visible = ColorVisible
        txt_Char.Visible = Not ColorVisible
        If ColorVisible = True Then
            lbl_ColorCap.Text = "変更後の色"
        Else
            lbl_ColorCap.Text = "挿入する文字"
        End If


    End Sub

    Private Sub cmb_Color_SelectedIndexChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles cmb_Color.SelectedIndexChanged
        ' An unrecognized name gives an all-zero color rather than an error.
        lbl_SampleColor.BackColor = Color.FromName(cmb_Color.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button2.Click
        ' PTColor stays unchanged on cancel.
        Value = EDIT_CANCEL
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button1.Click
        ' If no option is checked, Value keeps its previous contents.
        If opt_ALL.Checked = True Then
            Value = EDIT_ALL
        ElseIf opt_Selected.Checked = True Then
            Value = EDIT_SELECTED
        ElseIf opt_Over.Checked = True Then
            Value = EDIT_OVER
        ElseIf opt_Under.Checked = True Then
            Value = EDIT_UNDER
        End If

        If ColorVisible = True Then
            PTColor = cmb_Color.Text
        Else
            PTColor = txt_Char.Text
        End If
        Me.Close()
    End Sub

End Class
