''' <summary>
''' Base of the settings classes in AppConfig.vb. Each one is read from and written to its XML file
''' by an XmlSerializer of its own concrete type, so their XmlRoot and XmlElement names are the file
''' format.
''' </summary>
Public Class clsSettingClsBase

    ''' <summary>
    ''' Reads a T from FileName. A missing file gives a new T.
    ''' </summary>
    Public Shared Function Load(Of T As {clsSettingClsBase, New})(ByVal FileName As String) As T
        If Not System.IO.File.Exists(FileName) Then Return New T
        Using fs As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Return CType(New System.Xml.Serialization.XmlSerializer(GetType(T)).Deserialize(fs), T)
        End Using
    End Function

    Public Sub Save(ByVal FileName As String)
        Using fs As New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Call New System.Xml.Serialization.XmlSerializer(Me.GetType()).Serialize(fs, Me)
        End Using
    End Sub
End Class
