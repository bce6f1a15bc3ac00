Imports Galnelio.Serialisation
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Klasse die eine Lizenz beinhaltet und diese serialisierbar macht
''' </summary>
''' <remarks></remarks>
Partial Public Class Lizenz
    Implements System.Xml.Serialization.IXmlSerializable
    Implements System.IEquatable(Of Lizenz)

    ''' <summary>
    ''' Shared serializer used by toFile and both fromFile overloads to encrypt and compress or to
    ''' decrypt and decompress, so every Lizenz instance reads and writes files with the same key,
    ''' initialisation vector and encoding.
    ''' </summary>
    Private Shared m_ser As Serialisation.Serialisation

    ''' <summary>
    ''' The shared constructor runs once, before the first instance is created or any shared member
    ''' is used, so m_ser is always set before toFile or fromFile run.
    ''' </summary>
    Shared Sub New()
        ' Schlüssel und Initialisierungsvektor hier eintragen
        Dim key As Byte()
        ' 24 bytes is a three-key TripleDES key length; the 8-byte array below matches the
        ' TripleDES block size that the initialisation vector needs.
        key = New Byte(23) {}

        Dim b As Byte()
        b = New Byte(7) {}
        ' UTF-8 is handed in here and read back through m_ser.Encoding by toFile and fromFile, so
        ' writing and reading use the same text encoding.
        m_ser = Serialisation.Serialisation.create(key, b, New TripleDESCryptoServiceProvider(), 1024, Encoding.UTF8)
    End Sub

#Region "Variablen-Deklarationen"
    Private m_SoftwareName As String
    Private m_MaxSoftwareVersion As String
    Private m_SoftwareVersion As String
    ''' <summary>
    ''' setLevel rejects negatives and the SoftwareLevel getter clamps them to 0, but ReadXml stores
    ''' whatever integer the XML holds.
    ''' </summary>
    Private m_SoftwareLevel As Integer

    Private m_UpdateBerechtigt As Boolean
    ''' <summary>
    ''' Set to Now in the constructor; WriteXml and ReadXml handle it in UTC mode, so after a round
    ''' trip it holds a UTC value.
    ''' </summary>
    Private m_AktualisierungsDatum As Date

    Private m_ServerAntwort As String
    Private m_Seriennummer As String

    ' beinhaltet folgende check-Daten
    Private m_Win32_Processor_ProcessorId As String
    ''' <summary>
    ''' Together with the processor id and the volume serial number, this value is compared in
    ''' Equals and passed to the native validity check.
    ''' </summary>
    Private m_Win32_BaseBoard_SerialNumber As String
    Private m_Win32_LogicalDisk_VolumeSerialNumber As String

    ''' <summary>
    ''' Native entry point reached by both isValid overloads; with default DllImport settings the
    ''' strings marshal as ANSI and the Boolean return as a 4-byte Win32 BOOL.
    ''' </summary>
    <DllImport("Galnelio.LizenzKey.dll", EntryPoint:="isValid")> Private Shared Function isValidCheckInC(ByVal p_Key As String, ByVal p_Seriennummer As String, ByVal p_Win32_Processor_ProcessorId As String, ByVal p_Win32_BaseBoard_SerialNumber As String, ByVal p_Win32_LogicalDisk_VolumeSerialNumber As String) As Boolean
    End Function

#End Region

#Region "XML Serialisieren"

    Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
        ' Returning Nothing is the usual IXmlSerializable answer when no schema is supplied.
        Return Nothing
    End Function

    ''' <summary>
    ''' Expects the reader positioned on the wrapper start element, as createFromXMLmemoryStream
    ''' leaves it after MoveToContent; fields whose elements are absent keep their constructor
    ''' defaults.
    ''' </summary>
    Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
        Dim MyParentElement As String
        Dim MyType As String
        Try
            ' An empty wrapper such as <Lizenz /> has no end tag, so it is consumed here and all
            ' fields keep their defaults.
            If reader.IsEmptyElement Then
                reader.ReadElementString()
                Return
            End If

            ' Any wrapper name is accepted, because the name is taken from the reader rather than
            ' checked against a fixed value.
            MyParentElement = reader.LocalName
            reader.ReadStartElement(MyParentElement)
            ' The child element that holds the software name is also called "Lizenz", and so is
            ' the wrapper toXMLmemoryStream writes, so the loop ends only on an end element of
            ' that name; the child's start tag cannot stop it.
            Do While Not ((reader.LocalName = MyParentElement) And (reader.NodeType = XmlNodeType.EndElement))
                If reader.NodeType = XmlNodeType.Element Then
                    MyType = reader.LocalName
                    Select Case MyType
                        ' The element "Lizenz" carries the software name, matching the name
                        ' WriteXml uses for m_SoftwareName.
                        Case "Lizenz"
                            m_SoftwareName = reader.ReadElementString()
                        Case "SoftwareVersion"
                            m_SoftwareVersion = reader.ReadElementString()
                        Case "MaxSoftware"
                            m_MaxSoftwareVersion = reader.ReadElementString()
                        Case "SoftwareLevel"
                            ' XmlConvert.ToInt32 throws on text such as "abc"; the Catch below
                            ' then ends reading, and every field after that element keeps its
                            ' default.
                            m_SoftwareLevel = XmlConvert.ToInt32(reader.ReadElementString())
                        Case "UpdateBerechtigt"
                            m_UpdateBerechtigt = XmlConvert.ToBoolean(reader.ReadElementString())
                        Case "AktualisierungsDatum"
                            ' In UTC mode a value with an offset is converted to UTC, so the
                            ' stored Date has UTC kind whatever zone wrote it.
                            m_AktualisierungsDatum = XmlConvert.ToDateTime(reader.ReadElementString(), XmlDateTimeSerializationMode.Utc)
                        Case "ServerAntwort"
                            m_ServerAntwort = reader.ReadElementString()
                        Case "Seriennummer"
                            m_Seriennummer = reader.ReadElementString()
                        Case "Win32_Processor_ProcessorId"
                            m_Win32_Processor_ProcessorId = reader.ReadElementString()
                        Case "Win32_BaseBoard_SerialNumber"
                            m_Win32_BaseBoard_SerialNumber = reader.ReadElementString()
                        Case "Win32_LogicalDisk_VolumeSerialNumber"
                            m_Win32_LogicalDisk_VolumeSerialNumber = reader.ReadElementString()
                        ' Unknown elements are read and discarded, so XML with extra elements
                        ' still loads the known fields.
                        Case Else
                            reader.ReadElementString()
                    End Select
                ElseIf Not reader.Read() Then
                    Return
                End If
            Loop
            ' An exception anywhere in the method is swallowed, so a caller cannot tell a partial
            ' read from a full one.
            reader.ReadEndElement()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes only the child elements; the caller writes the enclosing element, as
    ''' toXMLmemoryStream does.
    ''' </summary>
    Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
        ' Name, versions and a zero level are left out when empty, and ReadXml then keeps its
        ' defaults (Nothing and 0) for them.
        If Not String.IsNullOrEmpty(m_SoftwareName) Then
            writer.WriteElementString("Lizenz", m_SoftwareName)
        End If
        If Not String.IsNullOrEmpty(m_SoftwareVersion) Then
            writer.WriteElementString("SoftwareVersion", m_SoftwareVersion)
        End If
        If Not String.IsNullOrEmpty(m_MaxSoftwareVersion) Then
            writer.WriteElementString("MaxSoftware", m_MaxSoftwareVersion)
        End If
        If m_SoftwareLevel <> 0 Then
            writer.WriteElementString("SoftwareLevel", XmlConvert.ToString(m_SoftwareLevel))
        End If
        ' The fields from here on are always written; a Nothing string becomes an empty element,
        ' which reads back as "" rather than Nothing.
        writer.WriteElementString("UpdateBerechtigt", XmlConvert.ToString(m_UpdateBerechtigt))
        ' A local Date such as the Now from the constructor is converted to UTC here, so the saved
        ' time is the same instant in UTC.
        writer.WriteElementString("AktualisierungsDatum", XmlConvert.ToString(m_AktualisierungsDatum, XmlDateTimeSerializationMode.Utc))
        writer.WriteElementString("ServerAntwort", m_ServerAntwort)
        writer.WriteElementString("Seriennummer", m_Seriennummer)
        writer.WriteElementString("Win32_Processor_ProcessorId", m_Win32_Processor_ProcessorId)
        writer.WriteElementString("Win32_BaseBoard_SerialNumber", m_Win32_BaseBoard_SerialNumber)
        writer.WriteElementString("Win32_LogicalDisk_VolumeSerialNumber", m_Win32_LogicalDisk_VolumeSerialNumber)
    End Sub

#End Region

#Region "public"
    'public für xml und andere Software
    Public Sub New()
        ' New licenses start stamped with the current local time and allowed to update.
        m_AktualisierungsDatum = Now
        Me.m_UpdateBerechtigt = True
    End Sub

    ''' <summary>
    ''' Gibt eine Kopie der Lizenz-Informationen zurück,
    ''' damit die Quellinformationen nicht geändert werden können
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Copy() As Object
        ' Passes every field to the eleven-argument constructor, so this order must match its
        ' parameter order, with MaxSoftwareVersion last; the result is typed Object, so callers
        ' must cast it to Lizenz.
        Return New Lizenz(m_SoftwareName, m_SoftwareVersion, m_SoftwareLevel, m_UpdateBerechtigt, m_AktualisierungsDatum, m_ServerAntwort, m_Seriennummer, m_Win32_Processor_ProcessorId, m_Win32_BaseBoard_SerialNumber, m_Win32_LogicalDisk_VolumeSerialNumber, m_MaxSoftwareVersion)
    End Function

#Region "Operator-Überladungen für den Vergleich"

    Public Overloads Function Equals(ByVal p_obj As Lizenz) As Boolean Implements IEquatable(Of Lizenz).Equals
        Return [Equals](Me, p_obj)
    End Function
    ''' <summary>
    ''' Two Nothing references are equal and one Nothing against an instance is not; otherwise every
    ''' field must match.
    ''' </summary>
    Public Overloads Shared Function [Equals](ByVal p_objA As Lizenz, ByVal p_objB As Lizenz) As Boolean
        If p_objA Is Nothing And p_objB Is Nothing Then
            Return True
        End If
        If p_objA IsNot Nothing And p_objB Is Nothing Then
            Return False
        End If
        If p_objA Is Nothing And p_objB IsNot Nothing Then
            Return False
        End If

        ' VB string "=" treats Nothing and "" as equal, so a license whose empty elements read
        ' back as "" still matches one holding Nothing.
        If Not p_objA.m_SoftwareName = p_objB.m_SoftwareName Then
            Return False
        End If
        If Not p_objA.m_SoftwareVersion = p_objB.m_SoftwareVersion Then
            Return False
        End If
        If Not p_objA.m_MaxSoftwareVersion = p_objB.m_MaxSoftwareVersion Then
            Return False
        End If
        If Not p_objA.m_SoftwareLevel = p_objB.m_SoftwareLevel Then
            Return False
        End If

        If Not p_objA.m_UpdateBerechtigt = p_objB.m_UpdateBerechtigt Then
            Return False
        End If

        ' DateTime equality compares ticks only and ignores Kind, so a UTC value read from XML
        ' equals a stamp only when both hold the same clock value, for instance both in UTC.
        If Not p_objA.m_AktualisierungsDatum = p_objB.m_AktualisierungsDatum Then
            Return False
        End If
        If Not p_objA.m_ServerAntwort = p_objB.m_ServerAntwort Then
            Return False
        End If
        If Not p_objA.m_Seriennummer = p_objB.m_Seriennummer Then
            Return False
        End If

        '/       *** Prüfsummen Licencecheck ***


        If Not p_objA.m_Win32_Processor_ProcessorId = p_objB.m_Win32_Processor_ProcessorId Then
            Return False
        End If
        If Not p_objA.m_Win32_BaseBoard_SerialNumber = p_objB.m_Win32_BaseBoard_SerialNumber Then
            Return False
        End If
        If Not p_objA.m_Win32_LogicalDisk_VolumeSerialNumber = p_objB.m_Win32_LogicalDisk_VolumeSerialNumber Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Both operators route through the shared Equals, so Nothing operands are handled there
    ''' without a NullReferenceException.
    ''' </summary>
    Public Overloads Shared Operator =(ByVal p_objA As Lizenz, ByVal p_objB As Lizenz) As Boolean
        Return [Equals](p_objA, p_objB)
    End Operator
    Public Overloads Shared Operator <>(ByVal p_objA As Lizenz, ByVal p_objB As Lizenz) As Boolean
        Return Not [Equals](p_objA, p_objB)
    End Operator
#End Region

    Public ReadOnly Property SoftwareName As String
        Get
            Return m_SoftwareName
        End Get
    End Property

    Public ReadOnly Property MaxSoftwareVersion As String
        Get
            Return m_MaxSoftwareVersion
        End Get
    End Property

    Public ReadOnly Property SoftwareVersion As String
        Get
            Return m_SoftwareVersion
        End Get
    End Property

    Public ReadOnly Property SoftwareLevel As Integer
        Get
            ' The getter writes 0 back into the field: a level of -3 loaded from XML reads as 0,
            ' and WriteXml afterwards leaves the element out.
            If (m_SoftwareLevel <= 0) Then m_SoftwareLevel = 0
            Return m_SoftwareLevel
        End Get
    End Property

    Public ReadOnly Property UpdateBerechtigt As Boolean
        Get
            Return m_UpdateBerechtigt
        End Get
    End Property

    Public ReadOnly Property AktualisierungsDatum As Date
        Get
            Return m_AktualisierungsDatum
        End Get
    End Property

    Public ReadOnly Property ServerAntwort As String
        Get
            Return m_ServerAntwort
        End Get
    End Property

    Public ReadOnly Property Seriennummer As String
        Get
            Return m_Seriennummer
        End Get
    End Property

    ' beinhaltet folgende check-Daten
    Public ReadOnly Property Win32_Processor_ProcessorId As String
        Get
            Return m_Win32_Processor_ProcessorId
        End Get
    End Property

    Public ReadOnly Property Win32_BaseBoard_SerialNumber As String
        Get
            Return m_Win32_BaseBoard_SerialNumber
        End Get
    End Property

    Public ReadOnly Property Win32_LogicalDisk_VolumeSerialNumber As String
        Get
            Return m_Win32_LogicalDisk_VolumeSerialNumber
        End Get
    End Property

    ''' <summary>
    ''' Serializes to XML in memory, then m_ser encrypts, compresses and writes the file; any
    ''' exception is reported as False rather than thrown.
    ''' </summary>
    Public Function toFile(ByVal p_pathAndFilename As String) As Boolean
        Try
            m_ser.saveEncryptCompressFile(Me.toXMLmemoryStream, p_pathAndFilename, m_ser.Encoding)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Public Function toByteArray() As Byte()
        ' Returns the plain XML bytes with no encryption or compression, so they fit
        ' FromByteArray, not the fromFile(Byte()) overload.
        Return Me.toXMLmemoryStream.ToArray
    End Function

#Region "from..."
    ''' <summary>
    ''' Erstellt eine Lizenz aus dem entsprechenden ByteArray
    ''' (welches z.B. aus einem ResourceStream stammen kann)
    ''' </summary>
    ''' <param name="p_ByteArray">ByteArray einer Lizenz</param>
    ''' <returns>Lizenz</returns>
    ''' <remarks></remarks>
    Public Shared Function FromByteArray(ByVal p_ByteArray As Byte()) As Lizenz
        ' Expects plain XML as made by toByteArray; a Nothing array makes the MemoryStream
        ' constructor throw, and this method does not catch it.
        Dim mem As New MemoryStream(p_ByteArray)
        mem.Position = 0
        Return Lizenz.createFromXMLmemoryStream(mem)
    End Function

    ''' <summary>
    ''' Erstellt aus einer Lizenz-Datei eine Lizenz
    ''' </summary>
    ''' <param name="p_pathAndFilename">Der Pfad und Dateiname</param>
    ''' <returns>Lizenz</returns>
    ''' <remarks></remarks>
    Public Shared Function fromFile(ByVal p_pathAndFilename As String) As Lizenz
        ' A missing file, a Nothing reader or any exception all give Nothing; exception details go
        ' to the console.
        Try
            If File.Exists(p_pathAndFilename) Then

                Dim reader As StreamReader
                reader = m_ser.getDecryptedDecompressedFile(p_pathAndFilename, m_ser.Encoding)
                Dim obj As Lizenz

                'If not then you can deserialize
                If reader IsNot Nothing Then
                    ' The decrypted content is parsed from the reader's underlying stream rather
                    ' than read as text.
                    obj = Lizenz.createFromXMLmemoryStream(reader.BaseStream)
                    'Close file
                    reader.Close()
                    reader.Dispose()
                    Return obj
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As System.Exception
            Console.WriteLine("" & ex.Message & vbNewLine & ex.StackTrace)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lizenz wird mittels ByteArray bereitgestellt
    ''' </summary>
    ''' <param name="p_AllBytesFromFile"></param>
    ''' <returns>Lizenz</returns>
    ''' <remarks></remarks>
    Public Shared Function fromFile(ByVal p_AllBytesFromFile As Byte()) As Lizenz
        ' Expects the encrypted, compressed form that toFile writes, not the plain bytes from
        ' toByteArray.
        Try

            ' These argument exceptions are caught by this method's own Catch, so for Nothing or
            ' empty input the caller gets Nothing rather than an exception.
            If p_AllBytesFromFile Is Nothing Then
                Throw New ArgumentNullException("p_AllBytesFromFile")
            End If

            If p_AllBytesFromFile.Length = 0 Then
                Throw New ArgumentException("Argument is empty.", "p_AllBytesFromFile")
            End If

            Dim mem As New MemoryStream(p_AllBytesFromFile)
            mem.Position = 0
            Dim reader As Stream

            reader = m_ser.getDecryptedDecompressedStream(mem, m_ser.Encoding)
            Dim obj As Lizenz

            'Is it valid?
            If reader IsNot Nothing Then
                obj = Lizenz.createFromXMLmemoryStream(reader)
                reader.Close()
                reader.Dispose()
                ' Assigning to the function name sets the return value, which the method returns
                ' when it reaches End Function.
                fromFile = obj
            Else
                fromFile = Nothing
            End If

        Catch ex As System.Exception
            Console.WriteLine("" & ex.Message & vbNewLine & ex.StackTrace)
            Return Nothing
        End Try
    End Function
#End Region

#Region "private"

    ''' <summary>
    ''' serialisiert (XML) die Lizenz in ein MemoryStream
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function toXMLmemoryStream() As MemoryStream
        ' lege einen Speicher-Stream an, der vom xmlSerializer beschrieben wird
        Dim result As MemoryStream

        ' ermittle die Einstellungen zum erzeugen des XMLs
        Dim xws As XmlWriterSettings
        ' Indent adds whitespace between elements; ReadXml steps over those nodes, so indented
        ' output reads back the same.
        xws = New XmlWriterSettings()

        xws.Indent = True
        ' erzeuge einen xmlWriter, welcher in den Speicher-Stream schreibt
        Dim xmlWr As XmlWriter
        ' wie das XML geschrieben werden soll (Einstellungen)
        ' where the xmlWr should write to
        result = New MemoryStream()
        ' With default settings the writer does not close the MemoryStream when it closes, so the
        ' stream can still be rewound and returned.
        xmlWr = XmlWriter.Create(result, xws)
        xmlWr.WriteStartDocument()
        ' The wrapper is named after the runtime type, which is "Lizenz" for this class; ReadXml
        ' accepts any wrapper name, so both sides still match.
        xmlWr.WriteStartElement(Me.GetType().Name)

        ' starte die Serialisierung und schreibe in das Ziel xmlWr
        Me.WriteXml(xmlWr)
        xmlWr.WriteEndElement()
        xmlWr.WriteEndDocument()
        ' Closing flushes the buffered XML into the stream; without it the stream could be
        ' incomplete when Position is reset and it is read.
        xmlWr.Close()

        ' zurück auf Start
        result.Position = 0
        ' The position is reset to 0 so consumers read from the start of the XML.
        Return result
    End Function

    ''' <summary>
    ''' Kreiert eine Lizenz mit Hilfe des p_mem
    ''' </summary>
    ''' <param name="p_mem">Der MemoryStream worin die Lizenz enthalten ist</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function createFromXMLmemoryStream(ByVal p_mem As Object) As Lizenz

        ' Declared before Try so the Finally block can close a reader that was opened before an
        ' exception.
        Dim reader As XmlReader = Nothing

        Try
            ' A p_mem that is not a Stream causes an InvalidCastException, which the Catch turns
            ' into Nothing.
            reader = XmlReader.Create(CType(p_mem, Stream))
            ' MoveToContent skips the XML declaration and whitespace and stops on the root
            ' element, the position ReadXml expects.
            reader.MoveToContent()

            Dim result As New Lizenz()
            ' ReadXml swallows its own errors, so only failures in creating the reader or reaching
            ' content lead to Nothing; malformed child data still yields a Lizenz with defaults.
            result.ReadXml(reader)
            reader.Close()
            Return result
        Catch ex As System.Exception
            Console.WriteLine("Lizenz Objekt nicht erkannt")
            Return Nothing
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try
    End Function


#End Region

#End Region

#Region "friend / intern "

    ''' <summary>
    ''' Erneuert die Lizenz-Gültigkeit (ein Stempel)
    ''' Dahingehend, dass erneut die Gültigkeit geprüft wird
    ''' </summary>
    ''' <param name="p_refreshDate">Das Datum der Erneuerung</param>
    ''' <remarks></remarks>
    Public Sub refresh(ByVal p_refreshDate As Date)
        ' Replaces the stamp as given; no time-zone conversion happens until WriteXml stores it in
        ' UTC.
        m_AktualisierungsDatum = p_refreshDate
    End Sub

    ''' <summary>
    ''' Festlegung des Versionen-Levels
    ''' </summary>
    ''' <param name="p_SoftwareLevel">Ein Legvel für größere Versionen</param>
    ''' <remarks></remarks>
    Public Sub setLevel(ByVal p_SoftwareLevel As Integer)
        ' Negative levels are ignored and the previous value stays, so setLevel(-1) after
        ' setLevel(2) leaves 2.
        If (p_SoftwareLevel >= 0) Then m_SoftwareLevel = p_SoftwareLevel
    End Sub

    ''' <summary>
    ''' Festlegung ob Updatefunktionen erlaubt sind
    ''' </summary>
    ''' <param name="p_UpdateBerechtigt">Berechtigung zur Nutzung von Updates</param>
    ''' <remarks></remarks>
    Public Sub setUpdateBerechtigt(ByVal p_UpdateBerechtigt As Boolean)
        m_UpdateBerechtigt = p_UpdateBerechtigt

    End Sub

    ''' <summary>
    ''' Festlegung der Berechtigung gültig für dieses Programm ohne Activation
    ''' (Das Programm in ursprünglicher Programmversion)
    ''' </summary>
    ''' <param name="p_SoftwareName">Der Softwarename</param>
    ''' <param name="p_SoftwareVersion">Die entsprechende Version</param>
    ''' <remarks></remarks>
    Public Sub setSoftware(ByVal p_SoftwareName As String, ByVal p_SoftwareVersion As String)
        ' The name is set only once, while it is still empty, but the version is always
        ' overwritten, even with Nothing: after setSoftware("A", "1"), setSoftware("B", "2") keeps
        ' "A" and sets version "2".
        If String.IsNullOrEmpty(m_SoftwareName) AndAlso Not String.IsNullOrEmpty(p_SoftwareName) Then
            m_SoftwareName = p_SoftwareName
        End If

        m_SoftwareVersion = p_SoftwareVersion
    End Sub

    Public Sub setMaxSoftware(ByVal p_SoftwareName As String, ByVal p_MaxSoftwareVersion As String)
        ' Unlike setSoftware, this overwrites an existing name whenever a non-empty name is
        ' passed.
        If Not String.IsNullOrEmpty(p_SoftwareName) Then
            m_SoftwareName = p_SoftwareName
        End If
        m_MaxSoftwareVersion = p_MaxSoftwareVersion
    End Sub
    ''' <summary>
    ''' Einlesen der Består-Variable mit den Hardwaredesignation
    ''' weiter unten ist die Verifizierung vorhanden
    ''' </summary>
    ''' <param name="p_Win32_Processor_ProcessorId">ProzessorID</param>
    ''' <param name="p_Win32_BaseBoard_SerialNumber">Seriennummer des Motherboards</param>
    ''' <param name="p_Win32_LogicalDisk_VolumeSerialNumber">Seriennummer des Datenträgers</param>
    ''' <remarks></remarks>
    Public Sub setHardware(ByVal p_Win32_Processor_ProcessorId As String, ByVal p_Win32_BaseBoard_SerialNumber As String, ByVal p_Win32_LogicalDisk_VolumeSerialNumber As String)
        ' Stored unchanged; these are the values Equals compares and isValid() passes to the
        ' native check.
        m_Win32_Processor_ProcessorId = p_Win32_Processor_ProcessorId
        m_Win32_BaseBoard_SerialNumber = p_Win32_BaseBoard_SerialNumber
        m_Win32_LogicalDisk_VolumeSerialNumber = p_Win32_LogicalDisk_VolumeSerialNumber
    End Sub

    ''' <summary>
    ''' Passt die Version zur aktive Version des Programms
    ''' </summary>
    ''' <param name="p_SoftwareName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function fitsTo(ByVal p_SoftwareName As String) As Boolean
        ' An empty name on either side counts as a match; otherwise the comparison ignores case
        ' under the current culture, so "Demo" fits "DEMO".
        If String.IsNullOrEmpty(Me.SoftwareName) Then
            Return True
        End If
        If String.IsNullOrEmpty(p_SoftwareName) Then
            Return True
        End If
        Return String.Equals(p_SoftwareName, Me.SoftwareName, StringComparison.CurrentCultureIgnoreCase)
    End Function

    Public Function isValid() As Boolean
        ' The server answer is passed as the key argument along with the serial number and
        ' hardware values; the result comes only from the native function.
        Return isValidCheckInC(ServerAntwort, Seriennummer, m_Win32_Processor_ProcessorId, m_Win32_BaseBoard_SerialNumber, m_Win32_LogicalDisk_VolumeSerialNumber)
    End Function

    Public Shared Function isValid(ByVal p_KeyZumVergleich As String, ByVal p_Seriennummer As String, ByVal p_Win32_Processor_ProcessorId As String, ByVal p_Win32_BaseBoard_SerialNumber As String, ByVal p_Win32_LogicalDisk_VolumeSerialNumber As String) As Boolean
        ' Lets callers check the same five values without a Lizenz instance, through the same
        ' native entry point.
        Return isValidCheckInC(p_KeyZumVergleich, p_Seriennummer, p_Win32_Processor_ProcessorId, p_Win32_BaseBoard_SerialNumber, p_Win32_LogicalDisk_VolumeSerialNumber)
    End Function
#End Region

End Class
