Option Strict On

Imports System.Xml
Imports Galnelio.Typ

Namespace Data
    ''' <summary>
    ''' PV module on a roof drawing, with its place in the string wiring.
    ''' </summary>
    Public Class PVModul
        Inherits Item

        Public Property Hochkant As Boolean
        Public Property IstStrangverschaltet As Boolean
        ''' <summary>Colour of the string as an ARGB integer.</summary>
        Public Property StrangFarbe As Integer
        Public Property StrangNummerFortlaufend As Integer
        Public Property Wechselrichter As String
        ''' <summary>Place of the string within its inverter, from 0.</summary>
        Public Property StrangWr As Integer
        Public Property WrNummer As Integer
        ''' <summary>Place of the module within its string, from 0.</summary>
        Public Property IndexImStrang As Integer
        Public Property StrangRichtung As Richtung

        ''' <summary>
        ''' Puts the module into a string.
        ''' </summary>
        Public Sub setStrangverschaltung(ByVal p_FarbeArgb As Integer, ByVal p_StrangNummerFortlaufend As Integer, ByVal p_Wechselrichter As String, ByVal p_StrangWr As Integer, ByVal p_WrNummer As Integer, ByVal p_IndexImStrang As Integer, ByVal p_Richtung As Richtung)
            ' Sets the flag together with every string-wiring field in one call; nothing in this
            ' class sets IstStrangverschaltet back to False.
            IstStrangverschaltet = True
            StrangFarbe = p_FarbeArgb
            StrangNummerFortlaufend = p_StrangNummerFortlaufend
            Wechselrichter = p_Wechselrichter
            StrangWr = p_StrangWr
            WrNummer = p_WrNummer
            IndexImStrang = p_IndexImStrang
            StrangRichtung = p_Richtung
        End Sub

        Public Overloads Shared Function Equals(ByVal p_ObjA As PVModul, ByVal p_ObjB As PVModul) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            ' Once the base Item fields match, a Nothing first argument counts as equal without
            ' looking at the second.
            If p_ObjA Is Nothing Then Return True

            ' Every property of this class takes part, so two modules with equal Item fields but a
            ' different inverter, string or position differ. Wechselrichter uses the VB =
            ' operator, under which Nothing and an empty string are equal.
            Return p_ObjA.Hochkant = p_ObjB.Hochkant AndAlso p_ObjA.IstStrangverschaltet = p_ObjB.IstStrangverschaltet AndAlso
                p_ObjA.StrangFarbe = p_ObjB.StrangFarbe AndAlso p_ObjA.StrangNummerFortlaufend = p_ObjB.StrangNummerFortlaufend AndAlso
                p_ObjA.Wechselrichter = p_ObjB.Wechselrichter AndAlso p_ObjA.StrangWr = p_ObjB.StrangWr AndAlso p_ObjA.WrNummer = p_ObjB.WrNummer AndAlso
                p_ObjA.IndexImStrang = p_ObjB.IndexImStrang AndAlso p_ObjA.StrangRichtung = p_ObjB.StrangRichtung
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            ' Each recognised name consumes its element and returns True; any other name goes to
            ' Item, whose result is returned unchanged.
            Select Case p_reader.LocalName
                Case "Hochkant"
                    ' XmlConvert.ToBoolean accepts true, false, 1 and 0 and throws on anything
                    ' else, so a malformed value stops the read.
                    Hochkant = XmlConvert.ToBoolean(p_reader.ReadElementString)
                Case "IstStrangverschaltet"
                    IstStrangverschaltet = XmlConvert.ToBoolean(p_reader.ReadElementString)
                Case "StrangFarbe"
                    StrangFarbe = XmlConvert.ToInt32(p_reader.ReadElementString)
                Case "StrangNummerFortlaufend"
                    StrangNummerFortlaufend = XmlConvert.ToInt32(p_reader.ReadElementString)
                Case "Wechselrichter"
                    ' Taken as text; an empty element gives an empty string, not Nothing.
                    Wechselrichter = p_reader.ReadElementString
                Case "StrangWr"
                    StrangWr = XmlConvert.ToInt32(p_reader.ReadElementString)
                Case "WrNummer"
                    WrNummer = XmlConvert.ToInt32(p_reader.ReadElementString)
                Case "IndexImStrang"
                    IndexImStrang = XmlConvert.ToInt32(p_reader.ReadElementString)
                Case "StrangRichtung"
                    ' Read by enum member name through Helper.Enum, the same form WriteXml writes.
                    StrangRichtung = CType(Helper.Enum.getEnumFromName(GetType(Richtung), p_reader.ReadElementString), Richtung)
                Case Else
                    Return MyBase.ReadXmlSelect(p_reader)
            End Select
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            ' Base fields come first, then this class's elements; ReadXmlSelect dispatches by
            ' name, so their order does not matter on reading.
            MyBase.WriteXml(p_writer)
            p_writer.WriteElementString("Hochkant", XmlConvert.ToString(Hochkant))
            p_writer.WriteElementString("IstStrangverschaltet", XmlConvert.ToString(IstStrangverschaltet))
            ' ARGB values with an alpha of 128 or more are negative as Integer, for example opaque
            ' colours; XmlConvert writes and reads them back unchanged.
            p_writer.WriteElementString("StrangFarbe", XmlConvert.ToString(StrangFarbe))
            p_writer.WriteElementString("StrangNummerFortlaufend", XmlConvert.ToString(StrangNummerFortlaufend))
            ' Omitted when Nothing, so on reading the property keeps the value it had before; an
            ' empty string is written and reads back as an empty string.
            If Wechselrichter IsNot Nothing Then p_writer.WriteElementString("Wechselrichter", Wechselrichter)
            p_writer.WriteElementString("StrangWr", XmlConvert.ToString(StrangWr))
            p_writer.WriteElementString("WrNummer", XmlConvert.ToString(WrNummer))
            p_writer.WriteElementString("IndexImStrang", XmlConvert.ToString(IndexImStrang))
            ' Written by member name, so renaming a Richtung member stops saved files from reading
            ' back.
            p_writer.WriteElementString("StrangRichtung", Helper.Enum.getEnumName(GetType(Richtung), StrangRichtung))
        End Sub

    End Class
End Namespace
