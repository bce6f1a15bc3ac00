Option Strict On

Imports System.Xml

Namespace Data
    ''' <summary>
    ''' Object on the roof that modules must leave free (dormer, chimney, window, ...).
    ''' </summary>
    Public Class Dachobjekt
        Inherits Item

        Public Property Art As enumDisturbObjektType

        Public Overloads Shared Function Equals(ByVal p_ObjA As Dachobjekt, ByVal p_ObjB As Dachobjekt) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            If p_ObjA Is Nothing Then Return True

            Return p_ObjA.Art = p_ObjB.Art
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            If p_reader.LocalName <> "Art" Then Return MyBase.ReadXmlSelect(p_reader)

            Art = CType(Helper.Enum.getEnumFromName(GetType(enumDisturbObjektType), p_reader.ReadElementString), enumDisturbObjektType)
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            MyBase.WriteXml(p_writer)
            p_writer.WriteElementString("Art", Helper.Enum.getEnumName(GetType(enumDisturbObjektType), Art))
        End Sub

    End Class
End Namespace
