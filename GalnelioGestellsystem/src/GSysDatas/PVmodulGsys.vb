' Holds the data of one PV module in the rack system: its size, weight, hole spacings, frame,
' clamp flags, orientation, its corner polygon in millimetres, and the rails and module parts
' linked to it. PVmodulTeilGSys describes one such part as a shape, a HackenPro_qm value and its
' own rails. Both classes serialize through IXmlSerializable, writing scalars with XmlConvert and
' lists through Galnelio.Helper.XML. Their ReadXml loops pick child elements by name, so element
' order does not matter and missing elements keep their current values. The geometry methods of
' PVmodulGSys all work from ListeEckpunkteModul_mm, which must be filled before they are called,
' and Copy and Equals share one rule: lists are compared by reference and copies share lists, so a
' copy stays equal to its source.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports Galnelio.Geometrie
Imports Galnelio.Typ


Namespace GSysDatas
    ''' <summary>
    ''' Klasse für die GALNELIO-Gestellsystem Datenstruktur.
    ''' <para>Vergleichbar mit CProjektdatei.</para>
    ''' </summary>
    Public Class PVmodulGSys
        Implements IXmlSerializable

#Region "Properties"
        ''' <summary>
        ''' Checked first in Equals: modules with different IDs are never equal, whatever their
        ''' other values. The default constructor sets it to an empty string.
        ''' </summary>
        Private m_ID As String
        Public Property ID As String
            Get
                Return m_ID
            End Get
            Set(value As String)
                m_ID = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as PVModulrahmen.UNBEKANNT. WriteXml leaves out the ModulRahmen element when this
        ''' is Nothing, and ReadXml then keeps whatever value the instance already holds.
        ''' </summary>
        Private m_ModulRahmen As PVModulrahmen
        Public Property ModulRahmen As PVModulrahmen
            Get
                Return m_ModulRahmen
            End Get
            Set(value As PVModulrahmen)
                m_ModulRahmen = value
            End Set
        End Property

        Private m_SonderModulKlemme As Boolean
        Public Property SonderModulKlemme As Boolean
            Get
                Return m_SonderModulKlemme
            End Get
            Set(value As Boolean)
                m_SonderModulKlemme = value
            End Set
        End Property


        Private m_Gewicht_kg As Decimal
        Public Property Gewicht_kg As Decimal
            Get
                Return m_Gewicht_kg
            End Get
            Set(value As Decimal)
                m_Gewicht_kg = value
            End Set
        End Property

        Private m_Laenge_mm As Decimal
        Public Property Laenge_mm As Decimal
            Get
                Return m_Laenge_mm
            End Get
            Set(value As Decimal)
                m_Laenge_mm = value
            End Set
        End Property

        Private m_Breite_mm As Decimal
        Public Property Breite_mm As Decimal
            Get
                Return m_Breite_mm
            End Get
            Set(value As Decimal)
                m_Breite_mm = value
            End Set
        End Property

        Private m_Dicke_mm As Decimal
        Public Property Dicke_mm As Decimal
            Get
                Return m_Dicke_mm
            End Get
            Set(value As Decimal)
                m_Dicke_mm = value
            End Set
        End Property

        Private m_LochabstandKurzeKante_mm As Decimal
        Public Property LochabstandKurzeKante_mm As Decimal
            Get
                Return m_LochabstandKurzeKante_mm
            End Get
            Set(value As Decimal)
                m_LochabstandKurzeKante_mm = value
            End Set
        End Property

        Private m_LochabstandLangeKante_mm As Decimal
        Public Property LochabstandLangeKante_mm As Decimal
            Get
                Return m_LochabstandLangeKante_mm
            End Get
            Set(value As Decimal)
                m_LochabstandLangeKante_mm = value
            End Set
        End Property

        ''' <summary>
        ''' Written to XML by enum name. The constructors that take a Boolean map True to HOCHKANT
        ''' and False to QUERKANT. ModulIstHochkant does not read this field; it works the
        ''' orientation out from the corner points instead.
        ''' </summary>
        Private m_Modulausrichtung As enumModulmontage
        Public Property Modulausrichtung As enumModulmontage
            Get
                Return m_Modulausrichtung
            End Get
            Set(value As enumModulmontage)
                m_Modulausrichtung = value
            End Set
        End Property


        ''' <summary>
        ''' Corner polygon of the module in millimetres. The default constructor does not create
        ''' this list, so it stays Nothing until a constructor argument, the setter or ReadXml
        ''' supplies one. The geometry methods below iterate it and need it set.
        ''' </summary>
        Private m_ListeEckpunkteModul_mm As List(Of PunktGSys)
        Public Property ListeEckpunkteModul_mm As List(Of PunktGSys)
            Get
                Return m_ListeEckpunkteModul_mm
            End Get
            Set(value As List(Of PunktGSys))
                m_ListeEckpunkteModul_mm = value
            End Set
        End Property

        ''' <summary>
        ''' Held by reference: the constructors, Copy and the setter store the caller's list object
        ''' without duplicating it, so changes made through either holder are seen by both.
        ''' </summary>
        Private m_ListeZugehoerigerSchienen As List(Of SchienenteilGSys)
        Public Property ListeZugehoerigerSchienen As List(Of SchienenteilGSys)
            Get
                Return m_ListeZugehoerigerSchienen
            End Get
            Set(value As List(Of SchienenteilGSys))
                m_ListeZugehoerigerSchienen = value
            End Set
        End Property

        ''' <summary>
        ''' Same reference handling as the rail list. Equals compares this list by identity, not by
        ''' content.
        ''' </summary>
        Private m_ListeZugehoerigerPVmodulTeile As List(Of PVmodulTeilGSys)
        Public Property ListeZugehoerigerPVmodulTeile As List(Of PVmodulTeilGSys)
            Get
                Return m_ListeZugehoerigerPVmodulTeile
            End Get
            Set(value As List(Of PVmodulTeilGSys))
                m_ListeZugehoerigerPVmodulTeile = value
            End Set
        End Property


        ''' <summary>
        ''' Part of Equals and of the XML. Every constructor except the twelve-argument one sets it
        ''' to False.
        ''' </summary>
        Private m_AnKurzerSeiteKlemmbar As Boolean
        Public Property AnKurzerSeiteKlemmbar As Boolean
            Get
                Return m_AnKurzerSeiteKlemmbar
            End Get
            Set(value As Boolean)
                m_AnKurzerSeiteKlemmbar = value
            End Set
        End Property


#End Region

#Region "XML"

        ''' <summary>
        ''' Returns Nothing, as IXmlSerializable expects when no schema is provided.
        ''' </summary>
        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the element the reader is positioned on into this instance. It assigns only the
        ''' fields whose child elements are present and leaves all others as they were.
        ''' </summary>
        Public Sub ReadXml(reader As XmlReader) Implements IXmlSerializable.ReadXml
            Try
                ' An empty element such as <PVmodulGSys /> has no children. ReadElementString
                ' consumes it, and every field keeps its current value.
                If reader.IsEmptyElement Then
                    reader.ReadElementString()
                    Exit Sub
                End If

                ' MoveToContent skips whitespace, comments and the XML declaration, so the name is
                ' taken from the real start tag. Any element name is accepted, and the loop below
                ' stops at the end tag with that same name.
                reader.MoveToContent()
                Dim elementName As String = reader.LocalName
                reader.ReadStartElement(elementName)

                ' Walks the child nodes until the closing tag of the outer element. Each case
                ' consumes its whole element, which leaves the reader on the next sibling for the
                ' following pass.
                Do Until reader.LocalName = elementName And reader.NodeType = XmlNodeType.EndElement
                    If reader.NodeType = XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "ID"
                                ' ReadElementString returns the text and moves past the end tag,
                                ' so this branch and the scalar branches below need no extra Read.
                                m_ID = reader.ReadElementString()
                            Case "ModulRahmen"
                                ' A new frame object replaces the default, and its own ReadXml
                                ' consumes the ModulRahmen element.
                                m_ModulRahmen = New PVModulrahmen()
                                m_ModulRahmen.ReadXml(reader)
                            Case "SonderModulKlemme"
                                ' The second argument passed to the helper matches the constructor
                                ' default for this field.
                                m_SonderModulKlemme = Galnelio.Helper.XML.XMLStringToBoolean(reader.ReadElementString(), False)
                            Case "Gewicht_kg"
                                m_Gewicht_kg = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "Laenge_mm"
                                m_Laenge_mm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "Breite_mm"
                                ' Assigned through the property instead of the field. The setter
                                ' only stores the value, so the effect is the same as in the other
                                ' branches.
                                Breite_mm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "Dicke_mm"
                                m_Dicke_mm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "LochabstandKurzeKante_mm"
                                m_LochabstandKurzeKante_mm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "LochabstandLangeKante_mm"
                                m_LochabstandLangeKante_mm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                            Case "Modulausrichtung"
                                ' Enum.Parse is case-sensitive here and throws ArgumentException
                                ' for a name that is not an enumModulmontage member; the exception
                                ' reaches the caller. WriteXml uses Enum.GetName, so a round trip
                                ' uses the same text.
                                m_Modulausrichtung = CType([Enum].Parse(GetType(enumModulmontage), reader.ReadElementString()), enumModulmontage)
                            ' These case labels must match the element names that
                            ' Galnelio.Helper.XML writes for each list type. A failed list read
                            ' leaves an empty list, and the error is passed on to the caller.
                            Case "ArrayOfPunktGSys"
                                Try
                                    m_ListeEckpunkteModul_mm = Galnelio.Helper.XML.ReadListFromXML(Of PunktGSys)(reader)
                                Catch ex As Exception
                                    m_ListeEckpunkteModul_mm = New List(Of PunktGSys)
                                    Throw
                                End Try
                            Case "ArrayOfSchienenteilGSys"
                                Try
                                    m_ListeZugehoerigerSchienen = Galnelio.Helper.XML.ReadListFromXML(Of SchienenteilGSys)(reader)
                                Catch ex As Exception
                                    m_ListeZugehoerigerSchienen = New List(Of SchienenteilGSys)
                                    Throw
                                End Try
                            Case "ArrayOfPVmodulTeilGSys"
                                Try
                                    m_ListeZugehoerigerPVmodulTeile = Galnelio.Helper.XML.ReadListFromXML(Of PVmodulTeilGSys)(reader)
                                Catch ex As Exception
                                    m_ListeZugehoerigerPVmodulTeile = New List(Of PVmodulTeilGSys)
                                    Throw
                                End Try
                            Case "AnKurzerSeiteKlemmbar"
                                m_AnKurzerSeiteKlemmbar = Galnelio.Helper.XML.XMLStringToBoolean(reader.ReadElementString(), False)
                            Case Else
                                ' Unknown element: Read moves only one node forward, into that
                                ' element's content, so its children are then examined by this
                                ' loop as well.
                                reader.Read()
                        End Select
                    ElseIf Not reader.Read() Then
                        Exit Sub
                    End If
                Loop

                ' Consumes the closing tag, leaving the caller's reader on the node after this
                ' module.
                reader.ReadEndElement()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes its own PVmodulGSys wrapper element around the children, unlike
        ''' PVmodulTeilGSys.WriteXml, which writes only children. The children come in a fixed
        ''' order, but ReadXml does not depend on that order.
        ''' </summary>
        Public Sub WriteXml(writer As XmlWriter) Implements IXmlSerializable.WriteXml
            writer.WriteStartElement("PVmodulGSys")
            writer.WriteElementString("ID", m_ID)
            If m_ModulRahmen IsNot Nothing Then
                writer.WriteStartElement("ModulRahmen")
                m_ModulRahmen.WriteXml(writer)
                writer.WriteEndElement()
            End If
            ' XmlConvert writes culture-independent text, for example true for a Boolean and
            ' 1650.5 for a Decimal, so the file reads back the same under any system locale.
            writer.WriteElementString("SonderModulKlemme", XmlConvert.ToString(m_SonderModulKlemme))
            writer.WriteElementString("Gewicht_kg", XmlConvert.ToString(m_Gewicht_kg))
            writer.WriteElementString("Laenge_mm", XmlConvert.ToString(m_Laenge_mm))
            writer.WriteElementString("Breite_mm", XmlConvert.ToString(m_Breite_mm))
            writer.WriteElementString("Dicke_mm", XmlConvert.ToString(m_Dicke_mm))
            writer.WriteElementString("LochabstandKurzeKante_mm", XmlConvert.ToString(m_LochabstandKurzeKante_mm))
            writer.WriteElementString("LochabstandLangeKante_mm", XmlConvert.ToString(m_LochabstandLangeKante_mm))
            writer.WriteElementString("Modulausrichtung", [Enum].GetName(GetType(enumModulmontage), m_Modulausrichtung))
            Galnelio.Helper.XML.WriteListToXML(Of PunktGSys)(writer, m_ListeEckpunkteModul_mm)
            Galnelio.Helper.XML.WriteListToXML(Of SchienenteilGSys)(writer, m_ListeZugehoerigerSchienen)
            Galnelio.Helper.XML.WriteListToXML(Of PVmodulTeilGSys)(writer, m_ListeZugehoerigerPVmodulTeile)
            writer.WriteElementString("AnKurzerSeiteKlemmbar", XmlConvert.ToString(m_AnKurzerSeiteKlemmbar))
            writer.WriteEndElement()
        End Sub

#End Region

#Region "Konstruktor/Destruktor"

        ''' <summary>
        ''' Every other constructor runs this one first, so the rail and part lists exist, empty,
        ''' even when the caller passes none.
        ''' </summary>
        Public Sub New()
            m_ID = String.Empty

            'Default-Wert setzen
            m_ModulRahmen = PVModulrahmen.UNBEKANNT
            m_SonderModulKlemme = False
            m_Gewicht_kg = 0
            m_Laenge_mm = 0
            m_Breite_mm = 0
            m_Dicke_mm = 0
            m_LochabstandKurzeKante_mm = 0
            m_LochabstandLangeKante_mm = 0
            m_Modulausrichtung = enumModulmontage.HOCHKANT
            m_ListeZugehoerigerSchienen = New List(Of SchienenteilGSys)
            m_ListeZugehoerigerPVmodulTeile = New List(Of PVmodulTeilGSys)
            m_AnKurzerSeiteKlemmbar = False

        End Sub

        ''' <summary>
        ''' Full constructor. The Boolean p_Modulausrichtung maps True to HOCHKANT and False to
        ''' QUERKANT. The corner list is stored as passed, so later changes the caller makes to that
        ''' list also change this module's geometry.
        ''' </summary>
        Public Sub New(p_ID As String,
                       p_Laenge_mm As Decimal,
                       p_Breite_mm As Decimal,
                       p_Dicke_mm As Decimal,
                       p_Gewicht_kg As Decimal,
                       p_LochabstandKurzeKante_mm As Decimal,
                       p_LochabstandLangeKante_mm As Decimal,
                       p_ModulRahmen As PVModulrahmen,
                       p_SonderModulKlemme As Boolean,
                       p_Modulausrichtung As Boolean,
                       p_ListeEckpunkteModul_mm As List(Of PunktGSys),
                       p_AnKurzerSeiteKlemmbar As Boolean)
            ' Runs the default constructor first, so the rail and part lists are created before
            ' the fields below are overwritten.
            Me.New()
            m_ID = p_ID
            m_ModulRahmen = p_ModulRahmen
            m_SonderModulKlemme = p_SonderModulKlemme
            m_Gewicht_kg = p_Gewicht_kg
            m_Laenge_mm = p_Laenge_mm
            m_Breite_mm = p_Breite_mm
            m_Dicke_mm = p_Dicke_mm
            m_LochabstandKurzeKante_mm = p_LochabstandKurzeKante_mm
            m_LochabstandLangeKante_mm = p_LochabstandLangeKante_mm
            If p_Modulausrichtung Then
                m_Modulausrichtung = enumModulmontage.HOCHKANT
            Else
                m_Modulausrichtung = enumModulmontage.QUERKANT
            End If
            m_ListeEckpunkteModul_mm = p_ListeEckpunkteModul_mm
            m_AnKurzerSeiteKlemmbar = p_AnKurzerSeiteKlemmbar
        End Sub


        ''' <summary>
        ''' Same as the twelve-argument constructor with AnKurzerSeiteKlemmbar set to False.
        ''' </summary>
        Public Sub New(p_ID As String,
                    p_Laenge_mm As Decimal,
                    p_Breite_mm As Decimal,
                    p_Dicke_mm As Decimal,
                    p_Gewicht_kg As Decimal,
                    p_LochabstandKurzeKante_mm As Decimal,
                    p_LochabstandLangeKante_mm As Decimal,
                    p_ModulRahmen As PVModulrahmen,
                    p_SonderModulKlemme As Boolean,
                    p_Modulausrichtung As Boolean,
                    p_ListeEckpunkteModul_mm As List(Of PunktGSys))
            Me.New(p_ID:=p_ID,
                    p_Laenge_mm:=p_Laenge_mm,
                    p_Breite_mm:=p_Breite_mm,
                    p_Dicke_mm:=p_Dicke_mm,
                    p_Gewicht_kg:=p_Gewicht_kg,
                    p_LochabstandKurzeKante_mm:=p_LochabstandKurzeKante_mm,
                    p_LochabstandLangeKante_mm:=p_LochabstandLangeKante_mm,
                    p_ModulRahmen:=p_ModulRahmen,
                    p_SonderModulKlemme:=p_SonderModulKlemme,
                    p_Modulausrichtung:=p_Modulausrichtung,
                    p_ListeEckpunkteModul_mm:=p_ListeEckpunkteModul_mm,
                    p_AnKurzerSeiteKlemmbar:=False)
        End Sub

        ''' <summary>
        ''' Like the eleven-argument form, with the rail and module-part lists added.
        ''' AnKurzerSeiteKlemmbar is False.
        ''' </summary>
        Public Sub New( _
                     p_ID As String, _
                     p_Laenge_mm As Decimal, _
                     p_Breite_mm As Decimal, _
                     p_Dicke_mm As Decimal, _
                     p_Gewicht_kg As Decimal, _
                     p_LochabstandKurzeKante_mm As Decimal, _
                     p_LochabstandLangeKante_mm As Decimal, _
                     p_ModulRahmen As PVModulrahmen, _
                    p_SonderModulKlemme As Boolean, p_Modulausrichtung As Boolean, p_ListeEckpunkteModul_mm As List(Of PunktGSys), p_ListeZugehoerigerSchienen As List(Of SchienenteilGSys), p_ListeZugehoerigerPVmodulTeile As List(Of PVmodulTeilGSys))
            Me.New(p_ID:=p_ID, _
                    p_Laenge_mm:=p_Laenge_mm, _
                    p_Breite_mm:=p_Breite_mm, _
                    p_Dicke_mm:=p_Dicke_mm, _
                    p_Gewicht_kg:=p_Gewicht_kg, _
                    p_LochabstandKurzeKante_mm:=p_LochabstandKurzeKante_mm, _
                    p_LochabstandLangeKante_mm:=p_LochabstandLangeKante_mm, _
                    p_ModulRahmen:=p_ModulRahmen, _
                    p_SonderModulKlemme:=p_SonderModulKlemme, _
                    p_Modulausrichtung:=p_Modulausrichtung, _
                    p_ListeEckpunkteModul_mm:=p_ListeEckpunkteModul_mm, _
                    p_AnKurzerSeiteKlemmbar:=False)
            ' These replace the empty lists from the default constructor. Passing Nothing leaves
            ' the fields Nothing.
            m_ListeZugehoerigerPVmodulTeile = p_ListeZugehoerigerPVmodulTeile
            m_ListeZugehoerigerSchienen = p_ListeZugehoerigerSchienen
        End Sub

        ''' <summary>
        ''' Shallow copy: scalar values are duplicated, but all three lists are the same list
        ''' objects as in the source, so adding a rail to the copy's list also adds it to the
        ''' original's. Because Equals compares lists by reference, the copy compares equal to its
        ''' source.
        ''' </summary>
        Public Overloads Function Copy() As PVmodulGSys
            Dim kopie As PVmodulGSys
            kopie = New PVmodulGSys

            kopie.ID = Me.ID
            kopie.ModulRahmen = Me.ModulRahmen
            kopie.SonderModulKlemme = Me.SonderModulKlemme
            kopie.Gewicht_kg = Me.Gewicht_kg
            kopie.Laenge_mm = Me.Laenge_mm
            kopie.Breite_mm = Me.Breite_mm
            kopie.Dicke_mm = Me.Dicke_mm
            kopie.LochabstandKurzeKante_mm = Me.LochabstandKurzeKante_mm
            kopie.LochabstandLangeKante_mm = Me.LochabstandLangeKante_mm
            kopie.Modulausrichtung = Me.Modulausrichtung
            kopie.ListeEckpunkteModul_mm = Me.ListeEckpunkteModul_mm
            kopie.ListeZugehoerigerSchienen = Me.ListeZugehoerigerSchienen
            kopie.ListeZugehoerigerPVmodulTeile = Me.ListeZugehoerigerPVmodulTeile
            kopie.AnKurzerSeiteKlemmbar = Me.AnKurzerSeiteKlemmbar
            Return kopie
        End Function
#End Region

        ''' <summary>
        ''' Überladener Operator == zum Abgleichen zweier Klassen.
        ''' </summary>
        Public Overloads Shared Function Equals(objA As PVmodulGSys, objB As PVmodulGSys) As Boolean
            ' Two Nothing values are equal, and exactly one Nothing makes the result False. And
            ' evaluates both operands, which cannot fail here because Is Nothing never throws.
            If objA Is Nothing And objB Is Nothing Then
                Return True
            End If

            If Not objA Is Nothing And objB Is Nothing Then
                Return False
            End If

            If objA Is Nothing And Not objB Is Nothing Then
                Return False
            End If

            ' The ID decides first: different IDs give False at once. With equal IDs, every field
            ' checked below must also match.
            If objA.ID.Equals(objB.ID) Then
                If objA.ModulRahmen <> objB.ModulRahmen Then
                    Return False
                End If
                If Not objA.SonderModulKlemme = objB.SonderModulKlemme Then
                    Return False
                End If
                If Not objA.Gewicht_kg = objB.Gewicht_kg Then
                    Return False
                End If
                If Not objA.Laenge_mm = objB.Laenge_mm Then
                    Return False
                End If
                If Not objA.Breite_mm = objB.Breite_mm Then
                    Return False
                End If
                If Not objA.Dicke_mm = objB.Dicke_mm Then
                    Return False
                End If
                If Not objA.LochabstandKurzeKante_mm = objB.LochabstandKurzeKante_mm Then
                    Return False
                End If
                If Not objA.LochabstandLangeKante_mm = objB.LochabstandLangeKante_mm Then
                    Return False
                End If
                If Not objA.Modulausrichtung = objB.Modulausrichtung Then
                    Return False
                End If
                If Not objA.AnKurzerSeiteKlemmbar = objB.AnKurzerSeiteKlemmbar Then
                    Return False
                End If
                ' Corner lists count as equal only when both modules hold the very same list
                ' object. Two separate lists with identical points give False.
                If Not Object.ReferenceEquals(objA.ListeEckpunkteModul_mm, objB.ListeEckpunkteModul_mm) Then
                    Return False
                End If
                ' List(Of T) does not override Equals, so this is also a reference comparison,
                ' like the corner list check above.
                If Not objA.ListeZugehoerigerSchienen.Equals(objB.ListeZugehoerigerSchienen) Then
                    Return False
                End If
                If Not objA.ListeZugehoerigerPVmodulTeile.Equals(objB.ListeZugehoerigerPVmodulTeile) Then
                    Return False
                End If

                'alle Bediungung erfüllt -> verhalten sien gleich
                Return True
            End If

            'Abbruch, wenn die IDs nicht gleich sind
            Return False

        End Function


        ''' <summary>
        ''' Überladener Operator == zum Abgleichen zweier Instanzen.
        ''' </summary>
        Public Overloads Shared Operator =(objA As PVmodulGSys, objB As PVmodulGSys) As Boolean
            ' Both operators delegate to the shared Equals, so a = b and Not (a <> b) always
            ' agree.
            If Equals(objA, objB) Then
                Return True
            End If
            Return False
        End Operator


        ''' <summary>
        ''' Überladener Operator != zum Vergleichen zweier Instanzen.
        ''' </summary>
        Public Overloads Shared Operator <>(objA As PVmodulGSys, objB As PVmodulGSys) As Boolean
            If Equals(objA, objB) Then
                Return False
            End If
            Return True
        End Operator

        ''' <summary>
        ''' Works out the orientation from the corner geometry. After ordering the points, it
        ''' compares the first edge with the second and returns True when the first is longer.
        ''' Example: if the ordered points start (0,0), (0,1700), (1000,1700), the edges are 1700 mm
        ''' and 1000 mm, giving True. At least three corners are needed, since indexes 0 to 2 are
        ''' read.
        ''' </summary>
        Public Function ModulIstHochkant() As Boolean
            Dim newPointList As New List(Of PunktGSys)

            newPointList.Clear()
            ' The corners are copied into a new list first, so the module's own list object is not
            ' handed to VielEckGSys.
            newPointList.AddRange(Me.ListeEckpunkteModul_mm)
            Dim euk As New VielEckGSys(newPointList)

            Dim pointA As PunktGSys
            Dim pointB As PunktGSys

            euk.PunkteImUhrzeigerSinnOrdnen(True)

            ' The ordered points are read back from the polygon. The answer depends on which point
            ' the ordering puts first, because only the first two edges are compared.
            newPointList = euk.PunkteListe
            pointA = newPointList(0)
            pointB = newPointList(1)
            Dim lineA As Line = New Line(pointA, pointB)
            pointA = newPointList(1)
            pointB = newPointList(2)
            Dim lineB As Line = New Line(pointA, pointB)
            ' Equal lengths, as for a square, give False.
            If lineA.getLength > lineB.getLength Then
                Return True
            End If

            Return False


        End Function

        ''' <summary>
        ''' Builds a closed GDI+ polygon from the corners in millimetres. The coordinates are
        ''' converted to Single, so values with more than about seven significant digits are
        ''' rounded. Winding fill mode fills every region the outline winds around, including for
        ''' self-crossing outlines.
        ''' </summary>
        Public Function GetGraphicsPath_mm() As System.Drawing.Drawing2D.GraphicsPath

            Dim result As New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Winding)
            Dim gpArray As New List(Of System.Drawing.PointF)
            For Each point As PunktGSys In Me.ListeEckpunkteModul_mm
                gpArray.Add(New System.Drawing.PointF(CSng(point.X), CSng(point.Y)))
            Next
            ' AddPolygon closes the figure from the last point back to the first, so the corner
            ' list does not need to repeat its first point.
            result.AddPolygon(gpArray.ToArray())

            Return result

        End Function


        ''' <summary>
        ''' Gibt eine Liste von Dreiecksflächen zurück unter dem Modul. 
        ''' Die Form kann beliebig sein und wird in mehrere DreiecksFlächen überführt.
        ''' </summary>
        Public Function getFlaechenListeUnterPVmodul() As List(Of DreieckGSys)

            ' Unlike ModulIstHochkant, this passes the module's own list object to VielEckGSys
            ' without copying it first.
            Dim euk As New VielEckGSys(Me.ListeEckpunkteModul_mm)
            euk.PunkteImUhrzeigerSinnOrdnen(True)

            Dim result As New List(Of DreieckGSys)

            For Each e As GrafikElementGSys In euk.getListeFlaechen
                ' Each area from the polygon becomes a DreieckGSys built from its first three
                ' points and its Hacken_pro_qm value. Nothing beyond PunktC of an element is
                ' carried over.
                result.Add(New DreieckGSys(e.PunktA, e.PunktB, e.PunktC, e.Hacken_pro_qm))
            Next

            Return result

        End Function

        ''' <summary>
        ''' Gibt ein umschriebnes Rechteck zurück, um Verdrehung zu finden.
        ''' </summary>
        Public Function toRechteckGSys_mm() As RechteckGSys
            ' Axis-aligned bounding box of the corners, built from getMinPoint_mm and
            ' getMaxPoint_mm. Example: corners (100,200), (1100,200), (1100,1900), (100,1900) give
            ' A (100,200), B (100,1900), C (1100,1900), D (1100,200). For a module turned off the
            ' axes, the box is larger than the module's own outline.
            Dim newRechteck As RechteckGSys


            Dim p_minPoint_mm As PunktGSys = getMinPoint_mm()
            Dim p_maxPoint_mm As PunktGSys = getMaxPoint_mm()

            newRechteck = New RechteckGSys()
            newRechteck.PunktA = New PunktGSys(p_minPoint_mm)
            newRechteck.PunktB = New PunktGSys(p_minPoint_mm.X, p_maxPoint_mm.Y)
            newRechteck.PunktC = New PunktGSys(p_maxPoint_mm.X, p_maxPoint_mm.Y)
            newRechteck.PunktD = New PunktGSys(p_maxPoint_mm.X, p_minPoint_mm.Y)

            Return newRechteck
        End Function


        ''' <summary>
        ''' Gibt den unteren linken Eckpunkt des umschriebenen Rechtecks für die Eckpunkliste zur Laufzeit um Berechnungen zu vereinfachen.<para/>
        ''' Die Liste muss zuvor mit Punkten gefüllt werden.
        ''' </summary>
        Public Function getMinPoint_mm() As PunktGSys
            ' Starts at Decimal.MaxValue so the first corner always replaces it. With an empty
            ' list, the result stays (Decimal.MaxValue, Decimal.MaxValue). X and Y are minimised
            ' separately, so the result need not be one of the corners.
            Dim result As New PunktGSys(Decimal.MaxValue, Decimal.MaxValue)

            For Each ecken As PunktGSys In ListeEckpunkteModul_mm
                result.X = Math.Min(result.X, ecken.X)
                result.Y = Math.Min(result.Y, ecken.Y)
            Next
            Return result
        End Function

        ''' <summary>
        ''' Gibt den oberen rechten Eckpunkt des umschriebenen Rechtecks für die Eckpunktliste zur Laufzeit um Berechnungen zu vereinfachen.<para/>
        ''' Die Liste muss zuvor mit Punkten gefüllt werden.
        ''' </summary>
        Public Function getMaxPoint_mm() As PunktGSys
            ' Mirror of getMinPoint_mm: it starts at Decimal.MinValue, and an empty list returns
            ' (Decimal.MinValue, Decimal.MinValue). Example: the corners from toRechteckGSys_mm
            ' give (1100,1900).
            Dim result As New PunktGSys(Decimal.MinValue, Decimal.MinValue)

            For Each ecken As PunktGSys In ListeEckpunkteModul_mm
                result.X = Math.Max(result.X, ecken.X)
                result.Y = Math.Max(result.Y, ecken.Y)
            Next
            Return result
        End Function

    End Class

    ''' <summary>
    ''' Klasse für die GALNELIO-Gestellsystem Datenstruktur.
    ''' <para>Vergleichbar mit CProjektdatei.</para>
    ''' </summary>
    Public Class PVmodulTeilGSys
        Implements IXmlSerializable

#Region "Properties"

        ''' <summary>
        ''' Defaults to a new RechteckGSys, so Form is set even after the parameterless constructor.
        ''' getFlaeche_qm calls through it and needs it to be non-Nothing.
        ''' </summary>
        Private m_Form As GrafikElementGSys = New RechteckGSys
        Public Property Form As GrafikElementGSys
            Get
                Return m_Form
            End Get
            Set(value As GrafikElementGSys)
                m_Form = value
            End Set
        End Property

        Private m_HackenPro_qm As Decimal
        Public Property HackenPro_qm As Decimal
            Get
                Return m_HackenPro_qm
            End Get
            Set(value As Decimal)
                m_HackenPro_qm = value
            End Set
        End Property


        ''' <summary>
        ''' Created empty by the default constructor. The three-argument constructor and Copy store
        ''' the given list by reference.
        ''' </summary>
        Private m_ListeZugehoerigerSchienen As List(Of SchienenteilGSys)
        Public Property ListeZugehoerigerSchienen As List(Of SchienenteilGSys)
            Get
                Return m_ListeZugehoerigerSchienen
            End Get
            Set(value As List(Of SchienenteilGSys))
                m_ListeZugehoerigerSchienen = value
            End Set
        End Property

#End Region

#Region "XML"

        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Unlike PVmodulGSys.ReadXml, this does not call MoveToContent, so the reader must already
        ''' be on the part's start element.
        ''' </summary>
        Public Sub ReadXml(p_reader As XmlReader) Implements IXmlSerializable.ReadXml
            Try
                If p_reader.IsEmptyElement Then
                    p_reader.ReadElementString()
                    Exit Sub
                End If

                Dim elementName As String = p_reader.LocalName
                p_reader.ReadStartElement(elementName)

                Do Until p_reader.LocalName = elementName And p_reader.NodeType = XmlNodeType.EndElement
                    If p_reader.NodeType = XmlNodeType.Element Then
                        Select Case p_reader.LocalName
                            Case "Form"
                                ' Whatever shape type was written, the Form element is read back
                                ' into a new RechteckGSys.
                                m_Form = New RechteckGSys()
                                m_Form.ReadXml(p_reader)
                            Case "HackenPro_qm"
                                m_HackenPro_qm = Galnelio.Helper.XML.XMLStringToDecimal(p_reader.ReadElementString(), 0)
                            Case "ArrayOfSchienenteilGSys"
                                Try
                                    m_ListeZugehoerigerSchienen = Galnelio.Helper.XML.ReadListFromXML(Of SchienenteilGSys)(p_reader)
                                Catch ex As Exception
                                    m_ListeZugehoerigerSchienen = New List(Of SchienenteilGSys)
                                    Throw
                                End Try
                            Case Else
                                ' Unknown element: Read steps one node into it, so its children
                                ' are examined by this loop too.
                                p_reader.Read()
                        End Select
                    ElseIf Not p_reader.Read() Then
                        Exit Sub
                    End If
                Loop

                p_reader.ReadEndElement()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes only child elements; the enclosing start and end tags come from the caller. A
        ''' Nothing form is left out, and ReadXml then keeps the default RechteckGSys.
        ''' </summary>
        Public Sub WriteXml(p_writer As XmlWriter) Implements IXmlSerializable.WriteXml
            If m_Form IsNot Nothing Then
                p_writer.WriteStartElement("Form")
                m_Form.WriteXml(p_writer)
                p_writer.WriteEndElement()
            End If
            p_writer.WriteElementString("HackenPro_qm", XmlConvert.ToString(m_HackenPro_qm))
            Galnelio.Helper.XML.WriteListToXML(Of SchienenteilGSys)(p_writer, m_ListeZugehoerigerSchienen)
        End Sub

#End Region

#Region "Konstruktor/Destruktor"

        ''' <summary>
        ''' m_Form already holds a new RechteckGSys from its field initializer, which runs before
        ''' this body.
        ''' </summary>
        Public Sub New()
            'Default-Wert setzen
            m_HackenPro_qm = 0
            m_ListeZugehoerigerSchienen = New List(Of SchienenteilGSys)
        End Sub

        Public Sub New( _
                       p_Form As GrafikElementGSys, _
                       p_HackenPro_qm As Decimal, _
                       p_ListeZugehoerigerSchienen As List(Of SchienenteilGSys) _
                       )
            Me.New()
            m_Form = p_Form
            m_HackenPro_qm = p_HackenPro_qm
            m_ListeZugehoerigerSchienen = p_ListeZugehoerigerSchienen
        End Sub

        ''' <summary>
        ''' Shallow copy: the form and the rail list are the same objects as in the source, so the
        ''' copy compares equal to it under Equals.
        ''' </summary>
        Public Overloads Function Copy() As PVmodulTeilGSys
            Dim kopie As PVmodulTeilGSys
            kopie = New PVmodulTeilGSys

            kopie.m_Form = Me.m_Form
            kopie.m_HackenPro_qm = Me.m_HackenPro_qm
            kopie.m_ListeZugehoerigerSchienen = Me.m_ListeZugehoerigerSchienen
            Return kopie
        End Function

#End Region

        ''' <summary>
        ''' Überladener Operator == zum Abgleichen zweier Klassen.
        ''' </summary>
        Public Overloads Shared Function Equals(objA As PVmodulTeilGSys, objB As PVmodulTeilGSys) As Boolean
            If objA Is Nothing And objB Is Nothing Then
                Return True
            End If

            If Not objA Is Nothing And objB Is Nothing Then
                Return False
            End If

            If objA Is Nothing And Not objB Is Nothing Then
                Return False
            End If

            ' The shapes are compared with their own Equals. If they differ, the result is False
            ' without checking the rest.
            If objA.m_Form.Equals(objB.m_Form) Then
                If Not objA.m_HackenPro_qm = objB.m_HackenPro_qm Then
                    Return False
                End If
                ' Reference comparison of the rail lists, as in PVmodulGSys.Equals.
                If Not objA.m_ListeZugehoerigerSchienen.Equals(objB.m_ListeZugehoerigerSchienen) Then
                    Return False
                End If
                'alle Bediungung erfüllt -> verhalten sien gleich
                Return True
            End If


            'Abbruch, wenn die Formen nicht gleich sind
            Return False

        End Function


        ''' <summary>
        ''' Überladener Operator == zum Abgleichen zweier Instanzen.
        ''' </summary>
        Public Overloads Shared Operator =(objA As PVmodulTeilGSys, objB As PVmodulTeilGSys) As Boolean
            ' Delegates to Equals, and <> below returns the opposite result, so the two operators
            ' cannot disagree.
            If Equals(objA, objB) Then
                Return True
            End If
            Return False
        End Operator


        ''' <summary>
        ''' Überladener Operator != zum Vergleichen zweier Instanzen.
        ''' </summary>
        Public Overloads Shared Operator <>(objA As PVmodulTeilGSys, objB As PVmodulTeilGSys) As Boolean
            If Equals(objA, objB) Then
                Return False
            End If
            Return True
        End Operator


        ''' <summary>
        ''' The area comes only from the form. HackenPro_qm plays no part here.
        ''' </summary>
        Public Function getFlaeche_qm() As Decimal
            Return m_Form.getFlaeche_qm
        End Function

    End Class
End Namespace
