' Holds one roof drawing element: an ID, a name, a polygon of corner points, a display flag and a
' selection flag. Shared Equals compares the fields, and Copy and CopyTo duplicate them.
' getLinkeUntereEckeBezogenAufUntenLinks_m and getAbmessungen_mm derive the bounding corner and
' size from the points, and getAbmessungen_mm treats point units as metres by scaling them by 1000
' to millimetres. XML serialization runs through IXmlSerializable: ReadXml walks the child
' elements and hands each one to the overridable ReadXmlSelect. Derived classes add their own
' element names there and pass the rest back to this class.
Option Strict On

Imports System.Xml.Serialization
Imports System.Xml
Imports Dachzeichnungselemente = Galnelio.Dachzeichnung.Data

Namespace Data
    Public Class Item
        Implements IXmlSerializable, IEquatable(Of Item)

        ''' <summary>
        ''' Stays -1 until a constructor or ReadXml sets it.
        ''' </summary>
        Private m_ID As Integer = -1
        Private m_Name As String = String.Empty
        ''' <summary>
        ''' Constructors and Copy store the caller's list reference without copying it, so changes
        ''' made through either reference show up in both items.
        ''' </summary>
        Private m_listeEckpunkteVonLinksUnten_m As New List(Of PointF)

        ''' <summary>
        ''' Defaults to True; constructors without the display parameter keep this value.
        ''' </summary>
        Private m_ItemMitBildDarstellen As Boolean = True
        ''' <summary>
        ''' Not compared by Equals and not carried over by Copy or CopyTo. WriteXml writes it with
        ''' Boolean.ToString, which gives "True" or "False".
        ''' </summary>
        Private m_Selected As Boolean

#Region "Properties"

        Public Property ID() As Integer
            Get
                Return m_ID
            End Get
            Set(value As Integer)
                m_ID = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' Liste der Eckpunkte. 
        ''' Start immer in de rlinken unteren Eceke
        ''' letzter Punkn ist immer identisch mit erstem Punkt
        ''' </summary>
        Public Property ListeEckpunkteVonLinksUnten_m As List(Of PointF)
            Get
                Return m_listeEckpunkteVonLinksUnten_m
            End Get
            Set(value As List(Of PointF))
                m_listeEckpunkteVonLinksUnten_m = value
            End Set
        End Property

        Public Property ItemMitBildDarstellen As Boolean
            Get
                Return m_ItemMitBildDarstellen
            End Get
            Set(value As Boolean)
                m_ItemMitBildDarstellen = value
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return m_Selected
            End Get
            Set(value As Boolean)
                m_Selected = value
            End Set
        End Property

#End Region

#Region "Konstruktoren und Destruktoren"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only the list reference is stored. The caller's list becomes this item's point list.
        ''' </summary>
        Public Sub New(ByVal p_ID As Integer, ByVal p_name As String, ByVal p_listeEckpunkteVonLinksUnten_m As List(Of PointF))
            Me.New()

            m_ID = p_ID
            m_Name = p_name
            m_listeEckpunkteVonLinksUnten_m = p_listeEckpunkteVonLinksUnten_m
        End Sub

        ''' <summary>
        ''' Chains to the three-argument constructor first, so only the display flag is set here.
        ''' </summary>
        Public Sub New(ByVal p_ID As Integer, ByVal p_name As String, ByVal p_listeEckpunkteVonLinksUnten_m As List(Of PointF), ByVal p_ItemMitBildDarstellen As Boolean)
            Me.New(p_ID, p_name, p_listeEckpunkteVonLinksUnten_m)
            m_ItemMitBildDarstellen = p_ItemMitBildDarstellen
        End Sub


#End Region

#Region "Methoden"

        ''' <summary>
        ''' Vergleicht die zwei Dachzeichnungselemente.Item
        ''' </summary>
        Public Overloads Shared Function Equals(p_ObjA As Dachzeichnungselemente.Item, p_ObjB As Dachzeichnungselemente.Item) As Boolean
            ' Two Nothing values count as equal and exactly one Nothing as unequal. Because these
            ' checks run first, the field accesses below never see Nothing.
            If p_ObjA Is Nothing And p_ObjB Is Nothing Then
                Return True
            End If

            If Not p_ObjA Is Nothing And p_ObjB Is Nothing Then
                Return False
            End If

            If p_ObjA Is Nothing And Not p_ObjB Is Nothing Then
                Return False
            End If

            ' Compares ID, name, point list and display flag in that order. Selected takes no
            ' part, so items that differ only in selection are equal.
            If Not p_ObjA.m_ID = p_ObjB.m_ID Then Return False
            If Not p_ObjA.m_Name = p_ObjB.m_Name Then Return False
            If Not Helper.Compare.Equals(p_ObjA.m_listeEckpunkteVonLinksUnten_m, p_ObjB.m_listeEckpunkteVonLinksUnten_m) Then Return False
            If Not p_ObjA.m_ItemMitBildDarstellen = p_ObjB.m_ItemMitBildDarstellen Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Routes IEquatable comparisons to the shared overload, so a Nothing argument returns
        ''' False here.
        ''' </summary>
        Public Overloads Function Equals(p_obj As Dachzeichnungselemente.Item) As Boolean Implements IEquatable(Of Dachzeichnungselemente.Item).Equals
            Return Dachzeichnungselemente.Item.Equals(Me, p_obj)
        End Function

        Public Function Copy() As Dachzeichnungselemente.Item
            ' The new item receives the same list instance, not a copy of it, and its Selected
            ' flag is left at False.
            Return New Dachzeichnungselemente.Item(m_ID, m_Name, m_listeEckpunkteVonLinksUnten_m, Me.ItemMitBildDarstellen)
        End Function

        ''' <summary>
        ''' Kopiert die Werte des Objekts in das neue-
        ''' </summary>
        ''' <param name="r_obj">Referenz auf das Objekt das befüllt werden soll</param>
        Public Sub CopyTo(ByRef r_obj As Object)
            ' Nothing is copied if the target is not an Item, or if this item has no point list.
            ' ItemMitBildDarstellen and Selected are never copied here, so callers set them
            ' separately.
            If (Not TypeOf r_obj Is Dachzeichnungselemente.Item) Then Return
            If ListeEckpunkteVonLinksUnten_m Is Nothing Then
                Return
            End If

            CType(r_obj, Dachzeichnungselemente.Item).ID = ID
            CType(r_obj, Dachzeichnungselemente.Item).Name = Name

            ' Gives the target its own list. PointF is a structure, so each Add below stores a
            ' copy of the point values.
            If ListeEckpunkteVonLinksUnten_m IsNot Nothing Then CType(r_obj, Dachzeichnungselemente.Item).ListeEckpunkteVonLinksUnten_m = New List(Of PointF)

            For Each punkt As PointF In ListeEckpunkteVonLinksUnten_m
                CType(r_obj, Dachzeichnungselemente.Item).ListeEckpunkteVonLinksUnten_m.Add(punkt)
            Next
        End Sub

        ''' <summary>
        ''' Liefert die Koordinate der linken unteren Ecke bezogen auf das Dach
        ''' </summary>
        Public Function getLinkeUntereEckeBezogenAufUntenLinks_m() As PointF
            ' If the list is Nothing or empty, this returns (Single.MaxValue, Single.MaxValue). X
            ' and Y minima are taken independently, which gives the bounding-box corner rather
            ' than a vertex. For example, (0.5,0.8),(1.5,0.2) gives (0.5,0.2).
            Dim minPoint_m As New PointF(Single.MaxValue, Single.MaxValue)

            If Not ListeEckpunkteVonLinksUnten_m Is Nothing Then
                If ListeEckpunkteVonLinksUnten_m.Count > 0 Then
                    For Each punkt As PointF In ListeEckpunkteVonLinksUnten_m
                        If minPoint_m.X > punkt.X Then minPoint_m.X = punkt.X
                        If minPoint_m.Y > punkt.Y Then minPoint_m.Y = punkt.Y
                    Next
                End If
            End If

            Return minPoint_m
        End Function

        ''' <summary>
        ''' Liefert die Abmessungen in MM
        ''' </summary>
        Public Function getAbmessungen_mm() As SizeF
            ' Stays 0×0 when the point list is empty.
            getAbmessungen_mm = New SizeF(0, 0)

            If ListeEckpunkteVonLinksUnten_m.Count > 0 Then
                ' The path is disposed by Using. Its bounds are in point units and are multiplied
                ' by 1000. For example, points spanning 1.2 × 0.04 give 1200 × 40 mm.
                Using myPath As New System.Drawing.Drawing2D.GraphicsPath
                myPath.AddPolygon(ListeEckpunkteVonLinksUnten_m.ToArray)

                With myPath.GetBounds
                    getAbmessungen_mm = New SizeF(CType(.Width * 1000, Single), CType(.Height * 1000, Single))
                End With
                End Using
            End If
        End Function


#End Region

#Region "XML Serialisierung"

        Public Overridable Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            ' Returns Nothing, which is the usual value for IXmlSerializable.GetSchema.
            Return Nothing
        End Function

        Public Overridable Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            ' An empty element is consumed and the fields keep their current values.
            If reader.IsEmptyElement Then
                ' to preserve compatibility with reading existing files
                ' make sure the reader is positioned on the start element.
                reader.ReadElementString()
                Return
            End If

            ' read past the start element
            Dim EltName As String = reader.LocalName
            ' After this call the reader is positioned on the first child node.
            reader.ReadStartElement(EltName)

            ' read the properties
            While Not (reader.LocalName = EltName And reader.NodeType = XmlNodeType.EndElement)
                ' The loop ends at the end tag named like the start tag. Each element goes to the
                ' overridable ReadXmlSelect, so a derived class's names are checked before this
                ' class's names. Elements that no class claims are skipped with ReadElementString.
                If reader.NodeType = XmlNodeType.Element Then
                    If Not ReadXmlSelect(reader) Then
                        ' the next element is not handled by this class and its derived ones
                        ' read past the element and all its child elements
                        ' this assumes the property element matches the property
                        reader.ReadElementString()
                    End If
                Else
                    ' Text, whitespace and other non-element nodes are stepped over. If the stream
                    ' ends, the method returns without reading an end element.
                    If Not reader.Read() Then Return
                End If
            End While

            ' read past the end element
            reader.ReadEndElement()
        End Sub

        ''' <summary>
        ''' Returns True only after it has consumed the element. On False the reader is left on the
        ''' element so that ReadXml can skip it.
        ''' </summary>
        Public Overridable Function ReadXmlSelect(ByVal reader As System.Xml.XmlReader) As Boolean
            ' analyze the next element
            Select Case reader.LocalName
                Case "ID"
                    ' XmlConvert uses the invariant format that WriteXml produces.
                    m_ID = XmlConvert.ToInt32(reader.ReadElementString)

                Case "Name"
                    m_Name = reader.ReadElementString

                Case "ListeEckpunkteVonLinksUnten_m"
                    ' Helper.XML.XMLtoPointFArray reads the whole point element and replaces the
                    ' list.
                    m_listeEckpunkteVonLinksUnten_m = Helper.XML.XMLtoPointFArray(reader)

                Case "ItemMitBildDarstellen"
                    m_ItemMitBildDarstellen = XmlConvert.ToBoolean(reader.ReadElementString)

                Case "Selected"
                    ' Selected is written with Boolean.ToString, so it is read through the helper
                    ' rather than XmlConvert.ToBoolean.
                    m_Selected = Helper.XML.XMLStringToBoolean(reader.ReadElementString)

                Case Else
                    ' the next element is not handled by this class
                    Return False

            End Select

            ' a XML element was handled
            Return True
        End Function

        ''' <summary>
        ''' Reading matches elements by name, so this write order is not required for reading back.
        ''' </summary>
        Public Overridable Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            'handle the writing events
            writer.WriteElementString("ID", XmlConvert.ToString(m_ID))

            writer.WriteElementString("Name", m_Name)

            writer.WriteElementString("Selected", m_Selected.ToString)

            ' The element is omitted when the list is Nothing. Reading such XML leaves the initial
            ' empty list in place.
            If m_listeEckpunkteVonLinksUnten_m IsNot Nothing Then
                writer.WriteStartElement("ListeEckpunkteVonLinksUnten_m")
                Helper.XML.AddPointFArrayToXML(writer, m_listeEckpunkteVonLinksUnten_m.ToArray)
                writer.WriteEndElement()
            End If

            writer.WriteElementString("ItemMitBildDarstellen", XmlConvert.ToString(m_ItemMitBildDarstellen))
        End Sub

#End Region

    End Class
End Namespace
