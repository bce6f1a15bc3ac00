Imports Galnelio
Imports Galnelio.Helper.XML

''' <summary>
''' Stellt allgemeine Daten zum Gestellsystem bereit
''' </summary>
''' <history>
''' 26.01.2010 -  initial release
''' </history>
Public Class BasisDatenGestellsystem
    Implements System.Xml.Serialization.IXmlSerializable

#Region "Attribute"

    'Hersteller Name
    Private m_Hersteller As String = String.Empty
    'Name des Gestellsystems
    Private m_Name As String
    'Art des Gestellsystems
    Private m_GestellsystemTyp As Typ.ArtGSys = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM
    'Klemmabstand in mm
    Private m_Klemmabstand_mm As Decimal = 0
    'Anstand zwischen Modulreienn in mm
    Private m_AbstandZwischenModulreihen_mm As Decimal = 0
    'Toleranz horizontal
    Private m_ToleranzHorizontal_mm As Decimal = 0
    'Toleranz vertikal
    Private m_ToleranzVertikal_mm As Decimal = 0
    'Masimallänge der Schiene in mm bis zur Dehnungsfuge
    Private m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm As Decimal = 20000
    '5.3.5 Damit die Module in jedem Fall geklemmt oder geschraubt werden können, muss der
    '•   Mindestabstand zwischen Ende der Schiene und Mitte des ersten Befestigungspunktes mindestens
    '    100 mm betragen. Bei kleinerem Abstand wird die erforderliche Standsicherheit nicht eingehalten.
    Private m_Endklemmabstand_mm As Decimal = 0

#End Region 'Attribute

    Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
        Return Nothing
    End Function


    ''' <summary>
    ''' The attributes are read first because an empty element is consumed below, and after that
    ''' the reader no longer stands on them. A missing attribute leaves the field as Nothing.
    ''' </summary>
    Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
        Try
            If reader.HasAttributes Then
                m_Hersteller = reader.GetAttribute("Hersteller")
                m_Name = reader.GetAttribute("Name")
            End If
            ' A self-closing element carries only attributes, so the numeric fields and the
            ' type keep their current values.
            If reader.IsEmptyElement Then
                reader.ReadElementString()
                Exit Sub
            End If

            reader.MoveToContent()
            ' The element name is taken from the input, not fixed, so the loop below ends at
            ' the closing tag of whatever element the reader was on.
            Dim Name = reader.LocalName
            reader.ReadStartElement(Name)
            ' The elements are matched by name, not position, so the order written by WriteXml
            ' does not matter when reading.
            While Not (reader.LocalName = Name And reader.NodeType = Xml.XmlNodeType.EndElement)
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    Select Case reader.LocalName()
                        Case "Klemmabstand_mm"
                            ' The written values come from XmlConvert.ToString, which does not
                            ' depend on the culture: 1250.5 is always written as "1250.5",
                            ' never "1250,5".
                            m_Klemmabstand_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "Endklemmabstand_mm"
                            m_Endklemmabstand_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "AbstandZwischenModulreihen_mm"
                            m_AbstandZwischenModulreihen_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "ToleranzHorizontal_mm"
                            m_ToleranzHorizontal_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "ToleranzVertikal_mm"
                            m_ToleranzVertikal_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm"
                            m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm = XMLStringToDecimal(reader.ReadElementString(), 0D)
                        Case "GestellsystemTyp"
                            ' A new ArtGSys object replaces the current one, so no other
                            ' holder of the old reference sees the loaded value.
                            m_GestellsystemTyp = New Typ.ArtGSys()
                            m_GestellsystemTyp.ReadXml(reader)
                        Case Else
                            ' Unknown elements are stepped over one node at a time, so extra
                            ' elements in a file do not stop the known ones from loading.
                            reader.Read()
                    End Select
                ElseIf Not reader.Read Then
                    Exit Sub
                End If
            End While
            ' The closing tag is consumed so the caller's reader ends up after this element.
            reader.ReadEndElement()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
        ' The element name is written here, while ReadXml takes whatever name it finds. Output
        ' from WriteXml can be read back by ReadXml, but the names need not match in the other
        ' direction.
        writer.WriteStartElement("BasisDatenGestellsystem")
        writer.WriteAttributeString("Hersteller", m_Hersteller)
        writer.WriteAttributeString("Name", m_Name)
        writer.WriteElementString("Klemmabstand_mm", Xml.XmlConvert.ToString(m_Klemmabstand_mm))
        writer.WriteElementString("Endklemmabstand_mm", Xml.XmlConvert.ToString(m_Endklemmabstand_mm))
        writer.WriteElementString("AbstandZwischenModulreihen_mm", Xml.XmlConvert.ToString(m_AbstandZwischenModulreihen_mm))
        writer.WriteElementString("ToleranzHorizontal_mm", Xml.XmlConvert.ToString(m_ToleranzHorizontal_mm))
        writer.WriteElementString("ToleranzVertikal_mm", Xml.XmlConvert.ToString(m_ToleranzVertikal_mm))
        writer.WriteElementString("MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm", Xml.XmlConvert.ToString(m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm))
        ' With no type set, the element is left out. On reading, the field then keeps its
        ' value from before, which is EINLAGIG_KLEMMSYSTEM for a new instance.
        If Not m_GestellsystemTyp Is Nothing Then
            writer.WriteStartElement("GestellsystemTyp")
            m_GestellsystemTyp.WriteXml(writer)
            writer.WriteEndElement()
        End If
        writer.WriteEndElement()
    End Sub

#Region "Eigenschaften"

    ''' <summary>
    ''' Gib den Hersteller des Gestellsystems zurück bzw. legt diesen fest
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Property Hersteller() As String
        Get
            Return m_Hersteller
        End Get
        Set(ByVal value As String)
            m_Hersteller = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt den Namen des Gestellsystems zurück bzw. legt diesen fest
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt den Typ des Gestellsystems zurück bzw. legt diesen fest
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Property GestellsystemTyp() As Typ.ArtGSys
        Get
            Return m_GestellsystemTyp
        End Get
        Set(ByVal value As Typ.ArtGSys)
            m_GestellsystemTyp = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt den Klemmabstand in mm zurück bzw. legt diesen fest
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Property Klemmabstand_mm() As Decimal
        Get
            Return m_Klemmabstand_mm
        End Get
        Set(ByVal value As Decimal)
            m_Klemmabstand_mm = value
        End Set
    End Property

    ''' <summary>
    '''  Gibt den vorgeschriebenen Abstand zwischen Modulreihen in mm zurück bzw. legt diesen fest
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Property AbstandZwischenModulreihen_mm() As Decimal
        Get
            Return m_AbstandZwischenModulreihen_mm
        End Get
        Set(ByVal value As Decimal)
            m_AbstandZwischenModulreihen_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt die Vertikale Toleranz in mm zurück bzw. legt diese fest
    ''' </summary>
    ''' <history>
    ''' 13.12.2010 -  initial release
    ''' </history>
    Public Property ToleranzVertikal_mm() As Decimal
        Get
            Return m_ToleranzVertikal_mm
        End Get
        Set(ByVal value As Decimal)
            m_ToleranzVertikal_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt die horizontale Toleranz in mm zurück bzw. legt diese fest
    ''' </summary>
    ''' <history>
    ''' 13.12.2010 -  initial release
    ''' </history>
    Public Property ToleranzHorizontal_mm() As Decimal
        Get
            Return m_ToleranzHorizontal_mm
        End Get
        Set(ByVal value As Decimal)
            m_ToleranzHorizontal_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt die maximal zulässige Länge der Schienen bis zur Dehnungsfuge zurück bzw. legt diese fest
    ''' </summary>
    ''' <history>
    ''' 5.12.2010 -  initial release
    ''' </history>
    Public Property MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm() As Decimal
        Get
            Return m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm
        End Get
        Set(ByVal value As Decimal)
            m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt den Minmestabstand des Halters von derZuschiittkannte
    ''' </summary>
    ''' <history>
    ''' 07.02.2011 - initial versioN
    ''' </history>
    Public Property Endklemmabstand_mm() As Decimal
        Get
            Return m_Endklemmabstand_mm
        End Get
        Set(ByVal value As Decimal)
            m_Endklemmabstand_mm = value
        End Set
    End Property

#End Region

#Region "CTor"
    ''' <summary>
    ''' Aufgrund der Serialisierung erforderlich!
    ''' </summary>
    ''' <history>
    ''' 19.12.2010 -  initial release
    ''' </history>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Erzeugt eine neue Instanz der Basisdaten des Gestellsystems
    ''' </summary>
    ''' <param name="p_Hersteller">Leerstring wenn es sich um ein eigenes Gestell handelt</param>
    ''' <param name="p_Name">Name des Gestells</param>
    ''' <param name="p_GestellsystemTyp">Herstellertyp des Gestellsystems</param>
    ''' <param name="p_Klemmabstand_mm">Klemmbstand zwischen zwei Gestellen in mm</param>
    ''' <param name="p_AnstandZwischenModulreihen_mm">Anstand zwischen Modulreihen in mm</param>
    ''' <param name="p_ToleranzHorizontal_mm">Toleranz in der Horizaontalen</param>
    ''' <param name="p_ToleranzVertikal_mm">Toleranz in der Vertikalen</param>
    ''' <param name="p_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm">Maxsimale Schienenlänge bis zur Dehnungsfuge</param>
    ''' <param name="p_Endklemmabstand_mm">Minmestabstand des Halters von derZuschiittkannte</param>
    ''' <history>
    ''' 25.01.2010 -  initial release
    ''' 24.12.2010    Klemmabstand_mm
    ''' 29.01.2011    p_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm
    ''' 7.2.2011      p_Endklemmabstand_mm
    ''' </history>
    Public Sub New(ByVal p_Hersteller As String, _
                   ByVal p_Name As String, _
                   ByVal p_GestellsystemTyp As Typ.ArtGSys, _
                   ByVal p_Klemmabstand_mm As Decimal, _
                   ByVal p_AnstandZwischenModulreihen_mm As Decimal, _
                   ByVal p_ToleranzHorizontal_mm As Decimal, _
                   ByVal p_ToleranzVertikal_mm As Decimal, _
                   ByVal p_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm As Decimal, _
                   ByVal p_Endklemmabstand_mm As Decimal)

        Me.New()
        m_Hersteller = p_Hersteller
        m_Name = p_Name
        m_GestellsystemTyp = p_GestellsystemTyp
        m_Klemmabstand_mm = p_Klemmabstand_mm
        m_AbstandZwischenModulreihen_mm = p_AnstandZwischenModulreihen_mm
        m_ToleranzHorizontal_mm = p_ToleranzHorizontal_mm
        m_ToleranzVertikal_mm = p_ToleranzVertikal_mm
        m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm = p_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm
        m_Endklemmabstand_mm = p_Endklemmabstand_mm
    End Sub

#End Region 'CTor

#Region "Methoden"

    ''' <summary>
    ''' Erzeuge eine kopie dieser Instanz
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Function Copy() As BasisDatenGestellsystem
        ' The ArtGSys reference is passed on as it is, so the copy and the original share one
        ' type object. Changing it through one changes it for both.
        Return New BasisDatenGestellsystem(m_Hersteller, _
                                           m_Name, _
                                           m_GestellsystemTyp, _
                                           m_Klemmabstand_mm, _
                                           m_AbstandZwischenModulreihen_mm, _
                                           m_ToleranzHorizontal_mm, _
                                           m_ToleranzVertikal_mm, _
                                           m_MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm, _
                                           m_Endklemmabstand_mm)
    End Function

    ''' <summary>
    ''' Überprüft ob zwei Instanzen von <see cref="BasisDatenGestellsystem">BasisDatenGestellsystem</see> identisch sind.
    ''' </summary>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' 7.2.2011      vergleich m_Endklemmabstand_mm
    ''' </history>
    Public Overloads Shared Function Equals(ByVal objA As BasisDatenGestellsystem, ByVal objB As BasisDatenGestellsystem) As Boolean
        ' The three checks cover every case with Nothing. Past them, both objA and objB are
        ' set. Two Nothing instances count as equal.
        If objA Is Nothing And objB Is Nothing Then
            Return True
        End If
        If objA IsNot Nothing And objB Is Nothing Then
            Return False
        End If
        If objA Is Nothing And objB IsNot Nothing Then
            Return False
        End If

        ' In Visual Basic, a string comparison treats Nothing like an empty string. A
        ' Hersteller of Nothing therefore equals a Hersteller of "".
        If objA.Hersteller <> objB.Hersteller Then
            Return False
        End If
        If objA.Name <> objB.Name Then
            Return False
        End If
        If Not Typ.ArtGSys.Equals(objA.GestellsystemTyp, objB.GestellsystemTyp) Then
            Return False
        End If
        ' Decimal comparison ignores trailing zeros, so 500.0 and 500 count as equal.
        If objA.Klemmabstand_mm <> objB.Klemmabstand_mm Then
            Return False
        End If
        If objA.AbstandZwischenModulreihen_mm <> objB.AbstandZwischenModulreihen_mm Then
            Return False
        End If
        If objA.ToleranzHorizontal_mm <> objB.ToleranzHorizontal_mm Then
            Return False
        End If
        If objA.ToleranzVertikal_mm <> objB.ToleranzVertikal_mm Then
            Return False
        End If
        If objA.MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm <> objB.MaximaleSchienenLaengeBisDehungsfungenunterbgrechung_mm Then
            Return False
        End If
        ' The field is compared directly. It holds the same value that the Endklemmabstand_mm
        ' property returns.
        If objA.m_Endklemmabstand_mm <> objB.m_Endklemmabstand_mm Then
            Return False
        End If

        Return True
    End Function

#End Region 'Methoden

#Region "Situative Methoden"

    ''' <summary>
    ''' überladenen Operator für Erweiterte Gleichheitsoperation 
    ''' </summary>
    ''' <param name="objA">Instanz A</param>
    ''' <param name="objB">Instanz B</param>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Overloads Shared Operator =(ByVal objA As BasisDatenGestellsystem, ByVal objB As BasisDatenGestellsystem) As Boolean
        ' This calls the shared two-argument Equals, so a comparison with Nothing returns a
        ' result instead of throwing.
        If Equals(objA, objB) Then
            Return True
        End If
        Return False
    End Operator

    ''' <summary>
    ''' überladenen Operator für Erweiterte Ungleichheitsoperation 
    ''' </summary>
    ''' <param name="objA">Instanz A</param>
    ''' <param name="objB">Instanz B</param>
    ''' <history>
    ''' 26.01.2010 -  initial release
    ''' </history>
    Public Overloads Shared Operator <>(ByVal objA As BasisDatenGestellsystem, ByVal objB As BasisDatenGestellsystem) As Boolean
        ' This is the exact negation of the = operator, so both operators always agree for the
        ' same pair.
        If Equals(objA, objB) Then
            Return False
        End If
        Return True
    End Operator

#End Region
End Class
