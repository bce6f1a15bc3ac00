Imports System.Xml
Imports System.Xml.Schema

Namespace Galnelio.Standort

    Partial Public Class Standort

#Region "XML Read/Write"

        Public Function GetSchema() As XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the element the reader stands on and leaves the reader after it; unknown children are skipped.
        ''' </summary>
        Public Sub ReadXml(ByVal reader As XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            If reader.IsEmptyElement Then
                reader.Read()
                Return
            End If
            reader.ReadStartElement()
            While reader.NodeType <> XmlNodeType.EndElement
                If reader.NodeType = XmlNodeType.Element AndAlso reader.LocalName = "Regelschneelast_Zone" Then
                    m_Regelschneelast_Zone = reader.ReadElementString()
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
        Public Sub WriteXml(ByVal writer As XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            If m_Regelschneelast_Zone IsNot Nothing Then writer.WriteElementString("Regelschneelast_Zone", m_Regelschneelast_Zone)
        End Sub

#End Region

    End Class
End Namespace
