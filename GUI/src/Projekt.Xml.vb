Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Partial Public Class Projekt

#Region "XML Read/Write"

    Private Shared ReadOnly m_KombinationSerializer As New XmlSerializer(GetType(Galnelio.Auslegung.Kombination.DataList), New XmlRootAttribute("Kombination"))

    Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the element the reader stands on and leaves the reader after it; unknown children are skipped.
    ''' </summary>
    Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        If reader.IsEmptyElement Then
            reader.Read()
            Return
        End If
        reader.ReadStartElement()
        While reader.NodeType <> XmlNodeType.EndElement
            If reader.NodeType = XmlNodeType.Element AndAlso reader.LocalName = "Kombination" Then
                Kombination = CType(m_KombinationSerializer.Deserialize(reader), Galnelio.Auslegung.Kombination.DataList)
            ElseIf reader.NodeType = XmlNodeType.Element Then
                reader.Skip()
            ElseIf Not reader.Read() Then
                Return
            End If
        End While
        reader.ReadEndElement()
    End Sub

    ''' <summary>
    ''' Writes the child elements only; the enclosing element is the caller's.
    ''' </summary>
    Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        If Kombination IsNot Nothing Then m_KombinationSerializer.Serialize(writer, Kombination, New XmlSerializerNamespaces({XmlQualifiedName.Empty}))
    End Sub

#End Region

End Class
