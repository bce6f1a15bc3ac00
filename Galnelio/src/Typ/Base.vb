Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace Galnelio.Typ

    ''' <summary>
    ''' Base of the typed values (an enumeration whose values are objects). A value is known by its
    ''' TextKey alone: two values with the same TextKey are equal.
    ''' </summary>
    Public Class Base
        Implements IXmlSerializable, ICloneable

        Private m_TextKey As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal p_TextKey As String)
            m_TextKey = p_TextKey
        End Sub

        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(value As String)
                m_TextKey = value
            End Set
        End Property

#Region "XML Read/Write"

        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the element the reader stands on, an empty one too, and leaves the reader after it.
        ''' Child elements other than TextKey are skipped.
        ''' </summary>
        Public Overridable Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
            If reader.IsEmptyElement Then
                reader.ReadElementString()
                Return
            End If

            Dim name As String = reader.LocalName
            reader.ReadStartElement(name)
            While Not (reader.LocalName = name And reader.NodeType = XmlNodeType.EndElement)
                If reader.NodeType = XmlNodeType.Element AndAlso reader.LocalName = "TextKey" Then
                    m_TextKey = reader.ReadElementString()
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
        Public Overridable Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
            writer.WriteElementString("TextKey", m_TextKey)
        End Sub

#End Region

        Public Function Copy() As Base
            Return New Base(m_TextKey)
        End Function

        Public Overridable Function Clone() As Object Implements ICloneable.Clone
            Return Copy()
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As Base = TryCast(obj, Base)
            If other Is Nothing Then Return False
            Return m_TextKey = other.m_TextKey
        End Function

        Public Overrides Function GetHashCode() As Integer
            If m_TextKey Is Nothing Then Return 0
            Return m_TextKey.GetHashCode()
        End Function

        Public Overrides Function ToString() As String
            Return m_TextKey
        End Function

        Public Shared Operator =(ByVal p_ObjA As Base, ByVal p_ObjB As Base) As Boolean
            If p_ObjA Is Nothing Then Return p_ObjB Is Nothing
            Return p_ObjA.Equals(p_ObjB)
        End Operator

        Public Shared Operator <>(ByVal p_ObjA As Base, ByVal p_ObjB As Base) As Boolean
            Return Not p_ObjA = p_ObjB
        End Operator

    End Class

End Namespace
