' Describes a point on the roof as an Item with a one-element corner list, extended by a selection
' flag and IDs for a Modulfeld, a rafter and a roof beam. move shifts the point by replacing its
' list. Copy fills a new instance through Item.CopyTo and then sets the extra fields. The XML
' methods chain to Item: WriteXml writes the base elements first, and ReadXmlSelect checks its own
' names before handing over to Item.ReadXmlSelect. The equality methods compare only the Item
' fields.
Option Strict On

Imports System.Xml.Serialization
Imports System.Xml
Imports Dachzeichnungselemente = Galnelio.Dachzeichnung.Data

Namespace Data
    Public Class RafterPoint
        Inherits Item

        ''' <summary>
        ''' Hides Item's own m_Selected field and Selected property. Item.WriteXml writes the base
        ''' field as "Selected", and this class then writes a second "Selected". On reading, this
        ''' class's ReadXmlSelect catches both, so the later one, from this class, lands here and
        ''' the base field stays False.
        ''' </summary>
        Private m_Selected As Boolean
        ''' <summary>
        ''' These IDs default to -1 until they are set or read.
        ''' </summary>
        Private m_ModulfeldId As Integer = -1
        Private m_RafterId As Integer = -1
        Private m_RoofbeamId As Integer = -1

        Public Overrides Function GetSchema() As System.Xml.Schema.XmlSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Uses the same element loop as Item.ReadXml. The Catch rethrows the exception unchanged.
        ''' </summary>
        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)
            Try
                If reader.IsEmptyElement Then
                    ' to preserve compatibility with reading existing files
                    ' make sure the reader is positioned on the start element.
                    reader.ReadElementString()
                    Return
                End If

                ' read past the start element
                Dim EltName As String = reader.LocalName
                reader.ReadStartElement(EltName)

                ' read the properties
                While Not (reader.LocalName = EltName And reader.NodeType = XmlNodeType.EndElement)
                    If reader.NodeType = XmlNodeType.Element Then
                        If Not ReadXmlSelect(reader) Then
                            ' the next element is not handled by this class and its derived ones
                            ' read past the element and all its child elements
                            ' this assumes the property element matches the property
                            reader.ReadElementString()
                        End If
                    Else
                        If Not reader.Read() Then Return
                    End If
                End While

                ' read past the end element
                reader.ReadEndElement()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Checks this class's element names first and passes any other element to
        ''' Item.ReadXmlSelect.
        ''' </summary>
        Public Overrides Function ReadXmlSelect(ByVal reader As System.Xml.XmlReader) As Boolean
            ' analyze the next element
            Select Case reader.LocalName
                Case "Selected"
                    m_Selected = Helper.XML.XMLStringToBoolean(reader.ReadElementString)

                Case "ModulFeldId"
                    m_ModulfeldId = XmlConvert.ToInt32(reader.ReadElementString)

                Case "SparrenId"
                    m_RafterId = XmlConvert.ToInt32(reader.ReadElementString)

                Case "PfetteId"
                    m_RoofbeamId = XmlConvert.ToInt32(reader.ReadElementString)

                Case Else
                    ' the next element is not handled by this class
                    Return MyBase.ReadXmlSelect(reader)

            End Select

            ' a XML element was handled
            Return True
        End Function

        ''' <summary>
        ''' Writes the Item elements first, then the four elements of this class.
        ''' </summary>
        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
            ' get the base properties
            MyBase.WriteXml(writer)

            ' handle the writing events
            writer.WriteElementString("Selected", XmlConvert.ToString(m_Selected))
            writer.WriteElementString("ModulFeldId", XmlConvert.ToString(m_ModulfeldId))
            writer.WriteElementString("SparrenId", XmlConvert.ToString(m_RafterId))
            writer.WriteElementString("PfetteId", XmlConvert.ToString(m_RoofbeamId))
        End Sub

        Public Property Selected() As Boolean
            Get
                Return m_Selected
            End Get
            Set(value As Boolean)
                m_Selected = value
            End Set
        End Property

        Public Property ModulfeldId() As Integer
            Get
                Return m_ModulfeldId
            End Get
            Set(value As Integer)
                m_ModulfeldId = value
            End Set
        End Property

        Public Property RafterId() As Integer
            Get
                Return m_RafterId
            End Get
            Set(value As Integer)
                m_RafterId = value
            End Set
        End Property

        Public Property RoofbeamId() As Integer
            Get
                Return m_RoofbeamId
            End Get
            Set(value As Integer)
                m_RoofbeamId = value
            End Set
        End Property

        ''' <summary>
        ''' Moves the point
        ''' </summary>
        Public Sub move(ByVal p_x_offset_m As Decimal, ByVal p_y_offset_m As Decimal)
            ' Does nothing for a missing or empty list.
            If (ListeEckpunkteVonLinksUnten_m Is Nothing OrElse ListeEckpunkteVonLinksUnten_m.Count = 0) Then Return

            ' A new list replaces the reference, so holders of the old list see no change. For
            ' example, (1.0,2.0) offset by (0.5,-0.25) becomes (1.5,1.75).
            Dim newListeEckpunkteVonLinksUnten_m As New List(Of PointF)
            For Each Point As PointF In ListeEckpunkteVonLinksUnten_m
                newListeEckpunkteVonLinksUnten_m.Add(New PointF(Point.X + Convert.ToSingle(p_x_offset_m), Point.Y + Convert.ToSingle(p_y_offset_m)))
            Next
            ListeEckpunkteVonLinksUnten_m = newListeEckpunkteVonLinksUnten_m
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates a list with a single point. The Decimal coordinates are converted to Single.
        ''' </summary>
        Public Sub New(ByVal pId As Integer, ByVal pX As Decimal, ByVal pY As Decimal, ByVal pSelected As Boolean)
            MyBase.New()

            ID = pId
            ListeEckpunkteVonLinksUnten_m = New List(Of PointF)
            ListeEckpunkteVonLinksUnten_m.Add(New PointF(Convert.ToSingle(pX), Convert.ToSingle(pY)))
            Me.Selected = pSelected
        End Sub

        ''' <summary>
        ''' Vergleicht die zwei RafterPoints
        ''' </summary>
        Public Overloads Function equals(p_Obj As Object) As Boolean
            If p_Obj Is Nothing Then
                Return False
            End If

            ' Only RafterPoint instances can be equal; any other object, including a plain Item,
            ' gives False.
            If TypeOf p_Obj Is RafterPoint Then
                Return RafterPoint.equals(Me, CType(p_Obj, RafterPoint))
            End If

            Return False
        End Function

        ''' <summary>
        ''' Vergleicht die zwei RafterPoints
        ''' </summary>
        Public Overloads Shared Function equals(objA As RafterPoint, objB As RafterPoint) As Boolean
            ' Only Item's fields are compared, so the three IDs and Selected are ignored. Two
            ' Nothing arguments are equal.
            If Not Dachzeichnungselemente.Item.Equals(CType(objA, Dachzeichnungselemente.Item), CType(objB, Dachzeichnungselemente.Item)) Then Return False

            Return True
        End Function

        Public Shadows Function Copy() As RafterPoint
            ' CopyTo supplies the ID, the name and a new point list. If this point has no list,
            ' CopyTo copies nothing, so the copy keeps ID -1 and an empty name, but the lines
            ' below still run.
            Dim newObj As New RafterPoint
            CopyTo(CObj(newObj))
            ' Set here because CopyTo does not copy the display flag.
            newObj.ItemMitBildDarstellen = ItemMitBildDarstellen
            newObj.m_Selected = m_Selected
            newObj.m_ModulfeldId = m_ModulfeldId
            newObj.m_RafterId = m_RafterId
            newObj.m_RoofbeamId = m_RoofbeamId
            Return newObj
        End Function

    End Class
End Namespace
