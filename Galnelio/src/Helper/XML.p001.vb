Imports System.Xml

Namespace Galnelio.Helper

    ''' <summary>
    ''' Reading and writing of values as XML text, in the invariant form of XmlConvert.
    ''' </summary>
    Public Module XML

        ''' <summary>
        ''' Reads a decimal number in invariant form, or gives p_Default for other text.
        ''' </summary>
        Public Function XMLStringToDecimal(ByVal p_Text As String, ByVal p_Default As Decimal) As Decimal
            Dim wert As Decimal
            If Decimal.TryParse(p_Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, wert) Then Return wert
            Return p_Default
        End Function

        ''' <summary>
        ''' Reads a Boolean written as "True"/"False" (Boolean.ToString) or "true"/"false"/"1"/"0"
        ''' (XmlConvert).
        ''' </summary>
        Public Function XMLStringToBoolean(ByVal p_Text As String) As Boolean
            Dim wert As Boolean
            If Boolean.TryParse(p_Text, wert) Then Return wert
            Return XmlConvert.ToBoolean(p_Text)
        End Function

        ''' <summary>
        ''' Writes the points as PointF elements with X and Y into the element that the writer is in.
        ''' </summary>
        Public Sub AddPointFArrayToXML(ByVal p_writer As XmlWriter, ByVal p_Punkte As PointF())
            For Each punkt As PointF In p_Punkte
                p_writer.WriteStartElement("PointF")
                p_writer.WriteElementString("X", XmlConvert.ToString(punkt.X))
                p_writer.WriteElementString("Y", XmlConvert.ToString(punkt.Y))
                p_writer.WriteEndElement()
            Next
        End Sub

        ''' <summary>
        ''' Reads the element the reader stands on, as AddPointFArrayToXML wrote its content, and
        ''' leaves the reader behind its end.
        ''' </summary>
        Public Function XMLtoPointFArray(ByVal p_reader As XmlReader) As List(Of PointF)
            Dim punkte As New List(Of PointF)
            If p_reader.IsEmptyElement Then
                p_reader.Read()
                Return punkte
            End If
            Dim eltName As String = p_reader.LocalName
            p_reader.ReadStartElement(eltName)
            While Not (p_reader.LocalName = eltName AndAlso p_reader.NodeType = XmlNodeType.EndElement)
                If p_reader.NodeType = XmlNodeType.Element AndAlso p_reader.LocalName = "PointF" Then
                    Dim punktElement As XElement = CType(XNode.ReadFrom(p_reader), XElement)
                    punkte.Add(New PointF(XmlConvert.ToSingle(punktElement.Element("X").Value), XmlConvert.ToSingle(punktElement.Element("Y").Value)))
                ElseIf p_reader.NodeType = XmlNodeType.Element Then
                    p_reader.Skip()
                ElseIf Not p_reader.Read() Then
                    Return punkte
                End If
            End While
            p_reader.ReadEndElement()
            Return punkte
        End Function

    End Module

End Namespace
