Option Strict On

Imports System.Xml

Namespace Data
    ''' <summary>
    ''' Bracket of the mounting system.
    ''' </summary>
    Public Class Buegel
        Inherits Item

        Public Property Variante As BuegelVariante

        Public Overloads Shared Function Equals(ByVal p_ObjA As Buegel, ByVal p_ObjB As Buegel) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            ' Reached only after Item.Equals found the pair equal, so a Nothing p_ObjA counts as
            ' equal without reading Variante.
            If p_ObjA Is Nothing Then Return True

            Return p_ObjA.Variante = p_ObjB.Variante
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            ' Every element other than Variante goes to the base class, which reports whether it
            ' consumed it.
            If p_reader.LocalName <> "Variante" Then Return MyBase.ReadXmlSelect(p_reader)

            Variante = CType(Helper.Enum.getEnumFromName(GetType(BuegelVariante), p_reader.ReadElementString), BuegelVariante)
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            MyBase.WriteXml(p_writer)
            ' The element name and enum-name form must match what ReadXmlSelect expects, or
            ' Variante is not read back.
            p_writer.WriteElementString("Variante", Helper.Enum.getEnumName(GetType(BuegelVariante), Variante))
        End Sub

    End Class
End Namespace
