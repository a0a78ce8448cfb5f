' Shared constants and helpers for the log editor: building the player list from log text, saving
' and loading the editing state as a binary file, loading markup files and selecting combo box
' items. PickPlayer fills GameProv.Player with one entry per distinct speaker name and counts
' their lines, using PLSearch to find repeats. JLEditSave and JLEditLoad move GameProv's info,
' players, roles and room list, together with the editor text, through a JLEditSaver, which
' SaveToBinaryFile and LoadFromBinaryFile write and read with BinaryFormatter. On loading, each
' type name in the file passes through SaveDataBinder, which admits only this assembly's types and
' a fixed set of core types and arrays of them.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions

Module mod_JLEditor
    'Const
    Public Const APP_TITLE As String = "汝は人狼なりや？ ログエディタ"
    Public Const FILE_CONST As String = "Config.xml"
    Public Const INFO_VERSION As String = "0.93α"
    Public Const INFO_RELEASE As String = "2006/11/14"
    Public Const INFO_COPYRIGHT As String = "(C) 2006 K.Sample"
    Public Const INFO_SITEURL As String = "http://author.example/"

    ''' <summary>
    ''' The values line up with the integer stored in GameInfo.GuardsTime.
    ''' </summary>
    Public Enum GuardsTime
        Asa = 0
        Yuu = 1
    End Enum

    ''' <summary>
    ''' Special role values for clsPlayer.iYaku; PickPlayer starts each new player at
    ''' YAKU_UNSETTING.
    ''' </summary>
    Public Const YAKU_HIDDEN As Integer = -2
    Public Const YAKU_UNSETTING As Integer = -1
    Public Const YAKU_SIKAI As Integer = 0
    Public Const CMB_SONOTA As String = "その他"

    Public Const VOTE_YES As String = "Yes"
    Public Const VOTE_NO As String = "No"

    Public Const EDIT_ALL As Integer = 0
    Public Const EDIT_SELECTED As Integer = 1
    Public Const EDIT_OVER As Integer = 2
    Public Const EDIT_UNDER As Integer = 3
    Public Const EDIT_CANCEL As Integer = -1

    Public Sub foo()

    End Sub

    ''' <summary>
    ''' Keeps the text before the first colon of each line as a speaker name when the colon is not
    ''' the first character and the text is not "You see", is not blank, does not start with "[" and
    ''' contains only ASCII letters, digits, spaces, dots, hyphens and apostrophes. A new name is
    ''' appended with iSay 1 and iNo equal to its position, while a repeat only raises iSay. For the
    ''' lines "Ann: hi", "Ann: yo" and "[01:02] x" the result is one player, Ann, with iSay 2, and
    ''' the third line is dropped for its bracket.
    ''' </summary>
    Public Sub PickPlayer(ByVal s As String)
        Dim i As Int32, iColon As Int32, ReadLine As String
        Dim objS As System.IO.StringReader
        Dim iFound As Integer

        'プレイヤーのリストを作成するための変数
        ReDim GameProv.Player(0)
        GameProv.AryRoomJ.Clear()
        Dim AryRoomC As New ArrayList

        'ログを一行ずつ読む準備
        objS = New System.IO.StringReader(s)

        'プレイヤーの名前をPlayer配列に代入
        i = 0
        ReadLine = objS.ReadLine
        While (Not ReadLine Is Nothing)
            iColon = ReadLine.IndexOf(":")
            ' The check iColon > 0 also skips lines with no colon or starting with one, and it
            ' guarantees that Substring(0, 1) below has a character to read.
            If (iColon > 0) Then
                ReadLine = ReadLine.Substring(0, iColon)
                If (ReadLine <> "You see") Then
                    If (Trim(ReadLine) <> "") Then
                        If (ReadLine.Substring(0, 1) <> "[") Then
                            If Regex.IsMatch(ReadLine, "^[a-zA-Z0-9 .\-']+$") Then
                                iFound = PLSearch(ReadLine)
                                If iFound = -1 Then
                                    ' i counts the names found so far, so ReDim Preserve grows the
                                    ' array by one each time and iNo equals the index PLSearch
                                    ' later returns.
                                    ReDim Preserve GameProv.Player(i)
                                    GameProv.Player(i).sName = ReadLine
                                    GameProv.Player(i).iNo = i
                                    GameProv.Player(i).iSay = 1
                                    GameProv.Player(i).iYaku = YAKU_UNSETTING '-1:未設定
                                    i = i + 1
                                Else
                                    GameProv.Player(iFound).iSay += 1
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ReadLine = objS.ReadLine
        End While
        ' When no line yielded a name, Player(0) still has no name, Trim returns an empty string,
        ' and FlgReadLog is left unchanged.
        If Trim(GameProv.Player(0).sName) <> "" Then
            GameProv.FlgReadLog = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the first matching index, or -1 when the name is not in Player.
    ''' </summary>
    Public Function PLSearch(ByVal sName As String) As Integer
        Dim i As Integer
        For i = 0 To GameProv.Player.GetUpperBound(0)
            If GameProv.Player(i).sName = sName Then
                PLSearch = i
                Exit Function
            End If
        Next
        PLSearch = -1
    End Function

    ''' <summary>
    ''' The say count of player i, 0 outside Player.
    ''' </summary>
    Public Function Player_Counter(ByVal i As Integer) As Integer
        If i < 0 OrElse i > GameProv.Player.GetUpperBound(0) Then Return 0
        Return GameProv.Player(i).iSay
    End Function

    ''' <summary>
    ''' Copies GameProv's state and the given text into one JLEditSaver and writes it; a failure is
    ''' shown in a message box and not passed on, so the caller cannot tell that the save failed,
    ''' and sText is only read here.
    ''' </summary>
    Public Sub JLEditSave(ByVal sFileName As String, ByRef sText As String)
        Dim JLES As New JLEditSaver

        JLES.info = GameProv.info
        JLES.Player = GameProv.Player
        JLES.Yaku = GameProv.Yaku
        JLES.AryRoomJ = GameProv.AryRoomJ
        JLES.Text = sText

        Try
            SaveToBinaryFile(JLES, sFileName)
        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical, "書き込みに失敗しました。(ErrNo." & Err.Number & ")")
        End Try
    End Sub

    ''' <summary>
    ''' GameProv and sText are assigned only after LoadFromBinaryFile returns, so a read error, a
    ''' rejected type or a result that is not a JLEditSaver goes to the Catch block and leaves the
    ''' current state and text as they were.
    ''' </summary>
    Public Sub JLEditLoad(ByVal sFileName As String, ByRef sText As String)
        Dim JLES As New JLEditSaver
        Try
            JLES = LoadFromBinaryFile(sFileName)

            GameProv.info = JLES.info
            GameProv.Player = JLES.Player
            GameProv.Yaku = JLES.Yaku
            GameProv.AryRoomJ = JLES.AryRoomJ
            sText = JLES.Text
        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical, "読み込みに失敗しました。(ErrNo." & Err.Number & ")")
        End Try
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates an existing file. Using closes it also when Serialize throws.
    ''' </summary>
    Public Sub SaveToBinaryFile(ByVal obj As Object, ByVal path As String)
        '書き込むファイルが既に存在している場合は、上書きする
        Using fs As New System.IO.FileStream( _
            path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            'BinaryFormatオブジェクトを作成
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            'シリアル化し、バイナリファイルに書き込む
            bf.Serialize(fs, obj)
        End Using
    End Sub

    Public Function LoadFromBinaryFile(ByVal path As String) As Object
        ' Using closes the file also when Deserialize throws, so a file that fails to load stays
        ' free to be written.
        Using fs As New System.IO.FileStream( _
            path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            ' With the binder set before Deserialize, each type named in the stream goes through
            ' SaveDataBinder, which throws for anything outside its allowed set.
            bf.Binder = New SaveDataBinder
            'デシリアル化し、読み込む
            Dim obj As Object = bf.Deserialize(fs)

            'デシリアル化したオブジェクトを返す
            Return obj
        End Using
    End Function

    'セーブデータに含まれてよい型だけを読み込む
    Private Class SaveDataBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Private Shared ReadOnly AllowedCoreTypes As String() = New String() { _
            "System.Object", "System.String", "System.Boolean", "System.Char", _
            "System.Byte", "System.Int16", "System.Int32", "System.Int64", _
            "System.Single", "System.Double", "System.Decimal", "System.DateTime", _
            "System.Collections.ArrayList"}

        ''' <summary>
        ''' Accepts any type from the assembly that holds JLEditSaver, and listed mscorlib types or
        ''' arrays of them; every other name ends in SerializationException, and GetType with True
        ''' also throws when a name from this assembly does not exist.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' AssemblyName parses the full display name, so only the simple name is compared,
            ' whatever version or key it carries.
            Dim AsmName As String = New System.Reflection.AssemblyName(assemblyName).Name
            Dim OwnAsm As System.Reflection.Assembly = GetType(JLEditSaver).Assembly
            If AsmName = OwnAsm.GetName().Name Then
                Return OwnAsm.GetType(typeName, True)
            End If
            If AsmName = "mscorlib" Then
                Dim ElemName As String = typeName
                ' Strips trailing array brackets so an array type is judged by its element type:
                ' "System.Int32[]" and "System.Int32[][]" both reduce to "System.Int32", and the >
                ' 0 check stops a name that begins with "[" from being cut to nothing.
                While ElemName.EndsWith("]") AndAlso ElemName.LastIndexOf("[") > 0
                    ElemName = ElemName.Substring(0, ElemName.LastIndexOf("["))
                End While
                If Array.IndexOf(AllowedCoreTypes, ElemName) >= 0 Then
                    ' The unstripped typeName is resolved in the core library, so the array type
                    ' itself is returned.
                    Return GetType(String).Assembly.GetType(typeName, True)
                End If
            End If
            Throw New System.Runtime.Serialization.SerializationException("読み込めないデータが含まれています。(" & typeName & ")")
        End Function
    End Class

    ''' <summary>
    ''' The clsMarkUp of each file that ReadMarkFiles read, in order of Priority.
    ''' </summary>
    Public MarkList As ArrayList

    ''' <summary>
    ''' Loads each .xml file in Folder as a clsMarkUp into a new MarkList and sorts it by Priority,
    ''' giving an empty list for an empty folder; an error from GetFiles or Load reaches the caller,
    ''' leaving MarkList unchanged or partly filled.
    ''' </summary>
    Public Sub ReadMarkFiles(ByVal Folder As String)
        Dim F As String()

        F = System.IO.Directory.GetFiles(Folder, "*.xml")

        MarkList = New ArrayList
        Dim i As Int32
        For i = 0 To F.GetUpperBound(0)
            MarkList.Add(clsSettingClsBase.Load(Of clsMarkUp)(F(i)))
        Next
        ' ArrayList.Sort does not keep equal items in their original order, so files with the same
        ' Priority may end up in any order.
        MarkList.Sort(New clsMarkItemComparer)
    End Sub

    ''' <summary>
    ''' Selects the first item whose text equals Value exactly; when none matches, SelectedIndex
    ''' becomes Def, which by default clears the selection, and a Def that is neither -1 nor a valid
    ''' index makes the ComboBox throw.
    ''' </summary>
    Public Sub ComboSel(ByVal Value As String, ByRef CMB As System.Windows.Forms.ComboBox, Optional ByVal Def As Integer = -1)
        Dim i As Int32
        For i = 0 To CMB.Items.Count - 1
            If CStr(CMB.Items(i)) = Value Then
                CMB.SelectedIndex = i
                Exit Sub
            End If
        Next
        CMB.SelectedIndex = Def
    End Sub


End Module


''' <summary>
''' Saved inside JLEditSaver by BinaryFormatter, so these field names and types are part of the
''' save-file format, and the type has to stay Serializable and in this assembly to pass
''' SaveDataBinder.
''' </summary>
<Serializable()> Public Structure GameInfo
    Public GameDate As Date         '日付
    Public GameNo As Int32          '第Ｎ夜
    Public Ninzu As Int32           '人数
    Public GuardsDay As Int32       '期間日数
    Public GuardsTime As Int32      '期間時間(0：朝、1：夕)
    Public Rule As String           '使ったルール
    Public Winner As String         '勝利側
    Public EditBy As String         '編集した人
    Public Siten As String          '編集した人の視点
End Structure

''' <summary>
''' One speaker: iNo is the position PickPlayer gave it, iSay the number of log lines counted for
''' it, iYaku a role value starting at YAKU_UNSETTING, and bDead starts False.
''' </summary>
<Serializable()> Public Structure clsPlayer
    Public sName As String
    Public iYaku As Int32
    Public iNo As Int32
    Public iSay As Int32
    Public bDead As Boolean
End Structure

'役職
<Serializable()> Public Structure clsYaku
    Public sYakuName As String
    Public sYakuSName As String
End Structure

Class clsMarkItemComparer
    Implements IComparer

    'xがyより小さいときは 0以下の値を、
    ' xとyが等しいときは0を、
    'xがyより大きいときは 0以上の値を返す
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Subtracting the priorities gives the required sign: Priority 1 against 3 returns -2, so
        ' the first item sorts earlier.
        Return CType(x, clsMarkUp).Priority - CType(y, clsMarkUp).Priority
    End Function
End Class

''' <summary>
''' The whole object written by SaveToBinaryFile; each type reachable from it, including the
''' contents of AryRoomJ, has to be one that SaveDataBinder admits, or loading fails.
''' </summary>
<Serializable()> Public Class JLEditSaver
    Public info As GameInfo
    Public Player() As clsPlayer
    Public Yaku() As clsYaku
    Public AryRoomJ As ArrayList
    Public Text As String
End Class
