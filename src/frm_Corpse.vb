' Lets the user tick which players became corpses and hands the ticked names back to the caller.
' Load lists every player whose iYaku exceeds YAKU_SIKAI, sorted by name. Button1 copies the
' ticked names into RetArray, sets bDead on each matching Player entry and closes the form. The
' caller reads CorpseAry after the form closes.
Imports JLEditor.GameProv
Public Class frm_Corpse
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Private RetArray As ArrayList

#End Region

    ''' <summary>
    ''' Stays Nothing when the form is closed with Button2, so callers must check for Nothing before
    ''' reading it.
    ''' </summary>
    Public ReadOnly Property CorpseAry() As ArrayList
        Get
            CorpseAry = RetArray
        End Get
    End Property

    Private Sub frm_Corpse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        lst_PL.Items.Clear()
        For i = 0 To Player.GetUpperBound(0)
            ' Only players with a role above YAKU_SIKAI are offered.
            If Player(i).iYaku > YAKU_SIKAI Then
                lst_PL.Items.Add(PLNameD(i), CheckState.Unchecked)
            End If
        Next

        '並び替え
        lst_PL.Sorted = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ary As New ArrayList
        Dim i As Integer, temp As Integer

        ' With nothing ticked, the result is a one-item list holding "なし" rather than an empty
        ' list.
        If lst_PL.CheckedItems.Count = 0 Then
            'ゼロの場合
            ary.Add("なし")
        Else
            For i = 0 To lst_PL.CheckedItems.Count - 1
                ary.Add(lst_PL.CheckedItems.Item(i))

                ' A name PLSearch cannot find (-1) is still returned in the list, but no Player
                ' entry is flagged.
                temp = GameProv.PLSearch(CStr(lst_PL.CheckedItems.Item(i)))
                If temp <> -1 Then
                    'キャラリストにフラグを入れる
                    Player(temp).bDead = True
                End If
            Next i
        End If

        RetArray = ary

        Me.Close()
    End Sub
End Class
