' Defines the settings objects that are read from and written to XML through
' System.Xml.Serialization attributes: the editor configuration, the cast list, markup
' definitions, regular-expression patterns and rule names. Each root class inherits
' clsSettingClsBase and names its own root element. Each field's attribute fixes the tag text used
' in the file, so renaming a field changes nothing stored, while changing the tag text stops
' existing files from filling that field. The list classes keep untyped ArrayLists whose item type
' comes from XmlArrayItem, and their indexed properties cast each element back to that type.
Option Strict Off
Option Explicit On

''' <summary>
''' Holds the USER and SYSTEM sections, and a file whose root tag differs from the name given here
''' is not accepted by the serializer as this type.
''' </summary>
<System.Xml.Serialization.XmlRoot("JLEditor-Config")> _
Public Class clsJLEditorConfig
    Inherits clsSettingClsBase

    ''' <summary>
    ''' Both sections are created here, so when a file has no USER or SYSTEM element these instances
    ''' remain in place, and Initialize can use CfgSys without a null check.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("USER")> Public CfgUser As New clsCfgUser
    <System.Xml.Serialization.XmlElement("SYSTEM")> Public CfgSys As New clsCfgSys

    Public Class clsCfgUser
        ''' <summary>
        ''' Folder and file names, each left as Nothing when its element is absent from the file,
        ''' since nothing in this class fills them.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("MarkUpフォルダ")> Public MarkFolder As String
        <System.Xml.Serialization.XmlElement("Configフォルダ")> Public CfgFolder As String
        <System.Xml.Serialization.XmlElement("配役ファイル")> Public YakuFile As String
        <System.Xml.Serialization.XmlElement("正規表現ファイル")> Public DelFile As String
        <System.Xml.Serialization.XmlElement("ルールファイル")> Public RuleFile As String
    End Class

    ''' <summary>
    ''' Booleans come back False and Integers 0 for any element missing from the file, which is why
    ''' Initialize supplies AutoLineFeed and BefButtonColor itself when BefVersion is empty.
    ''' </summary>
    Public Class clsCfgSys
        ''' <summary>
        ''' Version text of the last start, which Initialize compares with INFO_VERSION and then
        ''' overwrites.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("前回起動したバージョン")> Public BefVersion As String
        <System.Xml.Serialization.XmlElement("マークアップ初期値")> Public DefMark As String
        <System.Xml.Serialization.XmlElement("役を名前の前に表示する")> Public YakuDispFirst As Boolean
        <System.Xml.Serialization.XmlElement("自動絞り込み機能を使用する")> Public AutoFilter As Boolean
        <System.Xml.Serialization.XmlElement("すでに死んだ人を表示しない")> Public DeadFilter As Boolean
        <System.Xml.Serialization.XmlElement("終了時に確認メッセージ表示")> Public EndQuery As Boolean
        <System.Xml.Serialization.XmlElement("前に押したボタンの色を変える")> Public BefButtonChg As Boolean
        ''' <summary>
        ''' Stored as the Integer from Color.ToArgb, so Color.FromArgb on this value rebuilds the
        ''' colour; the first-run colour 208,255,255 with full alpha is &amp;HFFD0FFFF, held here as
        ''' -3080193.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("前に押したボタンの色")> Public BefButtonColor As Integer
        <System.Xml.Serialization.XmlElement("編集した人の名前")> Public EditBy As String
        <System.Xml.Serialization.XmlElement("編集した人と視点は同じ人")> Public EditSitenSame As Boolean
        <System.Xml.Serialization.XmlElement("自動挿入される改行の数")> Public AutoLineFeed As Integer
        <System.Xml.Serialization.XmlElement("日付を入れる際に死者もセットする")> Public TitleWithDead As Boolean
    End Class

    ''' <summary>
    ''' The order of steps matters: Nothing values are replaced first, then the stored version is
    ''' checked, then first-run defaults are applied, and only at the end is BefVersion stamped with
    ''' the running version.
    ''' </summary>
    Public Sub Initialize()
        ' Replacing Nothing with an empty string lets later string methods called on these two
        ' fields run without a null reference.
        If CfgSys.EditBy Is Nothing Then CfgSys.EditBy = ""
        If CfgSys.BefVersion Is Nothing Then CfgSys.BefVersion = ""
        ' The two versions are compared as text, character by character, so the first differing
        ' character decides the result; a stored version greater than the running one triggers the
        ' warning.
        If CfgSys.BefVersion > mod_JLEditor.INFO_VERSION Then
            Dim Res As MsgBoxResult = MsgBox("このバージョンは、前回起動されたバージョンよりも古いものです。" & vbCrLf & _
                        "このまま使い続けると、予期せぬ動作を引き起こす可能性があります。" & vbCrLf & _
                        "最新バージョンを使用するか、xmlファイルの記述を適切なものに直してください。" & vbCrLf & _
                        "「中止」または「再試行」を選択すると、プログラムを終了します。", _
                        MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Exclamation, mod_JLEditor.APP_TITLE)
            ' Abort and Retry both end the process at once through End, and only Ignore falls
            ' through, after which BefVersion is overwritten with the running, lower version.
            If Res = MsgBoxResult.Abort Then
                'フォームを閉じる
                End
            End If
            If Res = MsgBoxResult.Retry Then
                End
            End If
        End If
        ' An empty version means no earlier start was recorded, so this sets the first-run defaults:
        ' 2 line feeds and the 208,255,255 button colour. It has to run before the next line
        ' overwrites BefVersion.
        If CfgSys.BefVersion = "" Then CfgSys.AutoLineFeed = 2 : CfgSys.BefButtonColor = Color.FromArgb(208, 255, 255).ToArgb()
        CfgSys.BefVersion = mod_JLEditor.INFO_VERSION
    End Sub
End Class

<System.Xml.Serialization.XmlRoot("JLEditor-Yaku")> _
Public Class clsYakuList
    Inherits clsSettingClsBase

    ''' <summary>
    ''' XmlArrayItem gives the serializer the element name and the clsYakuInfo type for items of the
    ''' untyped ArrayList, so entries read from a file come back as clsYakuInfo objects.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItem("配役", GetType(clsYakuInfo))> _
         Public YakuList As New System.Collections.ArrayList

    ''' <summary>
    ''' Default property, so an instance indexed as list(i) returns that entry's full name; like
    ''' sYakuSName it throws for an index outside YakuList, and its DirectCast requires each element
    ''' to be a clsYakuInfo.
    ''' </summary>
    Default Public ReadOnly Property sYakuName(ByVal index As Integer) As String
        Get
            Return DirectCast(YakuList(index), clsYakuInfo).sYakuName
        End Get
    End Property

    Public ReadOnly Property sYakuSName(ByVal index As Integer) As String
        Get
            Return DirectCast(YakuList(index), clsYakuInfo).sYakuSName
        End Get
    End Property

    Public Class clsYakuInfo
        <System.Xml.Serialization.XmlElement("役の名前")> Public sYakuName As String
        <System.Xml.Serialization.XmlElement("省略名")> Public sYakuSName As String
        <System.Xml.Serialization.XmlElement("サイド")> Public iSide As Integer

        ''' <summary>
        ''' Sets the two names together, leaving iSide with whatever value it already had.
        ''' </summary>
        Public Sub SetVal(ByVal Cap As String, ByVal Val As String)
            sYakuName = Cap
            sYakuSName = Val
        End Sub
    End Class
End Class

''' <summary>
''' One markup definition; ReadMarkFiles loads each .xml file of a folder as this type and orders
''' the results by Priority.
''' </summary>
<System.Xml.Serialization.XmlRoot("JLEditor-MarkUp")> _
Public Class clsMarkUp
    Inherits clsSettingClsBase

    <System.Xml.Serialization.XmlElement("Title")> Public MarkTitle As String
    ''' <summary>
    ''' Sort key used by clsMarkItemComparer, where a lower value comes first in MarkList and a file
    ''' without this element gets 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("表示順位")> Public Priority As Integer
    <System.Xml.Serialization.XmlElement("置き換えマーク")> Public Inmark As String
    <System.Xml.Serialization.XmlElement("タイトル")> Public Day As String
    <System.Xml.Serialization.XmlElement("会議")> Public Kaigi As String
    <System.Xml.Serialization.XmlElement("投票")> Public Vote As String
    <System.Xml.Serialization.XmlElement("部屋割り")> Public Room As String
    <System.Xml.Serialization.XmlElement("夜の部屋")> Public Yoru As String
    <System.Xml.Serialization.XmlElement("投票結果")> Public Voted As String
    <System.Xml.Serialization.XmlElement("部屋割り詳細")> Public Roomd As String
    <System.Xml.Serialization.XmlElement("死者")> Public Dead As String
    <System.Xml.Serialization.XmlElement("投票による死者")> Public Deadv As String
    <System.Xml.Serialization.XmlElement("部屋の名前")> Public RoomName As String
    <System.Xml.Serialization.XmlElement("通常部屋")> Public RoomNormal As String
    <System.Xml.Serialization.XmlElement("幽霊観戦")> Public RoomGhost As String
    <System.Xml.Serialization.XmlElement("期限")> Public GuardsCaption As String
    <System.Xml.Serialization.XmlElement("朝まで")> Public GuardsAsa As String
    <System.Xml.Serialization.XmlElement("夕まで")> Public GuardsYuu As String
    <System.Xml.Serialization.XmlElement("村勝利")> Public WinMura As String
    <System.Xml.Serialization.XmlElement("狼勝利")> Public WinWolf As String
    <System.Xml.Serialization.XmlElement("ゲーム情報")> Public GameInfo As String
    <System.Xml.Serialization.XmlElement("配役表")> Public HaiyakuList As String
    <System.Xml.Serialization.XmlElement("予備1")> Public Filler1 As String
    <System.Xml.Serialization.XmlElement("予備2")> Public Filler2 As String
    <System.Xml.Serialization.XmlElement("予備3")> Public Filler3 As String
    <System.Xml.Serialization.XmlElement("ヘッダー")> Public Header As String
    <System.Xml.Serialization.XmlElement("フッター")> Public Footer As String

    ''' <summary>
    ''' Created here, so it is an empty list rather than Nothing when the file has no such entries;
    ''' items read back as clsMarkUpEtc caption and value pairs.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItem("その他", GetType(clsMarkUpEtc))> _
         Public Etc As New System.Collections.ArrayList

    <System.Xml.Serialization.XmlElement("文字色変更1")> Public ColorChange1 As String
    <System.Xml.Serialization.XmlElement("文字色変更2")> Public ColorChange2 As String
    <System.Xml.Serialization.XmlElement("見出し検索")> Public MidIndex As String
    ''' <summary>
    ''' Unlike Etc, this field and HaiyakuListMark are not created here, so both stay Nothing when
    ''' the file lacks the element and need a check before use.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Setting")> Public HaiyakuSetting As clsYakuSetting
    <System.Xml.Serialization.XmlElement("YakuListMark")> Public HaiyakuListMark As clsHaiyakuListMark

    Public Class clsMarkUpEtc
        <System.Xml.Serialization.XmlElement("キャプション")> Public Caption As String
        <System.Xml.Serialization.XmlElement("値")> Public Value As String

        ''' <summary>
        ''' Fills caption and value in one call, for building entries in code.
        ''' </summary>
        Public Sub SetVal(ByVal Cap As String, ByVal Val As String)
            Caption = Cap
            Value = Val
        End Sub
    End Class

    ''' <summary>
    ''' Text pieces keyed by English tag names, each one Nothing when its tag is absent.
    ''' </summary>
    Public Class clsHaiyakuListMark
        <System.Xml.Serialization.XmlElement("Rule")> Public Rule As String
        <System.Xml.Serialization.XmlElement("PersonsWide")> Public PersonsWide As String
        <System.Xml.Serialization.XmlElement("PersonsHalf")> Public PersonsHalf As String
        <System.Xml.Serialization.XmlElement("YakuBalance")> Public YakuBalance As String
        <System.Xml.Serialization.XmlElement("Deadline")> Public Deadline As String
        <System.Xml.Serialization.XmlElement("Winner")> Public Winner As String
        <System.Xml.Serialization.XmlElement("GameDayWide")> Public GameDayWide As String
        <System.Xml.Serialization.XmlElement("GameDayHalf")> Public GameDayHalf As String
        <System.Xml.Serialization.XmlElement("RealDate")> Public RealDate As String
        <System.Xml.Serialization.XmlElement("Format")> Public Format As String
        <System.Xml.Serialization.XmlElement("YearWide")> Public YearWide As String
        <System.Xml.Serialization.XmlElement("MonthWide")> Public MonthWide As String
        <System.Xml.Serialization.XmlElement("DayWide")> Public DayWide As String
        <System.Xml.Serialization.XmlElement("YearHalf")> Public YearHalf As String
        <System.Xml.Serialization.XmlElement("MonthHalf")> Public MonthHalf As String
        <System.Xml.Serialization.XmlElement("DayHalf")> Public DayHalf As String
        <System.Xml.Serialization.XmlElement("GameWide")> Public GameWide As String
        <System.Xml.Serialization.XmlElement("GameHalf")> Public GameHalf As String
        <System.Xml.Serialization.XmlElement("YakuList")> Public YakuList As String
        <System.Xml.Serialization.XmlElement("Haiyaku")> Public Haiyaku As String
        <System.Xml.Serialization.XmlElement("Sikai")> Public Sikai As String
        <System.Xml.Serialization.XmlElement("GuardsDayWide")> Public GuardsDayWide As String
        <System.Xml.Serialization.XmlElement("GuardsDayHalf")> Public GuardsDayHalf As String
        <System.Xml.Serialization.XmlElement("GuardsTime")> Public GuardsTime As String
        <System.Xml.Serialization.XmlElement("StayWide")> Public StayWide As String
        <System.Xml.Serialization.XmlElement("StayHalf")> Public StayHalf As String
        <System.Xml.Serialization.XmlElement("EditBy")> Public EditBy As String
        <System.Xml.Serialization.XmlElement("Siten")> Public Siten As String
    End Class

    Public Class clsYakuSetting
        ''' <summary>
        ''' Read as False when the element is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("NumWideChar")> Public NumWideChar As Boolean
    End Class
End Class

''' <summary>
''' A list of captioned regular-expression patterns, each with its own Boolean default.
''' </summary>
<System.Xml.Serialization.XmlRoot("JLEditor-DelPattern")> _
Public Class clsDelPattern
    Inherits clsSettingClsBase

    ''' <summary>
    ''' XmlArrayItem ties each Del element to clsRegexList, which the two indexed properties below
    ''' depend on when they cast.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItem("Del", GetType(clsRegexList))> _
         Public DelList As New System.Collections.ArrayList

    ''' <summary>
    ''' Default property returning the caption of an entry; an index outside DelList throws, and an
    ''' element that is not a clsRegexList fails the DirectCast.
    ''' </summary>
    Default Public ReadOnly Property Caption(ByVal index As Integer) As String
        Get
            Return DirectCast(DelList(index), clsRegexList).Caption
        End Get
    End Property

    ''' <summary>
    ''' Returns the pattern text only, with nothing here compiling or checking it.
    ''' </summary>
    Public ReadOnly Property Regex(ByVal index As Integer) As String
        Get
            Return DirectCast(DelList(index), clsRegexList).Regex
        End Get
    End Property

    Public Class clsRegexList
        <System.Xml.Serialization.XmlElement("キャプション")> Public Caption As String
        <System.Xml.Serialization.XmlElement("正規表現")> Public Regex As String
        ''' <summary>
        ''' Read as False when the element is missing.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("初期値")> Public DefVal As Boolean
    End Class
End Class

''' <summary>
''' A list of rule names, each wrapped in clsRuleList.
''' </summary>
<System.Xml.Serialization.XmlRoot("JLEditor-Rule")> _
Public Class clsRule
    Inherits clsSettingClsBase

    <System.Xml.Serialization.XmlArrayItem("Rule", GetType(clsRuleList))> _
         Public RuleList As New System.Collections.ArrayList

    ''' <summary>
    ''' Default property returning the rule name at index, with the same cast and range behaviour as
    ''' the other list classes.
    ''' </summary>
    Default Public ReadOnly Property Rule(ByVal index As Integer) As String
        Get
            Return DirectCast(RuleList(index), clsRuleList).Rule
        End Get
    End Property

    Public Class clsRuleList
        <System.Xml.Serialization.XmlElement("ルール名")> Public Rule As String
    End Class
End Class
