''' <summary>
''' One value of an XML settings file: the text of the element named Key under NodePath
''' ("Settings/UserAccounts" and so on).
''' </summary>
Module XML

    ''' <summary>
    ''' Gives DefaultValue where the file, the node or the value is missing.
    ''' </summary>
    Public Function Read_XML_Value(FileName As String, NodePath As String, Key As String, DefaultValue As String) As String
        Try
            Dim doc As New System.Xml.XmlDocument
            Using stream As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                doc.Load(stream)
            End Using
            Dim node As System.Xml.XmlNode = doc.SelectSingleNode(NodePath & "/" & Key)
            If node IsNot Nothing Then Return node.InnerText
        Catch
        End Try
        Return DefaultValue
    End Function

    ''' <summary>
    ''' Creates what is missing, the file included.
    ''' </summary>
    Public Sub Write_XML_Value(FileName As String, NodePath As String, Key As String, Value As String)
        Dim doc As New System.Xml.XmlDocument
        If System.IO.File.Exists(FileName) Then
            Using stream As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                doc.Load(stream)
            End Using
        End If
        Dim parent As System.Xml.XmlNode = doc
        For Each name As String In (NodePath & "/" & Key).Split("/"c)
            Dim child As System.Xml.XmlNode = parent.SelectSingleNode(name)
            If child Is Nothing Then child = parent.AppendChild(doc.CreateElement(name))
            parent = child
        Next
        parent.InnerText = Value
        Using stream As New System.IO.FileStream(FileName, System.IO.FileMode.Create)
            doc.Save(stream)
        End Using
    End Sub

End Module
