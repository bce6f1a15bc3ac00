Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Serialization

Namespace Galnelio.Helper

    ''' <summary>
    ''' Reads values from XML text and writes lists and point arrays. A text that is missing or does
    ''' not hold a value of the type gives the default that the caller passes.
    ''' </summary>
    Public Module XML

        <Extension()>
        Public Function XMLStringToDecimal(ByVal p_Text As String, ByVal p_Default As Decimal) As Decimal
            Dim Wert As Decimal
            If Decimal.TryParse(p_Text, NumberStyles.Float, CultureInfo.InvariantCulture, Wert) Then Return Wert
            Return p_Default
        End Function

        <Extension()>
        Public Function XMLStringToDouble(ByVal p_Text As String, ByVal p_Default As Double) As Double
            Dim Wert As Double
            If Double.TryParse(p_Text, NumberStyles.Float, CultureInfo.InvariantCulture, Wert) Then Return Wert
            Return p_Default
        End Function

        <Extension()>
        Public Function XMLStringToInt32(ByVal p_Text As String, ByVal p_Default As Integer) As Integer
            Dim Wert As Integer
            If Integer.TryParse(p_Text, NumberStyles.Integer, CultureInfo.InvariantCulture, Wert) Then Return Wert
            Return p_Default
        End Function

        ''' <summary>
        ''' Takes the XML forms true/false/1/0 and also True/False, which Boolean.ToString writes.
        ''' </summary>
        <Extension()>
        Public Function XMLStringToBoolean(ByVal p_Text As String, Optional ByVal p_Default As Boolean = False) As Boolean
            Select Case If(p_Text, String.Empty).Trim().ToLowerInvariant()
                Case "true", "1"
                    Return True
                Case "false", "0"
                    Return False
                Case Else
                    Return p_Default
            End Select
        End Function

        ''' <summary>
        ''' Reads the element ArrayOf{T} that the reader stands on, as WriteListToXML writes it.
        ''' </summary>
        Public Function ReadListFromXML(Of T)(ByVal p_Reader As XmlReader) As List(Of T)
            Return CType(New XmlSerializer(GetType(List(Of T))).Deserialize(p_Reader), List(Of T))
        End Function

        ''' <summary>
        ''' Writes the list as an element ArrayOf{T} with one element {T} for each entry.
        ''' </summary>
        Public Sub WriteListToXML(Of T)(ByVal p_Writer As XmlWriter, ByVal p_Liste As List(Of T))
            Dim Namespaces As New XmlSerializerNamespaces()
            Namespaces.Add(String.Empty, String.Empty)
            Call New XmlSerializer(GetType(List(Of T))).Serialize(p_Writer, p_Liste, Namespaces)
        End Sub

        ''' <summary>
        ''' Reads the element that the reader stands on, with one child PointF (X, Y) for each point.
        ''' </summary>
        Public Function XMLtoPointFArray(ByVal p_Reader As XmlReader) As List(Of PointF)
            Dim Element As XElement = CType(XNode.ReadFrom(p_Reader), XElement)
            Dim Punkte As New List(Of PointF)
            For Each Punkt As XElement In Element.Elements("PointF")
                Punkte.Add(New PointF(CSng(XmlConvert.ToDouble(Punkt.Element("X").Value)), CSng(XmlConvert.ToDouble(Punkt.Element("Y").Value))))
            Next
            Return Punkte
        End Function

        ''' <summary>
        ''' Writes one element PointF (X, Y) for each point into the element the caller has opened.
        ''' </summary>
        Public Sub AddPointFArrayToXML(ByVal p_Writer As XmlWriter, ByVal p_Punkte As PointF())
            For Each Punkt As PointF In p_Punkte
                p_Writer.WriteStartElement("PointF")
                p_Writer.WriteElementString("X", XmlConvert.ToString(Punkt.X))
                p_Writer.WriteElementString("Y", XmlConvert.ToString(Punkt.Y))
                p_Writer.WriteEndElement()
            Next
        End Sub

    End Module

End Namespace
