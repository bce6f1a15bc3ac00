' An abstract base for graphic shapes described by up to four corner points A–D and a decimal
' Hacken_pro_qm, serialised by hand through IXmlSerializable. WriteXml writes each point only when
' it is set and always writes Hacken_pro_qm. ReadXml accepts these children in any order and steps
' past unknown elements. Area, corner count, containment and centroid return neutral defaults that
' subclasses may override. Equals passes the comparison to DreieckGSys or RechteckGSys logic only
' when both objects have exactly that type.
Imports System.Xml.Serialization

Namespace GSysDatas
Public MustInherit Class GrafikElementGSys
    Implements IXmlSerializable
    Private m_PunktA As PunktGSys
    Private m_PunktB As PunktGSys
    Private m_PunktC As PunktGSys
    Private m_PunktD As PunktGSys
    Private m_Hacken_pro_qm As Decimal

    ''' <summary>
    ''' Every point starts as Nothing and Hacken_pro_qm starts at 0 until it is set or read.
    ''' </summary>
    Protected Sub New()

    End Sub

    Public Overridable Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
        ' No schema is supplied; serialisation relies only on ReadXml and WriteXml.
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the wrapper element and all of its children. Any exception is passed on to the
    ''' caller.
    ''' </summary>
    Public Overridable Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
        Try
            ' An empty wrapper is consumed so the reader moves past it, and every property keeps
            ' its current value.
            If reader.IsEmptyElement Then
                reader.ReadElementString()
                Exit Sub
            End If

            reader.MoveToContent()

            ' The wrapper's name is kept so the loop can stop at its matching end tag.
            Dim parentElement As String = reader.LocalName

            reader.ReadStartElement(parentElement)

            Do Until (reader.LocalName = parentElement And reader.NodeType = System.Xml.XmlNodeType.EndElement)
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    Select Case reader.LocalName
                        Case "PunktA"
                            Me.PunktA = New PunktGSys()
                            ' PunktGSys.ReadXml must consume the whole PunktA element; otherwise
                            ' the loop would see the point's inner nodes next.
                            Me.PunktA.ReadXml(reader)
                        Case "PunktB"
                            Me.PunktB = New PunktGSys()
                            Me.PunktB.ReadXml(reader)
                        Case "PunktC"
                            Me.PunktC = New PunktGSys()
                            Me.PunktC.ReadXml(reader)
                        Case "PunktD"
                            Me.PunktD = New PunktGSys()
                            Me.PunktD.ReadXml(reader)
                        Case "Hacken_pro_qm"
                            Me.Hacken_pro_qm = Galnelio.Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                        Case Else
                            ' Read moves on by only one node, so the children of an unknown
                            ' element are walked by this same loop, one node at a time.
                            reader.Read()

                    End Select
                Else
                    ' If the input ends before the closing tag, the method returns without calling
                    ' ReadEndElement.
                    If Not reader.Read() Then Exit Sub
                End If
            Loop

            ' Consumes the wrapper's end tag and leaves the reader on the node that follows it.
            reader.ReadEndElement()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes only the child elements; the wrapper element itself comes from the caller.
    ''' </summary>
    Public Overridable Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
        If Me.PunktA IsNot Nothing Then
            writer.WriteStartElement("PunktA")
            Me.PunktA.WriteXml(writer)
            writer.WriteEndElement()
        End If
        If Me.PunktB IsNot Nothing Then
            writer.WriteStartElement("PunktB")
            Me.PunktB.WriteXml(writer)
            writer.WriteEndElement()
        End If
        If Me.PunktC IsNot Nothing Then
            writer.WriteStartElement("PunktC")
            Me.PunktC.WriteXml(writer)
            writer.WriteEndElement()
        End If
        If Me.PunktD IsNot Nothing Then
            writer.WriteStartElement("PunktD")
            Me.PunktD.WriteXml(writer)
            writer.WriteEndElement()
        End If
        ' XmlConvert writes the value without culture formatting; e.g. 2.5 is always written as
        ' "2.5".
        writer.WriteElementString("Hacken_pro_qm", System.Xml.XmlConvert.ToString(Me.Hacken_pro_qm))
    End Sub

    ''' <summary>
    ''' PunktA ist der Punkt mit den kleinsten X- und kleinste Y-Koordinate
    ''' </summary>
    Public Property PunktA() As PunktGSys
        Get
            Return m_PunktA
        End Get
        Set(ByVal Wert As PunktGSys)
            m_PunktA = Wert
        End Set
    End Property

    Public Property PunktB() As PunktGSys
        Get
            Return m_PunktB
        End Get
        Set(ByVal Wert As PunktGSys)
            m_PunktB = Wert
        End Set
    End Property
    ''' <summary>
    ''' PunktC ist der Punkt mit grösste X- und grösste Y-Koordinate
    ''' </summary>
    Public Property PunktC() As PunktGSys
        Get
            Return m_PunktC
        End Get
        Set(ByVal Wert As PunktGSys)
            m_PunktC = Wert
        End Set
    End Property
    ''' <summary>
    ''' PunktD ist der Punkt mit grösste x- und kleinste y-Koordinate
    ''' </summary>
    Public Property PunktD() As PunktGSys
        Get
            Return m_PunktD
        End Get
        Set(ByVal Wert As PunktGSys)
            m_PunktD = Wert
        End Set
    End Property

    Public Property Hacken_pro_qm() As Decimal
        Get
            Return m_Hacken_pro_qm
        End Get
        Set(ByVal Wert As Decimal)
            m_Hacken_pro_qm = Wert
        End Set
    End Property

    ''' <summary>
    ''' The base shape reports 0 corners, contains no point, has an area of 0 and has a new default
    ''' PunktGSys as its centroid.
    ''' </summary>
    Public Overridable Function getAnzahlEcken() As Integer
        Return 0
    End Function

    Public Overridable Function enthaeltPunkt(ByVal p_Punkt As PunktGSys) As Boolean
        Return False
    End Function

    Public Overridable Function getFlaeche_qm() As Decimal
        Return 0
    End Function

    Public Overridable Function getSchwerpunkt() As PunktGSys
        Return New PunktGSys
    End Function

    Public Overridable Overloads Function Equals(ByVal obj As Object) As Boolean
        ' obj must not be Nothing, because GetType is called on it. The exact-type checks make a
        ' subclass instance, or mixed types, fall through to False.
        If obj.GetType.Equals(GetType(DreieckGSys)) AndAlso Me.GetType.Equals(GetType(DreieckGSys)) Then
            Dim GrafikElement1 As DreieckGSys = Me
            Dim GrafikElement2 As DreieckGSys = obj
            Return GrafikElement1.Equals(GrafikElement2)
        ElseIf obj.GetType.Equals(GetType(RechteckGSys)) AndAlso Me.GetType.Equals(GetType(RechteckGSys)) Then
            Dim GrafikElement1 As RechteckGSys = Me
            Dim GrafikElement2 As RechteckGSys = obj
            ' Rectangles are compared through the shared two-argument RechteckGSys.Equals rather
            ' than an instance call.
            Return RechteckGSys.Equals(GrafikElement1, GrafikElement2)
        End If

        Return False
    End Function

End Class
End Namespace
