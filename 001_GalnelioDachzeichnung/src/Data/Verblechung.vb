Option Strict On

Imports System.Xml

Namespace Data
    ''' <summary>
    ''' Flashing sheet around the modules.
    ''' </summary>
    Public Class Verblechung
        Inherits Item

        Public Property Art As ArtDerVerblechung

        Public Overloads Shared Function Equals(ByVal p_ObjA As Verblechung, ByVal p_ObjB As Verblechung) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            If p_ObjA Is Nothing Then Return True

            Return p_ObjA.Art = p_ObjB.Art
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            If p_reader.LocalName <> "Art" Then Return MyBase.ReadXmlSelect(p_reader)

            Art = CType(Helper.Enum.getEnumFromName(GetType(ArtDerVerblechung), p_reader.ReadElementString), ArtDerVerblechung)
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            MyBase.WriteXml(p_writer)
            p_writer.WriteElementString("Art", Helper.Enum.getEnumName(GetType(ArtDerVerblechung), Art))
        End Sub

    End Class
End Namespace
