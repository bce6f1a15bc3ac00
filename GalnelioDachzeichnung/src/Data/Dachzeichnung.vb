#Region " Imports "

Imports System.Xml
Imports System.Xml.Serialization

#End Region

Namespace Data

    Partial Public Class Dachzeichnung
        Implements IXmlSerializable

#Region " Subs and Functions "

        ''' <summary>
        ''' Erzeuge ein Dachabbild
        ''' </summary>
        ''' <param name="p_Dachart">Angabe der Dachart</param>
        ''' <param name="p_DachAbmessungen_a_mm">Seite A im Dach [mm]</param>
        ''' <param name="p_DachAbmessungen_b_mm">Seite B im Dach [mm]</param>
        ''' <param name="p_DachAbmessungen_c_mm">Seite C im Dach [mm] (Vorgabe 0)</param>
        ''' <param name="p_DachAbmessungen_d_mm">Seite D im Dach [mm] (Vorgabe 0)</param>
        ''' <param name="p_DachAbmessungen_e_mm">Seite E im Dach [mm] (Vorgabe 0)</param>
        Public Sub erzeugeDachEckpunkte( _
                ByVal p_Dachart As Galnelio.Typ.Dachart, _
                ByVal p_DachAbmessungen_a_mm As Decimal, _
                ByVal p_DachAbmessungen_b_mm As Decimal, _
                Optional ByVal p_DachAbmessungen_c_mm As Decimal = 0, _
                Optional ByVal p_DachAbmessungen_d_mm As Decimal = 0, _
                Optional ByVal p_DachAbmessungen_e_mm As Decimal = 0)

            ' Delegates to the overload that takes an extra Boolean, always passing False as the
            ' default option. All five sides go through unchanged, so omitted sides C, D and E
            ' arrive there as 0 mm.
            erzeugeDachEckpunkte(p_Dachart, False, p_DachAbmessungen_a_mm, p_DachAbmessungen_b_mm, p_DachAbmessungen_c_mm, p_DachAbmessungen_d_mm, p_DachAbmessungen_e_mm)

        End Sub

        ''' <summary>
        ''' Erzeuge ein Dachabbild: the corners of the roof outline, in metres from the lower left,
        ''' as ListeRoofPoints. The outline starts at the lower left corner and ends on it again.
        ''' </summary>
        ''' <param name="p_Gespiegelt">Mirror the outline left to right</param>
        Public Sub erzeugeDachEckpunkte( _
                ByVal p_Dachart As Galnelio.Typ.Dachart, _
                ByVal p_Gespiegelt As Boolean, _
                ByVal p_DachAbmessungen_a_mm As Decimal, _
                ByVal p_DachAbmessungen_b_mm As Decimal, _
                ByVal p_DachAbmessungen_c_mm As Decimal, _
                ByVal p_DachAbmessungen_d_mm As Decimal, _
                ByVal p_DachAbmessungen_e_mm As Decimal)

            ' Each side arrives in millimetres and is divided as a Decimal before the conversion
            ' to Single, so the outline is in metres: 5250 mm becomes 5.25.
            Dim a As Single = CSng(p_DachAbmessungen_a_mm / 1000)
            Dim b As Single = CSng(p_DachAbmessungen_b_mm / 1000)
            Dim c As Single = CSng(p_DachAbmessungen_c_mm / 1000)
            Dim d As Single = CSng(p_DachAbmessungen_d_mm / 1000)
            Dim e As Single = CSng(p_DachAbmessungen_e_mm / 1000)
            ' The corners are collected without the closing point; that point is added only after
            ' the outline has been shifted and, if asked, mirrored.
            Dim ecken As New List(Of PointF)

            ' A Dachart that matches none of the cases leaves ecken empty, so ListeRoofPoints ends
            ' up as an empty list.
            Select Case p_Dachart
                Case Galnelio.Typ.Dachart.Rechteck
                    ' Width a along the base and height b, with the corners counter-clockwise from
                    ' the origin; c, d and e are not used.
                    ecken.AddRange({New PointF(0, 0), New PointF(a, 0), New PointF(a, b), New PointF(0, b)})
                Case Galnelio.Typ.Dachart.Dreieck
                    ' Apex from the three sides: b from the left corner, c from the right corner.
                    Dim x As Single = (a * a + b * b - c * c) / (2 * a)
                    ' If the three sides cannot form a triangle, b*b - x*x is negative and the
                    ' apex height is NaN. For example, a=6, b=5, c=5 gives x=(36+25-25)/12=3 and
                    ' height sqrt(25-9)=4.
                    ecken.AddRange({New PointF(0, 0), New PointF(a, 0), New PointF(x, CSng(Math.Sqrt(b * b - x * x)))})
                Case Galnelio.Typ.Dachart.Trapez
                    ' Base a, top edge b centred over the base, height c. For a=6, b=4, c=3 the
                    ' top runs from x=1 to x=5; for a=4, b=6 it runs from -1 to 5.
                    ecken.AddRange({New PointF(0, 0), New PointF(a, 0), New PointF((a + b) / 2, c), New PointF((a - b) / 2, c)})
                Case Galnelio.Typ.Dachart.Parallelogramm
                    ' The top edge is shifted sideways by c at height b, so a negative c puts the
                    ' top-left corner left of the origin.
                    ecken.AddRange({New PointF(0, 0), New PointF(a, 0), New PointF(a + c, b), New PointF(c, b)})
                Case Galnelio.Typ.Dachart.Fuenfeck
                    ' The right side rises to b, the apex sits at (c, d), and the left side rises
                    ' to e.
                    ecken.AddRange({New PointF(0, 0), New PointF(a, 0), New PointF(a, b), New PointF(c, d), New PointF(0, e)})
            End Select

            ' A top edge wider than the base moves the outline right, so that no corner lies left
            ' of the origin.
            Dim minX As Single = 0
            ' Because minX starts at 0, only negative x values cause a shift; an outline that is
            ' already non-negative stays where it is.
            For Each ecke As PointF In ecken
                minX = Math.Min(minX, ecke.X)
            Next
            ' maxX is taken after the shift, so it is the outline's width. For the trapezoid a=4,
            ' b=6, c=3, minX=-1 shifts the corners to (1,0), (5,0), (6,3), (0,3), which gives
            ' maxX=6.
            Dim maxX As Single = 0
            For i As Integer = 0 To ecken.Count - 1
                ecken(i) = New PointF(ecken(i).X - minX, ecken(i).Y)
                maxX = Math.Max(maxX, ecken(i).X)
            Next
            If p_Gespiegelt Then
                ' Mirrored and reversed, so the outline keeps its sense and still starts at the
                ' lower left corner.
                For i As Integer = 0 To ecken.Count - 1
                    ' x becomes maxX - x, so the mirrored outline stays within 0 to maxX.
                    ecken(i) = New PointF(maxX - ecken(i).X, ecken(i).Y)
                Next
                ' Mirroring flips the direction of travel, and reversing the list restores it.
                ecken.Reverse()
                ' This picks the lowest corner, taking the smallest x when several corners share
                ' that y. For a 4×3 rectangle, mirroring and reversing give (4,3), (0,3), (0,0),
                ' (4,0), and index 2 is chosen.
                Dim start As Integer = 0
                For i As Integer = 1 To ecken.Count - 1
                    If ecken(i).Y < ecken(start).Y OrElse (ecken(i).Y = ecken(start).Y AndAlso ecken(i).X < ecken(start).X) Then start = i
                Next
                ' Rotating the list so it begins at that corner turns the rectangle example back
                ' into (0,0), (4,0), (4,3), (0,3), the same order as the unmirrored outline.
                ecken = ecken.Skip(start).Concat(ecken.Take(start)).ToList()
            End If
            ' Repeating the first corner closes the outline, so a rectangle yields five points; an
            ' empty list is left open and empty.
            If ecken.Count > 0 Then ecken.Add(ecken(0))

            ' The previous points are replaced, not added to. Each point gets its position i,
            ' counting from 0, together with its coordinates.
            ListeRoofPoints = New List(Of RoofPoint)
            For i As Integer = 0 To ecken.Count - 1
                ListeRoofPoints.Add(New RoofPoint(i, ecken(i).X, ecken(i).Y))
            Next
        End Sub

        ''' <summary>
        ''' Vergleicht zwei Dachzeichnungen: ID, BreiteDachkonstruktion_cm and every element list,
        ''' the lists in any order.
        ''' </summary>
        Public Overloads Shared Function Equals(ByVal p_ObjA As Dachzeichnung, ByVal p_ObjB As Dachzeichnung) As Boolean
            ' If both are Nothing the result is True; if only one is, it is False.
            If p_ObjA Is Nothing OrElse p_ObjB Is Nothing Then Return p_ObjA Is p_ObjB

            ' The scalar fields come first, and AndAlso stops at the first difference, so the list
            ' comparisons run only when ID and width already match.
            Return p_ObjA.ID = p_ObjB.ID AndAlso p_ObjA.BreiteDachkonstruktion_cm = p_ObjB.BreiteDachkonstruktion_cm AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListePVModule, p_ObjB.ListePVModule) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeSchienen, p_ObjB.ListeSchienen) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeRafterPoints, p_ObjB.ListeRafterPoints) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeRoofPoints, p_ObjB.ListeRoofPoints) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeDachobjekte, p_ObjB.ListeDachobjekte) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeShadows, p_ObjB.ListeShadows) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeModulfields, p_ObjB.ListeModulfields) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeDachkonstruktionen, p_ObjB.ListeDachkonstruktionen) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeBuegel, p_ObjB.ListeBuegel) AndAlso
                Zeichnung.Helper.Compare.Equals(p_ObjA.ListeVerblechungen, p_ObjB.ListeVerblechungen)
        End Function

#End Region

#Region " XML Serialisierung "

        ''' <summary>
        ''' Returning Nothing is the usual answer for IXmlSerializable, which leaves the format to
        ''' ReadXml and WriteXml.
        ''' </summary>
        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        Public Overridable Sub ReadXml(ByVal p_reader As XmlReader) Implements IXmlSerializable.ReadXml
            ' An empty element is consumed and every field keeps its current value.
            If p_reader.IsEmptyElement Then
                p_reader.ReadElementString()
                Return
            End If

            ' The wrapper's name is kept so the loop can recognise its closing tag.
            Dim eltName As String = p_reader.LocalName
            p_reader.ReadStartElement(eltName)
            While Not (p_reader.LocalName = eltName And p_reader.NodeType = XmlNodeType.EndElement)
                ' Whitespace, text and comments between children are stepped over; if the input
                ' ends early, the method returns without reading an end tag.
                If p_reader.NodeType <> XmlNodeType.Element Then
                    If Not p_reader.Read() Then Return
                    Continue While
                End If
                ' Children may come in any order, so the order used by WriteXml is not required
                ' here.
                Select Case p_reader.LocalName
                    Case "ID"
                        ' XmlConvert rejects text that is not a valid integer instead of
                        ' defaulting to 0.
                        ID = XmlConvert.ToInt32(p_reader.ReadElementString)
                    Case "BreiteDachkonstruktion_cm"
                        ' XmlConvert uses the invariant format, matching how WriteXml writes the
                        ' value, so a decimal point round-trips whatever the culture.
                        BreiteDachkonstruktion_cm = XmlConvert.ToDecimal(p_reader.ReadElementString)
                    Case "ArrayOfPVModul"
                        ' Each helper receives the reader on its list element and has to leave the
                        ' reader past that element, or the loop would meet it again.
                        ListePVModule = Helper.XML.ReadListFromXML(Of PVModul)(p_reader)
                    Case "ArrayOfRail"
                        ListeSchienen = Helper.XML.ReadListFromXML(Of Rail)(p_reader)
                    Case "ArrayOfRafterPoint"
                        ListeRafterPoints = Helper.XML.ReadListFromXML(Of RafterPoint)(p_reader)
                    Case "ArrayOfRoofPoint"
                        ListeRoofPoints = Helper.XML.ReadListFromXML(Of RoofPoint)(p_reader)
                    Case "ArrayOfDachobjekt"
                        ListeDachobjekte = Helper.XML.ReadListFromXML(Of Dachobjekt)(p_reader)
                    Case "ArrayOfShadow"
                        ListeShadows = Helper.XML.ReadListFromXML(Of Shadow)(p_reader)
                    Case "ArrayOfModulfield"
                        ListeModulfields = Helper.XML.ReadListFromXML(Of Modulfield)(p_reader)
                    Case "ArrayOfDachkonstruktion"
                        ListeDachkonstruktionen = Helper.XML.ReadListFromXML(Of Dachkonstruktion)(p_reader)
                    Case "ArrayOfBuegel"
                        ListeBuegel = Helper.XML.ReadListFromXML(Of Buegel)(p_reader)
                    Case "ArrayOfVerblechung"
                        ListeVerblechungen = Helper.XML.ReadListFromXML(Of Verblechung)(p_reader)
                    Case Else
                        ' Unknown children are skipped together with their subtrees; a list whose
                        ' element is absent keeps its previous value.
                        p_reader.Skip()
                End Select
            End While
            ' This consumes the wrapper's closing tag so the caller's reader moves on past this
            ' object.
            p_reader.ReadEndElement()
        End Sub

        Public Overridable Sub WriteXml(ByVal p_writer As XmlWriter) Implements IXmlSerializable.WriteXml
            ' Only the child elements are written; the surrounding element comes from the caller,
            ' which is also the element ReadXml opens and closes.
            p_writer.WriteElementString("ID", XmlConvert.ToString(ID))
            p_writer.WriteElementString("BreiteDachkonstruktion_cm", XmlConvert.ToString(BreiteDachkonstruktion_cm))
            ' The lists are written in a fixed order, and ReadXml matches each one by its element
            ' name rather than by position.
            Helper.XML.WriteListToXML(p_writer, ListePVModule)
            Helper.XML.WriteListToXML(p_writer, ListeSchienen)
            Helper.XML.WriteListToXML(p_writer, ListeRafterPoints)
            Helper.XML.WriteListToXML(p_writer, ListeRoofPoints)
            Helper.XML.WriteListToXML(p_writer, ListeDachobjekte)
            Helper.XML.WriteListToXML(p_writer, ListeShadows)
            Helper.XML.WriteListToXML(p_writer, ListeModulfields)
            Helper.XML.WriteListToXML(p_writer, ListeDachkonstruktionen)
            Helper.XML.WriteListToXML(p_writer, ListeBuegel)
            Helper.XML.WriteListToXML(p_writer, ListeVerblechungen)
        End Sub

#End Region

    End Class

End Namespace
