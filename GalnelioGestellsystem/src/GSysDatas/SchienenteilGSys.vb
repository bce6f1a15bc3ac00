' Holds rail segments, obstacles and polygons as XML-serializable data and runs plane geometry on
' them. SchienenteilGSys keeps a start and end PunktGSys with an ID, a percentage, a fastener
' count and a rail kind. It measures point distances, finds crossings and tests collisions by
' turning itself into a Line. A collision test against a StoerobjektGSys goes through its
' VielEckGSys, which getListeFlaechen splits into DreieckGSys triangles, and every triangle is
' tested against the rail line. Each ReadXml consumes exactly its own element and hands nested
' elements to the child class's ReadXml. Equality always goes through a Shared Equals that the =
' and <> operators call.
Imports Galnelio.Geometrie.Data

Namespace GSysDatas

    Public Class SchienenteilGSys
        Implements System.Xml.Serialization.IXmlSerializable

#Region "Member"

        ''' <summary>
        ''' Set to -1 by the parameterless constructor, so a rail read from XML without an ID
        ''' element keeps -1.
        ''' </summary>
        Private m_ID As Integer

        ''' <summary>
        ''' Both points are read directly by every geometry method, so neither may be Nothing there,
        ''' even though WriteXml accepts Nothing and leaves the element out.
        ''' </summary>
        Private m_Startpunkt As PunktGSys
        Private m_Endpunkt As PunktGSys

        ''' <summary>
        ''' Starts at 100 in the parameterless constructor. It is a Decimal, so values such as 37.5
        ''' round-trip through XmlConvert without loss.
        ''' </summary>
        Private m_Zugehoerigkeit_InProzent As Decimal

        Private m_AnzahlBefestigungsmittel As Decimal
        ''' <summary>
        ''' Written to XML by enum name, not by number, so it has to match a member name of
        ''' enumArtDerSchiene when read back.
        ''' </summary>
        Private m_ArtDerSchiene As enumArtDerSchiene = enumArtDerSchiene.Unbekannt

#End Region

#Region "Konstruktoren und Methoden"

        ''' <summary>
        ''' No schema is supplied; XmlSerializer relies only on ReadXml and WriteXml.
        ''' </summary>
        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Expects the reader on this object's start element and reads child elements by name in
        ''' any order. Children that are missing keep the values set by the constructor, which
        ''' XmlSerializer runs before it calls this method.
        ''' </summary>
        Public Sub ReadXml(reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            ' Any exception is passed on to the caller.
            Try
                ' An empty element such as <X/> is consumed so the caller's reader moves past it,
                ' and every field keeps its default.
                If reader.IsEmptyElement Then
                    reader.ReadElementString()
                    Return
                End If

                ' The element's own name is captured so the loop stops at the matching end tag,
                ' whatever name the caller wrapped this object in.
                Dim oName As String = reader.LocalName
                reader.ReadStartElement(oName)

                Do Until reader.LocalName = oName And reader.NodeType = System.Xml.XmlNodeType.EndElement
                    If reader.NodeType = System.Xml.XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "ID"
                                ' ReadElementString consumes the whole child element, including
                                ' its end tag, so these branches need no extra Read.
                                Me.m_ID = Galnelio.Helper.XML.XMLStringToInt32(reader.ReadElementString(), 0)

                            Case "Startpunkt"
                                ' The reader is still on the Startpunkt element when it is handed
                                ' over, so PunktGSys.ReadXml has to consume that element through
                                ' its end tag for this loop to continue correctly.
                                Me.m_Startpunkt = New PunktGSys
                                Me.m_Startpunkt.ReadXml(reader)

                            Case "Endpunkt"
                                Me.m_Endpunkt = New PunktGSys
                                Me.m_Endpunkt.ReadXml(reader)

                            Case "Zugehoerigkeit_InProzent"
                                Me.m_Zugehoerigkeit_InProzent = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)

                            Case "AnzahlBefestigungsmittel"
                                Me.m_AnzahlBefestigungsmittel = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)

                            Case "ArtDerSchiene"
                                ' Turns the name text written by getEnumName in WriteXml back into
                                ' the enum value.
                                Me.m_ArtDerSchiene = Galnelio.Helper.Enum.getEnumFromName(GetType(enumArtDerSchiene), reader.ReadElementString())

                            Case Else
                                ' An unknown element is not skipped as a whole: one Read steps
                                ' into it, and the loop then walks its content node by node.
                                reader.Read()
                        End Select
                    Else
                        ' Whitespace, text and end tags of unknown children are passed one node at
                        ' a time. At the end of input the method returns without reading an end
                        ' tag.
                        If Not reader.Read() Then
                            Return
                        End If
                    End If
                Loop

                ' Consumes this object's end tag so the caller's reader is left on the next
                ' sibling node.
                reader.ReadEndElement()
            Catch ex As Exception
                'Wahrscheinlich ist beim einlesen des Wertes etwas nicht ok -> Im aufrufenden Programm muss das behandelt werden.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes its own SchienenteilGSys wrapper and then the children in a fixed order. A point
        ''' that is Nothing is left out, and on reading a fresh instance that point becomes the new
        ''' PunktGSys from the constructor, not Nothing.
        ''' </summary>
        Public Sub WriteXml(writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            writer.WriteStartElement("SchienenteilGSys")

            ' XmlConvert writes culture-invariant text, so 12.5 is written with a dot on any
            ' system locale.
            Call writer.WriteElementString("ID", Xml.XmlConvert.ToString(m_ID))

            If m_Startpunkt IsNot Nothing Then
                writer.WriteStartElement("Startpunkt")
                m_Startpunkt.WriteXml(writer)
                writer.WriteEndElement()
            End If

            If m_Endpunkt IsNot Nothing Then
                writer.WriteStartElement("Endpunkt")
                m_Endpunkt.WriteXml(writer)
                writer.WriteEndElement()
            End If

            Call writer.WriteElementString("Zugehoerigkeit_InProzent", Xml.XmlConvert.ToString(m_Zugehoerigkeit_InProzent))

            Call writer.WriteElementString("AnzahlBefestigungsmittel", Xml.XmlConvert.ToString(m_AnzahlBefestigungsmittel))

            Call writer.WriteElementString("ArtDerSchiene", Galnelio.Helper.Enum.getEnumName(GetType(enumArtDerSchiene), m_ArtDerSchiene))

            writer.WriteEndElement()
        End Sub

        ''' <summary>
        ''' These defaults are also the state ReadXml starts from when XmlSerializer creates the
        ''' object.
        ''' </summary>
        Sub New()
            '-----------------------------------------

            m_ID = -1

            m_Startpunkt = New PunktGSys
            m_Endpunkt = New PunktGSys

            m_Zugehoerigkeit_InProzent = 100

            m_AnzahlBefestigungsmittel = 0

            m_ArtDerSchiene = enumArtDerSchiene.Unbekannt

            '-----------------------------------------
        End Sub

        ''' <summary>
        ''' Me.New() runs first, and then every field is overwritten. The two points passed in are
        ''' stored as references, so later changes to them show up in this rail.
        ''' </summary>
        Sub New(ByVal p_ID As Integer,
                ByVal p_Startpunkt As PunktGSys,
                ByVal p_Endpunkt As PunktGSys,
                ByVal p_Zugehoerigkeit_InProzent As Decimal,
                ByVal p_AnzahlBefestigungsmittel As Decimal,
                ByVal p_SchienenArt As enumArtDerSchiene)
            '-----------------------------------------
            Me.New()

            m_ID = p_ID

            m_Startpunkt = p_Startpunkt
            m_Endpunkt = p_Endpunkt

            m_Zugehoerigkeit_InProzent = p_Zugehoerigkeit_InProzent

            m_AnzahlBefestigungsmittel = p_AnzahlBefestigungsmittel

            m_ArtDerSchiene = p_SchienenArt

            '-----------------------------------------
        End Sub


        ''' <summary>
        ''' Shallow copy: the new rail shares the same PunktGSys objects with this one, unlike
        ''' VielEckGSys.Copy, which copies each point.
        ''' </summary>
        Function Copy() As SchienenteilGSys
            Dim ERGEBNIS As New SchienenteilGSys

            ERGEBNIS.ID = Me.m_ID
            ERGEBNIS.Endpunkt = Me.m_Endpunkt
            ERGEBNIS.Startpunkt = Me.m_Startpunkt
            ERGEBNIS.Zugehoerigkeit_InProzent = Me.m_Zugehoerigkeit_InProzent

            ERGEBNIS.AnzahlBefestigungsmittel = Me.m_AnzahlBefestigungsmittel

            ERGEBNIS.m_ArtDerSchiene = Me.m_ArtDerSchiene

            Return ERGEBNIS
        End Function

#Region "Equals"

        ''' <summary>
        ''' Compares only the endpoints, in direction. A rail from (0,0) to (5,0) is not equal to
        ''' one from (5,0) to (0,0), and ID, percentage, fastener count and kind are ignored.
        ''' </summary>
        Public Shared Function EqualsStartEnde(ByVal objA As SchienenteilGSys, ByVal objB As SchienenteilGSys) As Boolean
            '-----------------------------------------

            If objA Is Nothing AndAlso objB Is Nothing Then Return True
            If objA Is Nothing AndAlso objB IsNot Nothing Then Return False
            If objA IsNot Nothing AndAlso objB Is Nothing Then Return False

            If PunktGSys.Equals(objA.Startpunkt, objB.Startpunkt) = False Then Return False
            If PunktGSys.Equals(objA.Endpunkt, objB.Endpunkt) = False Then Return False

            Return True

            '-----------------------------------------
        End Function

        ''' <summary>
        ''' Equals wird als Shared-Methode übergeben. Die andere überladene Version von Equals und == und != erwarten dann 
        ''' den Parameter Boolean als Rückgabewert.
        ''' </summary>
        ''' <param name="objA"></param>
        ''' <param name="objB"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Equals(ByVal objA As SchienenteilGSys, ByVal objB As SchienenteilGSys) As Boolean
            '-----------------------------------------

            If objA Is Nothing And objB Is Nothing Then Return True
            If objA IsNot Nothing And objB Is Nothing Then Return False
            If objA Is Nothing And objB IsNot Nothing Then Return False

            ' Past the null checks both objects exist. All six fields must match, and the points
            ' are compared with PunktGSys's <> operator.
            If objA.m_ID <> objB.m_ID Then Return False
            If objA.m_Startpunkt <> objB.m_Startpunkt Then Return False
            If objA.m_Endpunkt <> objB.m_Endpunkt Then Return False
            If objA.m_Zugehoerigkeit_InProzent <> objB.m_Zugehoerigkeit_InProzent Then Return False
            If objA.m_AnzahlBefestigungsmittel <> objB.m_AnzahlBefestigungsmittel Then Return False
            If objA.m_ArtDerSchiene <> objB.m_ArtDerSchiene Then Return False

            Return True

            '-----------------------------------------
        End Function

        ''' <summary>
        ''' Both operators only wrap Equals, so r = Nothing is True only when r is Nothing, and
        ''' never compares reference identity.
        ''' </summary>
        Public Shared Operator =(ByVal objA As SchienenteilGSys, ByVal objB As SchienenteilGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return True
            Return False
            '-----------------------------------------
        End Operator

        Public Shared Operator <>(ByVal objA As SchienenteilGSys, ByVal objB As SchienenteilGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return False
            Return True
            '-----------------------------------------
        End Operator

#End Region

#End Region

#Region "Properties"

        Property ID() As Integer
            Get
                Return m_ID
            End Get
            Set(ByVal Value As Integer)
                m_ID = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the reference as given. Assigning Nothing makes getAbstandVonPunkt_mm,
        ''' getMittelpunkt and toLine fail when they read the point's coordinates.
        ''' </summary>
        Property Startpunkt() As PunktGSys
            Get
                Return m_Startpunkt
            End Get
            Set(ByVal Value As PunktGSys)
                m_Startpunkt = Value
            End Set
        End Property

        Property Endpunkt() As PunktGSys
            Get
                Return m_Endpunkt
            End Get
            Set(ByVal Value As PunktGSys)
                m_Endpunkt = Value
            End Set
        End Property

        Property Zugehoerigkeit_InProzent() As Decimal
            Get
                Return m_Zugehoerigkeit_InProzent
            End Get
            Set(ByVal Value As Decimal)
                m_Zugehoerigkeit_InProzent = Value
            End Set
        End Property

        Property AnzahlBefestigungsmittel() As Decimal
            Get
                Return m_AnzahlBefestigungsmittel
            End Get
            Set(ByVal Value As Decimal)
                m_AnzahlBefestigungsmittel = Value
            End Set
        End Property

        Property ArtDerSchiene() As enumArtDerSchiene
            Get
                Return m_ArtDerSchiene
            End Get
            Set(ByVal Value As enumArtDerSchiene)
                m_ArtDerSchiene = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' "Lot" des Funkts auf die Schiene.
        '''Muss auf beide Seiten der Schiene geprüft werden, damit nicht nur ein Teil der Schiene damit erfasst wird.
        ''' </summary>
        ''' <param name="p_Punkt"></param>
        ''' <returns></returns>
        Public Function getAbstandVonPunkt_mm(ByVal p_Punkt As PunktGSys) As Decimal
            '------------------------------------------------------

            If Me.Startpunkt.Y = Me.Endpunkt.Y Then
                ' A horizontal rail measures only the vertical offset. For start (0,5), end (10,5)
                ' and point (3,2) this gives |2-5| = 3, and point (50,2) also gives 3, because the
                ' position along the rail is not taken into account.
                Dim AbstandY As Decimal = p_Punkt.Y - Me.Startpunkt.Y
                If AbstandY < 0 Then AbstandY = AbstandY * -1
                Return AbstandY

            ElseIf Me.Startpunkt.X = Me.Endpunkt.X Then
                ' A vertical rail works the same way with X. For (4,0)-(4,9) and point (1,7) the
                ' result is 3.
                Dim AbstandX As Decimal = p_Punkt.X - Me.Startpunkt.X
                If AbstandX < 0 Then AbstandX = AbstandX * -1
                Return AbstandX
            End If

            '----------------------------------------------------------------
            '------------------------------------------------------

            Dim ERGEBNIS As Decimal

            Dim A As Decimal
            Dim B As Decimal

            ' Neither axis-parallel case applies from here on, so the distance is taken to the
            ' foot of the perpendicular from p_Punkt onto the rail line.
            Dim mySchiene As New Line(Me.Startpunkt, Me.Endpunkt)

            Dim myMyLineBZuC As Line

            Dim myMySteigungBZuC As Decimal = mySchiene.getSteigung()

            ' The negative reciprocal gives the slope of the line at right angles to the rail. The
            ' early returns above handle the horizontal rail, where a slope of 0 would make this a
            ' division by zero.
            myMySteigungBZuC = -1 / myMySteigungBZuC

            Dim myMyPunktZoB As PunktGSys
            ' Y intercept of the perpendicular; the point one unit further in X on that line is
            ' used as its second point.
            Dim myMyAbschnittBZuC As Decimal = p_Punkt.Y - myMySteigungBZuC * p_Punkt.X
            myMyLineBZuC = New Line(p_Punkt, New PunktGSys(p_Punkt.X + 1, myMyAbschnittBZuC + myMySteigungBZuC * (p_Punkt.X + 1)))

            ' The crossing of the rail line with the perpendicular is the foot point closest to
            ' p_Punkt on that line.
            myMyPunktZoB = mySchiene.getSchnittpunkt(myMyLineBZuC)

            A = myMyPunktZoB.X - p_Punkt.X
            B = myMyPunktZoB.Y - p_Punkt.Y

            ' Worked example: rail (0,0)-(4,4) has slope 1, so the perpendicular slope is -1. For
            ' point (0,2) the intercept is 2 and the second point is (1,1), so the foot is (1,1).
            ' Then A=1, B=-1 and the result is sqrt(2) ≈ 1.414. Math.Sqrt works in Double, so the
            ' result has Double precision before it is converted back to Decimal.
            ERGEBNIS = Math.Sqrt(A * A + B * B)

            Return ERGEBNIS

            '------------------------------------------------------
        End Function

        ''' <summary>
        ''' Builds a Line for each rail and lets the other rail's line compute the crossing with
        ''' this one. The result is passed back unchanged.
        ''' </summary>
        Public Function getKreuzungspunkt(ByVal p_Kreuzungsschiene As SchienenteilGSys) As PunktGSys
            '------------------------------------------------------
            Dim ERGEBNIS As PunktGSys

            Dim myLineB As New Line(p_Kreuzungsschiene.Startpunkt, p_Kreuzungsschiene.Endpunkt)
            Dim myLineA As New Line(Me.m_Startpunkt, Me.m_Endpunkt)

            ERGEBNIS = myLineB.getSchnittpunktOnlyOnLine(myLineA)

            Return ERGEBNIS

            '------------------------------------------------------
        End Function

        ''' <summary>
        ''' Returns True at the first triangle of any obstacle that the rail line has at least one
        ''' intersection point with. An empty list returns False, and a Nothing list throws when For
        ''' Each starts.
        ''' </summary>
        Public Function checkKollision(ByVal p_StoerobjektListe As List(Of StoerobjektGSys)) As Boolean
            '-------------------------------------------
            'Für Linecheck:
            Dim mySchienenLine As New Line(m_Startpunkt, m_Endpunkt)

            'Schienen mit Punktblibliothek prüfen:
            For Each Stoerobjekt As StoerobjektGSys In p_StoerobjektListe

                Dim myFlaechenListe As List(Of GrafikElementGSys)
                ' Each obstacle's polygon is triangulated again on every call, so the cost grows
                ' with the point count of each obstacle.
                myFlaechenListe = Stoerobjekt.Vieleck.getListeFlaechen

                For Each myFlaeche As GrafikElementGSys In myFlaechenListe

                    ' Any intersection point counts as a collision, including a single point where
                    ' the rail only touches a triangle.
                    If mySchienenLine.getSchnittpunkt(myFlaeche).Count > 0 Then
                        Return True
                    End If

                Next

            Next


            Return False
            '-------------------------------------------
        End Function

        ''' <summary>
        ''' Same test as the obstacle overload, but the triangles are given directly, so no
        ''' triangulation takes place.
        ''' </summary>
        Public Function checkKollision(ByVal p_DreickesListe As List(Of DreieckGSys)) As Boolean
            '-------------------------------------------
            'Für Linecheck:
            Dim mySchienenLine As New Line(m_Startpunkt, m_Endpunkt)

            'Schienen mit Punktblibliothek prüfen:
            For Each MyDreieck As DreieckGSys In p_DreickesListe

                If mySchienenLine.getSchnittpunkt(MyDreieck).Count > 0 Then
                    Return True
                End If

            Next


            Return False
            '-------------------------------------------
        End Function


        ''' <summary>
        ''' Returns one coordinate, not a point: X for a vertical rail and Y for a horizontal one.
        ''' For (3,0)-(3,10) it returns 3, and for a sloped rail it returns 0. When start equals end
        ''' the X branch wins.
        ''' </summary>
        Public Function getMittelpunkt() As Decimal
            '------------------------------------------------------

            If Me.Startpunkt.X = Me.Endpunkt.X Then

                Return Me.Startpunkt.X

            ElseIf Me.Startpunkt.Y = Me.Endpunkt.Y Then

                Return Me.Startpunkt.Y

            End If

            Return 0

            '------------------------------------------------------
        End Function

        ''' <summary>
        ''' Builds new PunktGSys objects from the rail's points for the Line, whereas the other
        ''' methods here pass m_Startpunkt and m_Endpunkt to Line directly.
        ''' </summary>
        Public Function toLine() As Line
            '-----------------------------------------

            Return New Line(New PunktGSys(Me.Startpunkt), New PunktGSys(Me.Endpunkt))

            '-----------------------------------------
        End Function


    End Class

    ''' <summary>
    ''' An obstacle whose only state is its polygon; checkKollision reads that polygon through the
    ''' Vieleck property.
    ''' </summary>
    Public Class StoerobjektGSys
        Implements System.Xml.Serialization.IXmlSerializable

#Region "Member"

        Private m_Vieleck As VielEckGSys

#End Region

#Region "Konstruktoren"

        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Same reading pattern as SchienenteilGSys.ReadXml. The polygon is expected as a child
        ''' element named VielEckGSys, which is the name VielEckGSys.WriteXml writes.
        ''' </summary>
        Public Sub ReadXml(reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            Try
                If reader.IsEmptyElement Then
                    reader.ReadElementString()
                    Return
                End If

                Dim oName As String = reader.LocalName
                reader.ReadStartElement(oName)

                Do Until reader.LocalName = oName And reader.NodeType = System.Xml.XmlNodeType.EndElement
                    If reader.NodeType = System.Xml.XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "VielEckGSys"
                                ' The reader is still on the VielEckGSys element, and
                                ' VielEckGSys.ReadXml consumes it through its end tag.
                                Me.m_Vieleck = New VielEckGSys
                                Me.m_Vieleck.ReadXml(reader)

                            Case Else
                                reader.Read()
                        End Select
                    Else
                        If Not reader.Read() Then
                            Return
                        End If
                    End If
                Loop

                reader.ReadEndElement()
            Catch ex As Exception
                'Wahrscheinlich ist beim einlesen des Wertes etwas nicht ok -> Im aufrufenden Programm muss das behandelt werden.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' VielEckGSys.WriteXml writes its own VielEckGSys element inside this wrapper. If the
        ''' polygon is Nothing only an empty wrapper is written, and reading it back keeps the
        ''' constructor's empty polygon.
        ''' </summary>
        Public Sub WriteXml(writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            writer.WriteStartElement("StoerobjektGSys")

            If m_Vieleck IsNot Nothing Then
                m_Vieleck.WriteXml(writer)
            End If

            writer.WriteEndElement()
        End Sub


        Sub New()
            '-----------------------------------------

            m_Vieleck = New VielEckGSys

            '-----------------------------------------
        End Sub

        ''' <summary>
        ''' The polygon passed in is stored as a reference, replacing the empty one made by
        ''' Me.New().
        ''' </summary>
        Sub New(ByVal p_Vieleck As VielEckGSys)
            '-----------------------------------------
            Me.New()

            m_Vieleck = p_Vieleck

            '-----------------------------------------
        End Sub

        ''' <summary>
        ''' Shallow copy: both obstacles share one VielEckGSys instance, so changing its points
        ''' affects both.
        ''' </summary>
        Function Copy() As StoerobjektGSys
            Dim ERGEBNIS As New StoerobjektGSys

            ERGEBNIS.m_Vieleck = Me.m_Vieleck

            Return ERGEBNIS
        End Function

#Region "Equals"

        ''' <summary>
        ''' Equals wird als Shared-Methode übergeben. Die andere überladene Version von Equals und == und != erwarten dann 
        ''' den Parameter Boolean als Rückgabewert.
        ''' </summary>
        ''' <param name="objA"></param>
        ''' <param name="objB"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Equals(ByVal objA As StoerobjektGSys, ByVal objB As StoerobjektGSys) As Boolean
            '-----------------------------------------

            If objA Is Nothing And objB Is Nothing Then Return True
            If objA IsNot Nothing And objB Is Nothing Then Return False
            If objA Is Nothing And objB IsNot Nothing Then Return False

            ' Delegates to VielEckGSys's <> operator, so two obstacles are equal when their point
            ' lists match in order.
            If objA.m_Vieleck <> objB.m_Vieleck Then Return False

            Return True

            '-----------------------------------------
        End Function

        Public Shared Operator =(ByVal objA As StoerobjektGSys, ByVal objB As StoerobjektGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return True
            Return False
            '-----------------------------------------
        End Operator

        Public Shared Operator <>(ByVal objA As StoerobjektGSys, ByVal objB As StoerobjektGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return False
            Return True
            '-----------------------------------------
        End Operator

#End Region

#End Region

#Region "Properties"

        Property Vieleck() As VielEckGSys
            Get
                Return m_Vieleck
            End Get
            Set(ByVal Value As VielEckGSys)
                m_Vieleck = Value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Has the same GetSchema, ReadXml and WriteXml members as the serializable classes but does
    ''' not implement IXmlSerializable; StoerobjektGSys calls these methods directly.
    ''' </summary>
    Public Class VielEckGSys

#Region "Member"

        Private m_PunkteListe As List(Of PunktGSys)

#End Region

#Region "Konstruktoren"

        Public Function GetSchema() As System.Xml.Schema.XmlSchema
            Return Nothing
        End Function

        Public Sub ReadXml(reader As System.Xml.XmlReader)
            Try
                If reader.IsEmptyElement Then
                    reader.ReadElementString()
                    Return
                End If

                ' MoveToContent skips whitespace and declarations, so the element name captured
                ' next is that of a real element.
                Call reader.MoveToContent()

                Dim oName As String = reader.LocalName
                reader.ReadStartElement(oName)

                Do Until reader.LocalName = oName And reader.NodeType = System.Xml.XmlNodeType.EndElement
                    If reader.NodeType = System.Xml.XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "ArrayOfPunktGSys"
                                ' A point list that fails to read leaves an empty list, and the
                                ' error is passed on to the caller.
                                Try
                                    ' The whole ArrayOfPunktGSys element is read as the new point
                                    ' list, which replaces the list made by the constructor.
                                    Me.m_PunkteListe = Galnelio.Helper.XML.ReadListFromXML(Of PunktGSys)(reader)
                                Catch ex As Exception
                                    'Wahrscheinlich ist beim einlesen des Wertes etwas „Unerwartetes“ geschehen -> Im aufrufenden Programm muss das behandelt werden.
                                    m_PunkteListe = New List(Of PunktGSys)
                                    Throw
                                End Try


                            Case Else
                                reader.Read()
                        End Select
                    Else
                        If Not reader.Read() Then
                            Exit Do
                        End If
                    End If
                Loop

                reader.ReadEndElement()
            Catch ex As Exception
                'Wahrscheinlich ist beim einlesen des Wertes etwas „Unerwartetes“ geschehen -> Im aufrufenden Programm muss das behandelt werden.
                Throw
            End Try
        End Sub

        Public Sub WriteXml(writer As System.Xml.XmlWriter)
            writer.WriteStartElement("VielEckGSys")

            ' The point list is written inside the VielEckGSys element, where ReadXml looks for it
            ' under the name ArrayOfPunktGSys.
            Call Galnelio.Helper.XML.WriteListToXML(Of PunktGSys)(writer, m_PunkteListe)

            writer.WriteEndElement()
        End Sub

        Sub New()
            '-----------------------------------------

            Me.m_PunkteListe = New List(Of PunktGSys)
            Me.m_PunkteListe.Clear()

            '-----------------------------------------
        End Sub

        ''' <summary>
        ''' Each point is added as a Copy in the same order, so the polygon does not share PunktGSys
        ''' objects with the caller's list.
        ''' </summary>
        Sub New(ByVal p_PunkteListe As List(Of PunktGSys))
            '-----------------------------------------
            Me.New()

            For Each Punkt As PunktGSys In p_PunkteListe
                Me.PunkteListe.Add(Punkt.Copy)
            Next

            '-----------------------------------------
        End Sub

        ''' <summary>
        ''' Deep copy: the new polygon gets its own copy of each point, in the same order.
        ''' </summary>
        Function Copy() As VielEckGSys
            Dim myNeueVieleck As New VielEckGSys

            For Each Punkt As PunktGSys In PunkteListe
                myNeueVieleck.PunkteListe.Add(Punkt.Copy)
            Next

            Return myNeueVieleck
        End Function

#Region "Equals"

        ''' <summary>
        ''' Equals wird als Shared-Methode übergeben. Die andere überladene Version von Equals und == und != erwarten dann 
        ''' den Parameter Boolean als Rückgabewert.
        ''' </summary>
        ''' <param name="objA"></param>
        ''' <param name="objB"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Equals(ByVal objA As VielEckGSys, ByVal objB As VielEckGSys) As Boolean
            '-----------------------------------------

            If objA Is Nothing And objB Is Nothing Then Return True
            If objA IsNot Nothing And objB Is Nothing Then Return False
            If objA Is Nothing And objB IsNot Nothing Then Return False

            ' The point lists are compared point by point in list order.
            If objA.PunkteListe.Count <> objB.PunkteListe.Count Then Return False
            ' The order counts: [(0,0),(1,0)] is not equal to [(1,0),(0,0)], even though the
            ' points are the same.
            For i As Integer = 0 To objA.PunkteListe.Count - 1
                If objA.PunkteListe(i) <> objB.PunkteListe(i) Then Return False
            Next

            Return True

            '-----------------------------------------
        End Function

        Public Shared Operator =(ByVal objA As VielEckGSys, ByVal objB As VielEckGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return True
            Return False
            '-----------------------------------------
        End Operator

        Public Shared Operator <>(ByVal objA As VielEckGSys, ByVal objB As VielEckGSys) As Boolean
            '-----------------------------------------
            If Equals(objA, objB) Then Return False
            Return True
            '-----------------------------------------
        End Operator

#End Region

#End Region

#Region "Properties"

        ''' <summary>
        ''' The setter replaces the list reference without copying. Equals, Copy and the geometry
        ''' methods read the list through this property, so Nothing makes them throw.
        ''' </summary>
        Property PunkteListe() As List(Of PunktGSys)
            Get
                Return m_PunkteListe
            End Get
            Set(ByVal Value As List(Of PunktGSys))
                m_PunkteListe = Value
            End Set
        End Property

        Public Sub PunkteImUhrzeigerSinnOrdnen(Optional ByVal pUhrzeigerSinn As Boolean = True)
            '---------------------------------------------------
            If Me.PunkteListe.Count = 3 Then

                ' Only lists with exactly 3 or 4 points are reordered; any other count is left as
                ' it is. In the triangle case pUhrzeigerSinn has no effect, and the order comes
                ' from DreieckGSys.sortPoints.
                Dim MyDreieck As New DreieckGSys(Me.PunkteListe(0), Me.PunkteListe(1), Me.PunkteListe(2), 0)
                MyDreieck.sortPoints()
                ' The same list instance is cleared and refilled, so anyone holding a reference to
                ' PunkteListe sees the new order.
                Me.PunkteListe.Clear()
                Me.PunkteListe.Add(MyDreieck.PunktA)
                Me.PunkteListe.Add(MyDreieck.PunktB)
                Me.PunkteListe.Add(MyDreieck.PunktC)

            End If

            ' The triangle branch leaves three points, so this branch never runs after it.
            If Me.PunkteListe.Count = 4 Then

                Dim MyRechteck As New RechteckGSys(Me.PunkteListe(0), Me.PunkteListe(1), Me.PunkteListe(2), Me.PunkteListe(3), 0)

                ' Both sorts start at the bottom-left point; the flag chooses only the direction
                ' of the order after it.
                If pUhrzeigerSinn Then
                    MyRechteck.sortPointsClockwiseStartingBottomLeft()
                Else
                    MyRechteck.sortPointsCounterClockwiseStartingBottomLeft()
                End If
                Me.PunkteListe.Clear()
                Me.PunkteListe.Add(MyRechteck.PunktA)
                Me.PunkteListe.Add(MyRechteck.PunktB)
                Me.PunkteListe.Add(MyRechteck.PunktC)
                Me.PunkteListe.Add(MyRechteck.PunktD)

            End If
            '---------------------------------------------------
        End Sub

        ''' <summary>
        ''' Zerlegt das Vieleck in Dreiecksflächen.
        ''' </summary>
        ''' <returns></returns>
        Public Function getListeFlaechen() As List(Of GrafikElementGSys)
            '-------------------------------------------
            'Alle Punkte in die Library einspeisen:
            Dim myPointList As New List(Of Geometrie.Data.Point)
            Dim myPolygonList As List(Of Geometrie.Data.Triangle)

            For Each myPoint As PunktGSys In Me.PunkteListe
                ' Only X and Y are handed to the triangulation library.
                myPointList.Add(New Geometrie.Data.Point(myPoint.X, myPoint.Y))
            Next

            ' The library builds the triangles, and their number and shape depend entirely on
            ' doTriangulation.
            myPolygonList = Geometrie.Triangulate.doTriangulation(myPointList)


            'Dreiecke aus den Punkten erstellen:
            Dim myDreiecksListe As New List(Of GrafikElementGSys)

            For Each myTriangle As Geometrie.Data.Triangle In myPolygonList
                ' Each triangle gets fresh PunktGSys objects and is returned as a
                ' GrafikElementGSys, which checkKollision passes to Line.getSchnittpunkt.
                myDreiecksListe.Add(New DreieckGSys(New PunktGSys(myTriangle.PointA.X, myTriangle.PointA.Y), New PunktGSys(myTriangle.PointB.X, myTriangle.PointB.Y), New PunktGSys(myTriangle.PointC.X, myTriangle.PointC.Y), 0))
            Next


            Return myDreiecksListe
            '-------------------------------------------
        End Function

        ''' <summary>
        ''' Entfernt Punkte, die an derselben Stelle wie ein bereits vorhandener Punkt liegen.
        ''' </summary>
        Public Sub deleteDoppeltePunkte()
            '----------------------------------------------

            Dim PunktOszillationsbreite As Decimal = 0.000000001D

            ' A snapshot of the points is taken, and PunkteListe is then cleared and refilled, so
            ' the same list instance keeps only the surviving points.
            Dim myUnhandeledPunktListe As New List(Of PunktGSys)
            myUnhandeledPunktListe.Clear()

            myUnhandeledPunktListe.AddRange(PunkteListe)

            'Punkte somit solange behandeln, bis keine zweiten Punkte mehr an der Stelle liegen:
            PunkteListe.Clear()

            For Each aktUnhandeledPunkt As PunktGSys In myUnhandeledPunktListe

                Dim zweiterPunktGefunden As Boolean = False

                'Prüfen, ob es bereits einen Punkt an der Stelle gibt:
                For Each myPunkte As PunktGSys In PunkteListe

                    ' Strict comparisons against the tolerance of 0.000000001: a point counts as a
                    ' duplicate when it is closer than that in both X and Y to a point already
                    ' kept. From (1,1), (1.0000000005,1), (2,2) the result is (1,1), (2,2).
                    If aktUnhandeledPunkt.X + PunktOszillationsbreite > myPunkte.X AndAlso aktUnhandeledPunkt.X - PunktOszillationsbreite < myPunkte.X Then
                        If aktUnhandeledPunkt.Y + PunktOszillationsbreite > myPunkte.Y AndAlso aktUnhandeledPunkt.Y - PunktOszillationsbreite < myPunkte.Y Then
                            'Zweiten Punkt gefunden!
                            zweiterPunktGefunden = True
                        End If
                    End If

                Next

                ' The first point at a position is kept, and later ones within the tolerance are
                ' dropped. The kept entries are the original objects, not copies.
                If zweiterPunktGefunden = False Then
                    PunkteListe.Add(aktUnhandeledPunkt)
                End If

            Next
            '----------------------------------------------
        End Sub


#End Region


    End Class


End Namespace
