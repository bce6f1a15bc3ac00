Option Strict On

Imports System.Xml

Namespace Data
    ''' <summary>
    ''' Roof drawing element of one kind out of the enumeration T. Equals compares the kind too, and
    ''' the XML holds it by its member name in the element Art.
    ''' </summary>
    Public MustInherit Class ItemMitArt(Of T As Structure)
        Inherits Item

        Public Property Art As T

        Public Overloads Shared Function Equals(ByVal p_ObjA As ItemMitArt(Of T), ByVal p_ObjB As ItemMitArt(Of T)) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            If p_ObjA Is Nothing Then Return True

            Return p_ObjA.Art.Equals(p_ObjB.Art)
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            If p_reader.LocalName <> "Art" Then Return MyBase.ReadXmlSelect(p_reader)

            Art = CType(Helper.Enum.getEnumFromName(GetType(T), p_reader.ReadElementString), T)
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            MyBase.WriteXml(p_writer)
            p_writer.WriteElementString("Art", Helper.Enum.getEnumName(GetType(T), Art))
        End Sub

    End Class
End Namespace
