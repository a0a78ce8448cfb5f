''' <summary>
''' Shows a pick-list dialog filled from the owner form's index and reports the chosen entry's
''' Callet once closed. On load the owner fills AryMidList and each entry becomes a row, with its
''' Line as a second column. Button3 or a double-click stores the selected entry's Callet, and
''' Button2 stores -1.
''' </summary>
Public Class frm_Jump
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays -1 when nothing is chosen, so a caller should test for -1 after the dialog closes.
    ''' </summary>
    Private lCallet As Long = -1
    Public ReadOnly Property Callet() As Long
        Get
            Return lCallet
        End Get
    End Property

    Private AryMidList As ArrayList


    Private Sub frm_Jump_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loop1 As Integer
        ' The form must be opened with a frm_Main owner, or this cast throws.
        CType(Me.Owner, frm_Main).MakeIndex(AryMidList)

        For loop1 = 0 To AryMidList.Count - 1
            Me.List.Items.Add(CType(AryMidList.Item(loop1), frm_Main.clsMidInfo).Str)
            Me.List.Items.Item(Me.List.Items.Count - 1).SubItems.Add(CStr(CType(AryMidList.Item(loop1), frm_Main.clsMidInfo).Line))
        Next loop1
    End Sub
    Private Function RetCallet() As Long
        Dim Index As Integer
        If List.SelectedItems.Count > 0 Then
            ' Row positions match AryMidList positions because rows are added in list order on
            ' load.
            Index = List.SelectedItems.Item(0).Index
            Return CType(AryMidList.Item(Index), frm_Main.clsMidInfo).Callet
        Else
            Return -1
        End If
    End Function
    Private Sub CloseMe()
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.lCallet = -1
        Me.CloseMe()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.lCallet = Me.RetCallet
        Me.CloseMe()
    End Sub

    Private Sub List_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles List.DoubleClick
        Me.lCallet = Me.RetCallet
        Me.CloseMe()
    End Sub
End Class
