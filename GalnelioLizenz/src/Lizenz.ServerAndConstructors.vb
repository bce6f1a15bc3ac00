''' <summary>
''' Second part of Lizenz: the names of the URL parameters, the answers of the licence server and
''' the constructors with all licence data.
''' </summary>
Partial Public Class Lizenz

    ' Parameter names; a URL template holds each as a [name] placeholder, the others are appended.
    Public Const UrlParameterAssemblyVersion As String = "AssemblyVersion"
    ''' <summary>
    ''' The server sees only these string values, so renaming a constant leaves the URL unchanged,
    ''' while changing a value changes the parameter that is sent.
    ''' </summary>
    Public Const UrlParameterSeriennummer As String = "Seriennummer"
    Public Const UrlParameterLicenseKey As String = "key"
    Public Const UrlParameterHardwareID1Motherboard As String = "Prozessorseriennummer"
    Public Const UrlParameterHardwareID2Prozessor As String = "IP"
    Public Const UrlParameterHardwareID3Festplatte As String = "ID-Festplatte"
    Public Const UrlParameterProduktName As String = "product"
    Public Const UrlParameterProduktVersion As String = "version"

    ''' <summary>
    ''' An answer starting with this character is an error message of the server.
    ''' </summary>
    Public Const strResponseFehler As Char = "!"c

    ' Numeric answers of the server, in the order of ModLizenz.stateCheckLicense.
    Public Const strResponseKeyOKalleswarOK As String = "0"
    ''' <summary>
    ''' As strings, "10" begins with the same character as "1", so an answer must be matched as a
    ''' whole string and not by its first character.
    ''' </summary>
    Public Const strResponseKeyOKaber3HardwareIDfalsch As String = "1"
    Public Const strResponseKeyOKaber2HardwareIDfalsch As String = "2"
    Public Const strResponseKeyOKaber1HardwareIDfalsch As String = "3"
    Public Const strResponseKeyFalschOderGeloescht As String = "4"
    Public Const strResponseKeyOKwarDeaktivWurdeWiederAktiviert As String = "5"
    Public Const strResponseKeyOKwarDeaktivWurdeNichtAktiviert As String = "6"
    Public Const strResponseSeriennummerDeaktiviert As String = "7"
    Public Const strResponseKeyOKwarGeloeschtWurdeWiederAktiviert As String = "8"
    Public Const strResponseSeriennummerPasstNichtZumProgramm As String = "9"
    Public Const strResponseProgrammVersionZuHoch As String = "10"

    ''' <summary>
    ''' This short form leaves out the version fields and passes String.Empty for both
    ''' SoftwareVersion and MaxSoftwareVersion.
    ''' </summary>
    Public Sub New(ByVal p_SoftwareName As String, ByVal p_SoftwareLevel As Integer, ByVal p_UpdateBerechtigt As Boolean, ByVal p_AktualisierungsDatum As Date,
                   ByVal p_ServerAntwort As String, ByVal p_Seriennummer As String, ByVal p_Win32_Processor_ProcessorId As String,
                   ByVal p_Win32_BaseBoard_SerialNumber As String, ByVal p_Win32_LogicalDisk_VolumeSerialNumber As String)
        ' The first String.Empty goes into p_SoftwareVersion, the second and last one into
        ' p_MaxSoftwareVersion.
        Me.New(p_SoftwareName, String.Empty, p_SoftwareLevel, p_UpdateBerechtigt, p_AktualisierungsDatum, p_ServerAntwort, p_Seriennummer,
               p_Win32_Processor_ProcessorId, p_Win32_BaseBoard_SerialNumber, p_Win32_LogicalDisk_VolumeSerialNumber, String.Empty)
    End Sub

    Public Sub New(ByVal p_SoftwareName As String, ByVal p_SoftwareVersion As String, ByVal p_SoftwareLevel As Integer, ByVal p_UpdateBerechtigt As Boolean,
                   ByVal p_AktualisierungsDatum As Date, ByVal p_ServerAntwort As String, ByVal p_Seriennummer As String,
                   ByVal p_Win32_Processor_ProcessorId As String, ByVal p_Win32_BaseBoard_SerialNumber As String,
                   ByVal p_Win32_LogicalDisk_VolumeSerialNumber As String, ByVal p_MaxSoftwareVersion As String)
        ' The values are taken as given, without checks, so a Nothing argument stays Nothing in
        ' its field.
        m_SoftwareName = p_SoftwareName
        m_SoftwareVersion = p_SoftwareVersion
        m_SoftwareLevel = p_SoftwareLevel
        m_UpdateBerechtigt = p_UpdateBerechtigt
        m_AktualisierungsDatum = p_AktualisierungsDatum
        m_ServerAntwort = p_ServerAntwort
        m_Seriennummer = p_Seriennummer
        m_MaxSoftwareVersion = p_MaxSoftwareVersion
        ' The three hardware IDs are not stored directly but go through setHardware, in the order
        ' processor, baseboard, disk volume.
        setHardware(p_Win32_Processor_ProcessorId, p_Win32_BaseBoard_SerialNumber, p_Win32_LogicalDisk_VolumeSerialNumber)
    End Sub

End Class
