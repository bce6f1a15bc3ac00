' Describes a rail on the roof as an Item polygon, extended by a selection flag, the IDs of the
' Modulfelder it belongs to, and its type. Position and size in centimetres are derived from
' Item's geometry helpers. GetGraphicsPath_mm turns the points into a millimetre path, and
' istHorizontal and IstVertikal use its bounding box. move shifts all corners. XML reading and
' writing chain to Item in the same way as in the other derived classes, and the rail adds its own
' list of Modulfeld IDs and its type.
Option Strict On

Imports System.Xml.Serialization
Imports System.Xml
Imports Dachzeichnungselemente = Galnelio.Dachzeichnung.Data

Namespace Data
    Public Class Rail
        Inherits Item

        Private m_Selected As Boolean = False
        ''' <summary>
        ''' Nothing until it is set or read. Copy shares this list reference with the copy.
        ''' </summary>
        Private m_ModulfeldIDList As List(Of Integer)
        ''' <summary>
        ''' Holds the enum default until it is set or read.
        ''' </summary>
        Private m_ArtDerSchiene As enumArtDerSchiene

#Region "Properties"

        Public ReadOnly Property PositionInCM As PointF
            Get
                ' Point units are metres, so the lower-left bounding corner is multiplied by 100
                ' to give centimetres. For example, (0.12,0.5) becomes (12,50).
                Return New PointF(getLinkeUntereEckeBezogenAufUntenLinks_m().X * 100.0F, getLinkeUntereEckeBezogenAufUntenLinks_m().Y * 100.0F)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return m_Selected
            End Get
            Set(value As Boolean)
                m_Selected = value
            End Set
        End Property

        Public ReadOnly Property RailSize As SizeF
            Get
                ' Millimetres are divided by 10 to give centimetres. For example, 1200×40 mm
                ' becomes 120×4 cm. Each access builds the path twice.
                Return New SizeF(getAbmessungen_mm().Width / 10.0F, getAbmessungen_mm().Height / 10.0F)
            End Get
        End Property

        Public Property ModulfeldIDList() As List(Of Integer)
            Get
                Return m_ModulfeldIDList
            End Get
            Set(value As List(Of Integer))
                m_ModulfeldIDList = value
            End Set
        End Property

        Public Property ArtDerSchiene() As enumArtDerSchiene
            Get
                Return m_ArtDerSchiene
            End Get
            Set(value As enumArtDerSchiene)
                m_ArtDerSchiene = value
            End Set
        End Property

#End Region

#Region "Construktoren und Destruktoren"

        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region "Methoden"

        ''' <summary>
        ''' Vergleicht die zwei Rails
        ''' </summary>
        Public Overloads Function equals(p_Obj As Object) As Boolean
            If p_Obj Is Nothing Then
                Return False
            End If

            ' Only Rail instances can be equal; any other type gives False.
            If TypeOf p_Obj Is Dachzeichnungselemente.Rail Then
                Return equals(Me, CType(p_Obj, Dachzeichnungselemente.Rail))
            End If

            Return False
        End Function

        ''' <summary>
        ''' Only compares the coordinate values
        ''' </summary>
        Public Shared Function EqualsCoordsOnly(rail1 As Dachzeichnungselemente.Rail, rail2 As Rail) As Boolean
            ' Two Nothing values are equal and exactly one Nothing is unequal. After that, point
            ' counts must match and each pair of points must match at the same index, using exact
            ' PointF equality of X and Y. IDs, names and flags are ignored. The same points in a
            ' different order are not equal.
            If rail1 Is Nothing AndAlso rail2 Is Nothing Then Return True

            If rail1 Is Nothing AndAlso rail2 IsNot Nothing Then Return False
            If rail1 IsNot Nothing AndAlso rail2 Is Nothing Then Return False

            If rail1.ListeEckpunkteVonLinksUnten_m.Count <> rail2.ListeEckpunkteVonLinksUnten_m.Count Then Return False

            Dim isEqual As Boolean = True
            For i = 0 To rail1.ListeEckpunkteVonLinksUnten_m.Count - 1
                If Not Object.Equals(rail1.ListeEckpunkteVonLinksUnten_m.Item(i), rail2.ListeEckpunkteVonLinksUnten_m.Item(i)) Then
                    isEqual = False
                End If
            Next

            Return isEqual
        End Function

        ''' <summary>
        ''' Vergleicht die zwei Rails
        ''' </summary>
        Public Overloads Shared Function equals(objA As Dachzeichnungselemente.Rail, objB As Dachzeichnungselemente.Rail) As Boolean
            ' Only Item's fields are compared, so the Modulfeld IDs, type and Selected are
            ' ignored.
            If Not Dachzeichnungselemente.Item.Equals(CType(objA, Dachzeichnungselemente.Item), CType(objB, Dachzeichnungselemente.Item)) Then Return False

            Return True
        End Function

        Public Shadows Function Copy() As Rail
            ' CopyTo provides the ID, the name and a new point list. The display flag is not
            ' copied, so the copy keeps True.
            Dim newObj As New Dachzeichnungselemente.Rail
            CopyTo(CObj(newObj))
            ' The copy shares the same list instance as the original.
            newObj.m_ModulfeldIDList = Me.m_ModulfeldIDList
            newObj.m_Selected = Me.m_Selected
            newObj.m_ArtDerSchiene = Me.m_ArtDerSchiene
            Return newObj
        End Function

        Public Function GetGraphicsPath_mm() As System.Drawing.Drawing2D.GraphicsPath
            ' The caller owns the returned path and must dispose it, as istHorizontal does with
            ' Using.
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Winding)

            Dim pointsInMM As New List(Of PointF)

            ' A missing or empty point list gives an empty path.
            If (ListeEckpunkteVonLinksUnten_m Is Nothing OrElse ListeEckpunkteVonLinksUnten_m.Count = 0) Then Return gp

            For Each Point As PointF In ListeEckpunkteVonLinksUnten_m
                ' Converts metres to millimetres, so 0.04 becomes 40.
                pointsInMM.Add(New PointF(Point.X * 1000.0F, Point.Y * 1000.0F))
            Next

            ' If AddPolygon throws, the exception does not propagate and the path is returned as
            ' it is.
            Try
                gp.AddPolygon(pointsInMM.ToArray)
            Catch ex As Exception
                Console.WriteLine()
            End Try

            Return gp
        End Function

        Public Function istHorizontal() As Boolean
            ' Compares the width and height of the bounding box. For example, 2000×40 mm is
            ' horizontal. Equal sides, or an empty path with 0×0 bounds, give False here and in
            ' IstVertikal.
            Using gp As System.Drawing.Drawing2D.GraphicsPath = GetGraphicsPath_mm()
                Dim bounds As RectangleF = gp.GetBounds()
                If bounds.Width > bounds.Height Then Return True
            End Using

            Return False
        End Function

        Public Function IstVertikal() As Boolean
            Using gp As System.Drawing.Drawing2D.GraphicsPath = GetGraphicsPath_mm()
                Dim bounds As RectangleF = gp.GetBounds()
                ' True only when the height is strictly greater than the width.
                If bounds.Height > bounds.Width Then Return True
            End Using

            Return False
        End Function

        ''' <summary>
        ''' Moves the rail
        ''' </summary>
        Public Sub move(ByVal p_x_offset_m As Decimal, ByVal p_y_offset_m As Decimal)
            ' A new list replaces the reference, so holders of the old list keep the unshifted
            ' points.
            If (ListeEckpunkteVonLinksUnten_m Is Nothing OrElse ListeEckpunkteVonLinksUnten_m.Count = 0) Then Return

            Dim newListeEckpunkteVonLinksUnten_m As New List(Of PointF)
            For Each Point As PointF In ListeEckpunkteVonLinksUnten_m
                newListeEckpunkteVonLinksUnten_m.Add(New PointF(Point.X + Convert.ToSingle(p_x_offset_m), Point.Y + Convert.ToSingle(p_y_offset_m)))
            Next
            ListeEckpunkteVonLinksUnten_m = newListeEckpunkteVonLinksUnten_m
        End Sub

#End Region

#Region "XML Serialisierung"

        Public Overrides Function GetSchema() As System.Xml.Schema.XmlSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Uses the same element loop as Item.ReadXml, so each child element reaches this class's
        ''' ReadXmlSelect first. The Catch rethrows the exception unchanged.
        ''' </summary>
        Public Overrides Sub ReadXml(ByVal p_reader As System.Xml.XmlReader)
            Try
                If p_reader.IsEmptyElement Then
                    ' to preserve compatibility with reading existing files
                    ' make sure the reader is positioned on the start element.
                    p_reader.ReadElementString()
                    Return
                End If

                ' read past the start element
                Dim strEltName As String = p_reader.LocalName
                p_reader.ReadStartElement(strEltName)

                ' read the properties
                While Not (p_reader.LocalName = strEltName And p_reader.NodeType = XmlNodeType.EndElement)
                    If p_reader.NodeType = XmlNodeType.Element Then
                        If Not ReadXmlSelect(p_reader) Then
                            ' the next element is not handled by this class and its derived ones
                            ' read past the element and all its child elements
                            ' this assumes the property element matches the property
                            p_reader.ReadElementString()
                        End If
                    Else
                        If Not p_reader.Read() Then Return
                    End If
                End While

                ' read past the end element
                p_reader.ReadEndElement()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Overrides Function ReadXmlSelect(ByVal p_reader As System.Xml.XmlReader) As Boolean
            Select Case p_reader.LocalName
                Case "Selected"
                    m_Selected = Helper.XML.XMLStringToBoolean(p_reader.ReadElementString)
                Case "Width"
                    ' Width and Height are read and discarded, because RailSize derives the size
                    ' from the points.
                    p_reader.ReadElementString()
                Case "Height"
                    p_reader.ReadElementString()
                Case "ModulfeldListe"
                    ' The list is replaced even for an empty element, so an empty ModulfeldListe
                    ' reads back as an empty list, not Nothing.
                    ModulfeldIDList = New List(Of Integer)
                    If p_reader.IsEmptyElement Then
                        p_reader.Read()
                        Return True
                    End If
                    p_reader.ReadStartElement("ModulfeldListe")

                    ' Stops at any end element or at an element named ModulfeldListe. ModulfeldID
                    ' children are added in document order, and other children are skipped.
                    While Not (p_reader.LocalName = "ModulfeldListe" Or p_reader.NodeType = XmlNodeType.EndElement)
                        If p_reader.NodeType = XmlNodeType.Element Then
                            Select Case p_reader.LocalName
                                Case "ModulfeldID"
                                    ModulfeldIDList.Add(XmlConvert.ToInt32(p_reader.ReadElementString))
                                Case Else
                                    ' lese und ignoriere Item-Inhalt wenn Element nicht erkannt wurde
                                    p_reader.ReadElementString()
                            End Select
                        Else
                            ' ist kein XML-Element, also ignorieren
                            If Not p_reader.Read() Then Return MyBase.ReadXmlSelect(p_reader)
                        End If
                    End While

                    ' read past the end element
                    If p_reader.LocalName = "ModulfeldListe" Then p_reader.ReadEndElement()

                Case "ArtDerSchiene"
                    ' The type is read by name, matching the getEnumName call in WriteXml.
                    m_ArtDerSchiene = CType(Helper.Enum.getEnumFromName(GetType(enumArtDerSchiene), p_reader.ReadElementString), enumArtDerSchiene)

                Case Else
                    ' the next element is not handled by this class
                    Return MyBase.ReadXmlSelect(p_reader)
            End Select

            ' a XML element was handled
            Return True
        End Function

        ''' <summary>
        ''' Item.WriteXml already writes a "Selected" element, so two are produced. On reading, this
        ''' class's ReadXmlSelect takes both, and this class's value, written last, wins.
        ''' </summary>
        Public Overrides Sub WriteXml(ByVal p_writer As System.Xml.XmlWriter)
            'get the base properties
            MyBase.WriteXml(p_writer)

            'm_Selected
            p_writer.WriteElementString("Selected", XmlConvert.ToString(m_Selected))

            'ModulfeldIDList
            If ModulfeldIDList IsNot Nothing Then
                ' The list is written only when it is not Nothing, so reading such XML leaves
                ' ModulfeldIDList as Nothing. An empty list writes an empty element.
                p_writer.WriteStartElement("ModulfeldListe")
                For i = 0 To ModulfeldIDList.Count - 1
                    p_writer.WriteElementString("ModulfeldID", XmlConvert.ToString(ModulfeldIDList(i)))
                Next
                p_writer.WriteEndElement()
            End If

            ' The type is written by name rather than by number.
            p_writer.WriteElementString("ArtDerSchiene", Helper.Enum.getEnumName(GetType(enumArtDerSchiene), m_ArtDerSchiene))
        End Sub

#End Region

    End Class
End Namespace
