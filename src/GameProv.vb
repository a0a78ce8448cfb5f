''' <summary>
''' The state of the game being edited, shared by the main window and every dialog.
''' </summary>
Public Class GameProv
    ''' <summary>
    ''' Starts as PickPlayer leaves it for a log without names: one empty entry.
    ''' </summary>
    Public Shared Player() As clsPlayer = New clsPlayer(0) {}
    Public Shared Yaku() As clsYaku
    Public Shared AryRoomJ As New ArrayList
    Public Shared FlgReadLog As Boolean
    Public Shared info As GameInfo = NewInfo()
    Public Shared Config As clsJLEditorConfig

    ''' <summary>
    ''' What frm_GameInfo needs to open: today, game 1, guards on day 2 and no Nothing strings.
    ''' </summary>
    Public Shared Function NewInfo() As GameInfo
        NewInfo.GameDate = Today
        NewInfo.GameNo = 1
        NewInfo.GuardsDay = 2
        NewInfo.Rule = ""
        NewInfo.Winner = ""
        NewInfo.EditBy = ""
        NewInfo.Siten = ""
    End Function

    ''' <summary>
    ''' The number of players read, 0 while Player holds only the empty entry.
    ''' </summary>
    Public Shared ReadOnly Property PLCount() As Integer
        Get
            If Player(0).sName = "" Then Return 0
            Return Player.Length
        End Get
    End Property

    ''' <summary>
    ''' The name shown for player i: "" outside Player or for an empty name, the name alone for a
    ''' player with no role (-1) or hidden (-2), else the name with the role's short name, in front
    ''' when Config.CfgSys.YakuDispFirst, behind otherwise.
    ''' </summary>
    Public Shared Function PLNameD(ByVal i As Integer) As String
        If i < 0 OrElse i > Player.GetUpperBound(0) OrElse Player(i).sName = "" Then Return ""
        With Player(i)
            If .iYaku < 0 Then Return .sName
            If Config.CfgSys.YakuDispFirst Then Return Yaku(.iYaku).sYakuSName & .sName
            Return .sName & Yaku(.iYaku).sYakuSName
        End With
    End Function

    ''' <summary>
    ''' The index of the named player whose plain or display name is sName, or -1.
    ''' </summary>
    Public Shared Function PLSearch(ByVal sName As String) As Integer
        Dim i As Integer
        For i = 0 To Player.GetUpperBound(0)
            If Player(i).sName <> "" AndAlso (Player(i).sName = sName OrElse PLNameD(i) = sName) Then Return i
        Next
        Return -1
    End Function
End Class
