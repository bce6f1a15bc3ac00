' Talks to a license server over HTTP to obtain, check, release and query license keys, and turns
' each plain-text reply into one of the status enums declared here. Every request takes the same
' path: a Hashtable of parameters is built, lizenzServerUrl swaps the leading host of a URL
' constant for My.Settings.LizenzServer, ModWeb.getUrl combines template and table,
' ModWeb.getHTTPResponse fetches the reply, and exact comparisons against Lizenz response
' constants choose the result. Overloads taking a Lizenz unpack its key, serial number and three
' hardware IDs and forward to the string overloads. Overloads without a proxy pass Nothing. Only
' the path-taking aquireLicense writes a license file, after a successful request and three
' follow-up queries.
Imports System.Reflection
Imports Galnelio.Serialisation
Imports Galnelio.Web

''' <summary>
''' Module members are shared and no state is kept between calls, apart from the server setting read
''' on each request; checkLicense and returnLicense take a key such as the reply aquireLicense hands
''' back.
''' </summary>
Public Module ModLizenz

    ''' <summary>
    ''' URL zur Abfrage Lizenz
    ''' </summary>
    Public Const UrlCheckLicense As String = "https://license.example/?login=YOUR_LOGIN&password=YOUR_PASSWORD&function=3&key=[key]&PCProductNumber=[product]&ProduktVersion=[version]&seriennummer_name=[Seriennummer]"

    ''' <summary>
    ''' URL zum Abholen der Lizenz bei erstem Aufruf
    ''' </summary>
    Public Const UrlGetLicense As String = "license.example/lizenz?function=1&seriennummer_name=[Seriennummer]&hardware1=[Prozessorseriennummer]&hardware2=[IP]&hardware3=[ID-Festplatte]&hardware5=[REMOTE_HOST]"


    ''' <summary>
    ''' URL zum Freigeben des Lizenzschlüssels
    ''' </summary>
    Public Const UrlReturnLicense As String = "license.example/lizenz?function=2&seriennummer_name=[Seriennummer]&key=[key]&PCProductNumber=[product]&ProduktVersion=[version]"

    ''' <summary>
    ''' URL zur Abfrage, ob eine Seriennummer gesperrt ist
    ''' </summary>
    Public Const UrlLockedLicense As String = "license.example/lizenz?function=4&seriennummer_name=[Seriennummer]"

    ''' <summary>
    ''' URL zur Abfrage der Zeit beim Lizenzserver
    ''' </summary>
    Public Const UrlGetTime As String = "license.example?function=5"

    ''' <summary>
    ''' URL zur Abfrage der Prüfstufe der Lizenz
    ''' </summary>
    Public Const UrlLevelLicense As String = "license.example?function=6&seriennummer_name=[Seriennummer]"


    ''' <summary>
    ''' URL zur Abfrage: Lizenz ist updatesubscription-berechtigt
    ''' </summary>
    Public Const UrlUpdateSubscriptionOfLicense As String = "license.example?function=10&seriennummer_name=[Seriennummer]"

    ''' <summary>
    ''' URL zur Abfrage: Max-Version der Lizenz
    ''' </summary>
    Public Const UrlMaxVersionOfLicense As String = "license.example?function=12&seriennummer_name=[Seriennummer]"


    ''' <summary>
    ''' Statuscodes, welche zurückgegeben werden, wenn eine Lizenz vom Server aboholt wird
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum stateAquireLicense
        ''' <summary>
        ''' Kein Server verfügbar
        ''' </summary>
        ServerFehler = -2

        ''' <summary>
        ''' Irgendein anderer Fehler
        ''' </summary>
        UnbekannterFehler = -1

        ''' <summary>
        ''' Alles hat geklappt - die Lizenz wurde auf diesem Computer "frei geschaltet"
        ''' </summary>
        OK = 0

        ''' <summary>
        ''' Seriennummer ist unbekannt
        ''' </summary>
        SeriennummerNichtVorhanden = 1

        ''' <summary>
        ''' Es sind für die Seriennummer bereits zuviele Lizenzen frei geschaltet
        ''' </summary>
        KeineLizenzMehrFrei = 2

        ''' <summary>
        ''' Der Lizenzserver hat die Seriennummer für dieses Produkt nicht akzeptiert
        ''' </summary>
        SeriennummerPasstNichtZumProgrammnamen = 9
    End Enum

    ''' <summary>
    ''' Statuscodes, welche zurückgegeben werden, wenn eine Lizenz (nur) auf Gültigkeit überprüft wird
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum stateCheckLicense
        ''' <summary>
        ''' Kein Server verfügbar
        ''' </summary>
        ServerFehler = -2

        ''' <summary>
        ''' Irgendein anderer Fehler
        ''' </summary>
        UnbekannterFehler = -1

        ''' <summary>
        ''' Alles hat geklappt - die Lizenz ist auf diesem Computer "frei geschaltet"
        ''' </summary>
        OK = 0

        ''' <summary>
        ''' checkLicenseOnline returns this for Lizenz.strResponseKeyOKaber3HardwareIDfalsch;
        ''' aquireLicense reads that same reply as SeriennummerNichtVorhanden.
        ''' </summary>
        KeyOKaber3HardwareIDfalsch = 1

        ''' <summary>
        ''' Returned for strResponseKeyOKaber2HardwareIDfalsch; the same reply means
        ''' KeineLizenzMehrFrei when acquiring and LizenzschluesselNichtInDatenbankVorhanden when
        ''' releasing.
        ''' </summary>
        KeyOKaber2HardwareIDfalsch = 2

        ''' <summary>
        ''' Returned for strResponseKeyOKaber1HardwareIDfalsch; returnLicense reads the same reply
        ''' as LizenzschluesselSchonDeaktiviert.
        ''' </summary>
        KeyOKaber1HardwareIDfalsch = 3

        ''' <summary>
        ''' Key falsch oder auf dem Lizenzserver gelöscht, nicht vorhanden
        ''' </summary>
        KeyFalschOderGeloescht = 4

        ''' <summary>
        ''' Returned for two different replies, strResponseKeyOKwarDeaktivWurdeWiederAktiviert and
        ''' strResponseKeyOKwarGeloeschtWurdeWiederAktiviert, so a caller cannot tell them apart.
        ''' </summary>
        KeyOKwarDeaktivWurdeWiederAktiviert = 5

        ''' <summary>
        ''' The current checkLicenseOnline returns this for
        ''' strResponseKeyOKwarDeaktivWurdeNichtAktiviert.
        ''' </summary>
        KeyOKwarDeaktivWurdeNichtAktiviert = 6

        ''' <summary>
        ''' Software soll deaktiviert werden, nicht weiterlaufen
        ''' </summary>
        SeriennummerDeaktiviert = 7

        ''' <summary>
        ''' Der Lizenzserver hat die Seriennummer für dieses Produkt nicht akzeptiert
        ''' </summary>
        SeriennummerPasstNichtZumProgrammnamen = 9

        ''' <summary>
        ''' Die Produktversion des abzufragenden Produktes ist höher, als die für die Seriennummer freigeschaltete Produktversion.
        ''' </summary>
        ProgrammVersionZuHoch = 10

        ''' <summary>
        ''' Die Seriennummer ist auf dem Lizenzserver gesperrt (siehe LockedLicense)
        ''' </summary>
        SeriennummerGesperrt = 8
    End Enum

    ''' <summary>
    ''' Results of returnLicense. Value 1 is marked obsolete, and the returnLicense overloads here
    ''' never produce it; they map the server's replies to 2 and 3 instead.
    ''' </summary>
    Public Enum stateReturnLicense
        ''' <summary>
        ''' Kein Server verfügbar
        ''' </summary>
        ServerFehler = -2

        ''' <summary>
        ''' Irgendein anderer Fehler
        ''' </summary>
        UnbekannterFehler = -1

        ''' <summary>
        ''' Alles hat geklappt - die Lizenz wurde auf diesem Computer "deaktiviert"
        ''' </summary>
        OK = 0

        ''' <summary>
        ''' [Seriennummer] oder [key] falsch
        ''' </summary>
        <Obsolete("Bitte LizenzschluesselNichtInDatenbankVorhanden oder LizenzschluesselSchonDeaktiviert verwenden")>
        SeriennummerOderKeyFalschOderSchonDeaktiviert = 1

        ''' <summary>
        ''' Der Lizenzschlüssel existiert nicht
        ''' </summary>
        LizenzschluesselNichtInDatenbankVorhanden = 2

        ''' <summary>
        ''' Lizenzen zwar in Datenbank, aber schon vorher deaktiviert gewesen.
        ''' </summary>
        LizenzschluesselSchonDeaktiviert = 3
    End Enum

    ''' <summary>
    ''' Win32 import from wininet.dll. The first argument receives connection-type flags, and the
    ''' second is reserved and passed as 0.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef p_Description As Integer, ByVal p_ReservedValue As Integer) As Boolean

    ''' <summary>
    ''' Kompiliert geladene Version der Lizenzbibliothek ausgeben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getAssembly() As String
        ' Reads the file version resource of the assembly that holds the Lizenz type and returns
        ' its ProductVersion text. aquireLicense, checkLicenseOnline and returnLicense send it as
        ' the assembly-version parameter; the level, subscription, max-version, lock and time
        ' queries do not.
        Return FileVersionInfo.GetVersionInfo(Assembly.GetAssembly(GetType(Lizenz)).Location).ProductVersion
    End Function


    ''' <summary>
    ''' prüfen, ob Internetverbindung über die WinApi vorhanden ist
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InternetConnectionAvailableOverWinApi() As Boolean
        ' Nothing is passed into the ByRef Integer as 0, and the flags written back are discarded,
        ' so only wininet's Boolean decides the result. getTime uses it to choose between the
        ' local clock and a fixed date.
        Return InternetGetConnectedState(Nothing, 0)
    End Function

    ''' <summary>
    ''' The URL with the address of the setting LizenzServer in place of the server that the URL
    ''' constants name.
    ''' </summary>
    Private Function lizenzServerUrl(ByVal p_Url As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(p_Url, "^(https?://)?license\.example", My.Settings.LizenzServer)
    End Function

    ''' <summary>
    ''' Parameters are untyped, so p_license must be a Lizenz or CType throws InvalidCastException.
    ''' The result is whatever Lizenz.toFile reports for p_pathAndFilename.
    ''' </summary>
    Private Function saveLicense(p_pathAndFilename, p_license) As Boolean
        Return CType(p_license, Lizenz).toFile(p_pathAndFilename)
    End Function

    ''' <summary>
    ''' Lizenz vom Server abholen und speichern
    ''' </summary>
    ''' <param name="p_ProduktName">Name der Produktes, welches die Lizenz erhalten soll</param>
    ''' <param name="p_ProduktVersion">Versionierung des Produktes</param>
    ''' <param name="p_Seriennummer">Seriennummer welche der Benutzer eingegeben hat</param>
    ''' <param name="p_pathAndFilename">Dateiname, in welchem die Lizenz zur Verwendung gespeichert werden soll</param>
    ''' <param name="p_Proxy">System.Net.WebProxy mit Einstellungen IP-Adresse und Login/Passwort für Zugang zum Internet</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function aquireLicense(p_ProduktName As String, p_ProduktVersion As String, p_Seriennummer As String, p_pathAndFilename As String,
                                  p_Proxy As System.Net.WebProxy) As Boolean
        Dim lizStatus As stateAquireLicense
        ' The three hardware IDs are read once and used both in the request and in the saved
        ' Lizenz, so the file holds the same values the server received.
        Dim compProcessorID As String = getProcessorID()
        Dim compMotherboardSN As String = getMotherboardSerialNumber()
        Dim compLogicalDValSN As String = getLogicalDiskVolumeSerialNumber()
        ' Filled ByRef by the request below with the raw server reply; on OK that reply goes into
        ' the new Lizenz.
        Dim lizKey As String = String.Empty
        ' Calls the eight-argument overload. The IDs go in the order processor, motherboard, disk,
        ' matching its p_CPU, p_Motherboard and p_HDD1 parameters.
        lizStatus = aquireLicense(lizKey, p_Seriennummer, compProcessorID, compMotherboardSN, compLogicalDValSN, p_ProduktName, p_ProduktVersion, p_Proxy)
        ' Only on OK are three more requests made, evaluated left to right as constructor
        ' arguments: level, update subscription, then server time. Level and subscription turn a
        ' WebException into 0 or False rather than stopping the save. The result is whatever
        ' saveLicense returns.
        If lizStatus = stateAquireLicense.OK Then Return saveLicense(p_pathAndFilename, New Lizenz(p_ProduktName, p_ProduktVersion, getLevelOfLicense(p_ProduktName, p_Seriennummer, p_Proxy), getUpdateSubscriptionOfLicense(p_ProduktName, p_Seriennummer, p_Proxy), getTime(p_Proxy), lizKey, p_Seriennummer, compProcessorID, compMotherboardSN, compLogicalDValSN, String.Empty))
        ' Every status other than OK, ServerFehler included, ends here without writing a file, and
        ' the caller only sees False.
        Return False
    End Function

    ''' <summary>
    ''' Lizenz vom Server abholen.
    ''' </summary>
    ''' <param name="r_key"></param>
    ''' <param name="p_Seriennummer"></param>
    ''' <param name="p_CPU"></param>
    ''' <param name="p_Motherboard"></param>
    ''' <param name="p_HDD1"></param>
    ''' <param name="p_ProduktName"></param>
    ''' <param name="p_ProduktVersion"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function aquireLicense(ByRef r_key As String, p_Seriennummer As String, p_CPU As String, p_Motherboard As String, p_HDD1 As String,
                                  p_ProduktName As String, p_ProduktVersion As String) As stateAquireLicense
        ' Overload without proxy; it forwards Nothing, so getHTTPResponse receives no proxy.
        Return aquireLicense(r_key, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1, p_ProduktName, p_ProduktVersion, Nothing)
    End Function

    ''' <summary>
    ''' Lizenz vom Server abholen.
    ''' </summary>
    ''' <param name="r_key"></param>
    ''' <param name="p_Seriennummer"></param>
    ''' <param name="p_CPU"></param>
    ''' <param name="p_Motherboard"></param>
    ''' <param name="p_HDD1"></param>
    ''' <param name="p_ProduktName">Name der Produktes, welches die Lizenz erhalten soll</param>
    ''' <param name="p_ProduktVersion">Versionierung des Produktes</param>
    ''' <param name="p_Proxy">System.Net.WebProxy mit Einstellungen IP-Adresse und Login/Passwort für Zugang zum Internet</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function aquireLicense(ByRef r_key As String, p_Seriennummer As String, p_CPU As String, p_Motherboard As String, p_HDD1 As String,
                                  p_ProduktName As String, p_ProduktVersion As String, p_Proxy As System.Net.WebProxy) As stateAquireLicense
        Dim ht As Hashtable
        Dim urlGetLicenseParameter As String
        Dim strResponse As String

        ' Parameter table for getUrl, keyed by the Lizenz.UrlParameter names. Hashtable.Add throws
        ' ArgumentException on a duplicate key, so each name can appear only once.
        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterHardwareID2Prozessor, p_CPU)
        ht.Add(Lizenz.UrlParameterHardwareID1Motherboard, p_Motherboard)
        ht.Add(Lizenz.UrlParameterHardwareID3Festplatte, p_HDD1)
        ht.Add(Lizenz.UrlParameterProduktName, p_ProduktName)
        ht.Add(Lizenz.UrlParameterProduktVersion, p_ProduktVersion)
        ' The host is replaced by the configured server before getUrl combines the template with
        ' the table.
        urlGetLicenseParameter = ModWeb.getUrl(lizenzServerUrl(UrlGetLicense), ht)

        Try
            ' Only WebException is caught and mapped to ServerFehler; any other exception from the
            ' request reaches the caller.
            strResponse = ModWeb.getHTTPResponse(urlGetLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            Return stateAquireLicense.ServerFehler
        End Try
        ' The raw reply is handed back before any check, so the caller gets the server's text even
        ' when the status is an error.
        r_key = strResponse
        ' An empty or Nothing reply is an unknown error. This test has to come before Chars(0),
        ' which would throw on an empty string.
        If String.IsNullOrEmpty(strResponse) Then Return stateAquireLicense.UnbekannterFehler
        ' A reply whose first character equals Lizenz.strResponseFehler is an error, whatever
        ' follows that character.
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateAquireLicense.UnbekannterFehler
        ' Acquisition reuses the check-response constants with other meanings. The reply that
        ' checkLicenseOnline reads as three wrong hardware IDs means an unknown serial number
        ' here, and the two-wrong-IDs reply means no license is left.
        If String.Equals(Lizenz.strResponseKeyOKaber3HardwareIDfalsch, strResponse) Then Return stateAquireLicense.SeriennummerNichtVorhanden
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateAquireLicense.KeineLizenzMehrFrei
        If String.Equals(Lizenz.strResponseSeriennummerPasstNichtZumProgramm, strResponse) Then Return stateAquireLicense.SeriennummerPasstNichtZumProgrammnamen
        ' Any other reply is taken as success and is itself the key. No format test is made, so
        ' any text that is not empty and not error-prefixed counts as OK.
        Return stateAquireLicense.OK
    End Function

    ''' <summary>
    ''' The True argument to Obsolete makes every call to this overload a compile error. It differs
    ''' from the current overload only by leaving product name and version out of the request.
    ''' </summary>
    <Obsolete("aquireLicense mit Produktnamen, Produktversion verwenden", True)>
    Public Function aquireLicense(ByRef r_key As String, p_Seriennummer As String, p_CPU As String, p_Motherboard As String, p_HDD1 As String, p_Proxy As System.Net.WebProxy) As stateAquireLicense
        Dim ht As Hashtable
        Dim urlGetLicenseParameter As String
        Dim strResponse As String

        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterHardwareID2Prozessor, p_CPU)
        ht.Add(Lizenz.UrlParameterHardwareID1Motherboard, p_Motherboard)
        ht.Add(Lizenz.UrlParameterHardwareID3Festplatte, p_HDD1)
        urlGetLicenseParameter = ModWeb.getUrl(lizenzServerUrl(UrlGetLicense), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(urlGetLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            Return stateAquireLicense.ServerFehler
        End Try
        r_key = strResponse
        If String.IsNullOrEmpty(strResponse) Then Return stateAquireLicense.UnbekannterFehler
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateAquireLicense.UnbekannterFehler
        If String.Equals(Lizenz.strResponseKeyOKaber3HardwareIDfalsch, strResponse) Then Return stateAquireLicense.SeriennummerNichtVorhanden
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateAquireLicense.KeineLizenzMehrFrei
        If String.Equals(Lizenz.strResponseSeriennummerPasstNichtZumProgramm, strResponse) Then Return stateAquireLicense.SeriennummerPasstNichtZumProgrammnamen
        Return stateAquireLicense.OK
    End Function

    Public Function aquireLicense(p_liz As Lizenz) As stateAquireLicense
        ' Forwards with no proxy.
        Return aquireLicense(p_liz, Nothing)
    End Function

    Public Function aquireLicense(p_liz As Lizenz, p_Proxy As System.Net.WebProxy) As stateAquireLicense
        ' A Nothing license gives UnbekannterFehler instead of an exception. ServerAntwort goes to
        ' the ByRef r_key parameter, so if that property is writable, VB copies the new reply back
        ' into it after the call.
        If p_liz Is Nothing Then Return stateAquireLicense.UnbekannterFehler
        Return aquireLicense(p_liz.ServerAntwort, p_liz.Seriennummer, p_liz.Win32_Processor_ProcessorId, p_liz.Win32_BaseBoard_SerialNumber, p_liz.Win32_LogicalDisk_VolumeSerialNumber, p_liz.SoftwareName, p_liz.SoftwareVersion, p_Proxy)
    End Function

    Public Function checkLicense(p_key As String, p_Seriennummer As String, p_CPU As String,
                                 p_Motherboard As String, p_HDD1 As String, p_ProduktName As String,
                                 p_ProduktVersion As String, p_GoOnline As Boolean) As stateCheckLicense
        ' Overload without proxy; it forwards Nothing.
        Return checkLicense(p_key, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1, p_ProduktName, p_ProduktVersion, p_GoOnline, Nothing)
    End Function

    Public Function checkLicense(p_key As String, p_Seriennummer As String, p_CPU As String,
                                 p_Motherboard As String, p_HDD1 As String, p_ProduktName As String,
                                 p_ProduktVersion As String, p_GoOnline As Boolean, p_Proxy As System.Net.WebProxy) As stateCheckLicense
        ' p_GoOnline picks the path. Online sends product name, version and proxy to the server.
        ' Offline uses only the key, serial number and hardware IDs and ignores the rest.
        If p_GoOnline Then
            Return checkLicenseOnline(p_key,
                                      p_Seriennummer,
                                      p_CPU,
                                      p_Motherboard,
                                      p_HDD1,
                                      p_ProduktName,
                                      p_ProduktVersion,
                                      p_Proxy)
        Else
            Return checkLicenseOffline(p_key,
                                       p_Seriennummer,
                                       p_CPU,
                                       p_Motherboard,
                                       p_HDD1)
        End If
    End Function


    Public Function checkLicense(p_liz As Lizenz, p_GoOnline As Boolean) As stateCheckLicense
        ' Forwards with no proxy.
        Return checkLicense(p_liz, p_GoOnline, Nothing)
    End Function

    Public Function checkLicense(p_liz As Lizenz, p_GoOnline As Boolean, p_Proxy As System.Net.WebProxy) As stateCheckLicense
        ' A Nothing license gives UnbekannterFehler. Otherwise this follows the same
        ' online/offline split as the string overload, with the fields read from the Lizenz.
        If p_liz Is Nothing Then Return stateCheckLicense.UnbekannterFehler
        If p_GoOnline Then
            Return checkLicenseOnline(p_liz.ServerAntwort,
                                p_liz.Seriennummer,
                                p_liz.Win32_Processor_ProcessorId,
                                p_liz.Win32_BaseBoard_SerialNumber,
                                p_liz.Win32_LogicalDisk_VolumeSerialNumber,
                                p_liz.SoftwareName,
                                p_liz.SoftwareVersion,
                                p_Proxy)
        Else
            Return checkLicenseOffline(p_liz.ServerAntwort,
                                       p_liz.Seriennummer,
                                       p_liz.Win32_Processor_ProcessorId,
                                       p_liz.Win32_BaseBoard_SerialNumber,
                                       p_liz.Win32_LogicalDisk_VolumeSerialNumber)
        End If

    End Function

    ''' <summary>
    ''' Private overload with untyped parameters that forwards to the typed overload with a Nothing
    ''' proxy.
    ''' </summary>
    Private Function checkLicenseOnline(p_key, p_Seriennummer, p_CPU,
                                        p_Motherboard, p_HDD1, p_ProduktName,
                                        p_ProduktVersion) As stateCheckLicense
        Return checkLicenseOnline(p_key,
                                  p_Seriennummer,
                                  p_CPU,
                                  p_Motherboard,
                                  p_HDD1,
                                  p_ProduktName,
                                  p_ProduktVersion,
                                  Nothing)
    End Function

    Friend Function checkLicenseOnline(p_key As String, p_Seriennummer As String, p_CPU As String,
                                       p_Motherboard As String, p_HDD1 As String, p_ProduktName As String,
                                       p_ProduktVersion As String, p_Proxy As System.Net.WebProxy) As stateCheckLicense
        ' Binds the default UrlCheckLicense template. The Friend overload below takes the template
        ' as an argument, so code in the same assembly can send the check to another URL.
        Return checkLicenseOnline(UrlCheckLicense,
                                  p_key,
                                  p_Seriennummer,
                                  p_CPU,
                                  p_Motherboard,
                                  p_HDD1,
                                  p_ProduktName,
                                  p_ProduktVersion,
                                  p_Proxy)
    End Function

    ''' <summary>
    ''' Core check. The reply passes through the empty test, the error-prefix test and the IsNumeric
    ''' test, in that order, before exact matching.
    ''' </summary>
    Friend Function checkLicenseOnline(p_UrlCheckLicenseWithoutParameter As String, p_key As String, p_Seriennummer As String, p_CPU As String,
                                       p_Motherboard As String, p_HDD1 As String, p_ProduktName As String,
                                       p_ProduktVersion As String, p_Proxy As System.Net.WebProxy) As stateCheckLicense
        Dim ht As Hashtable
        Dim urlCheckLicenseParameter As String
        Dim strResponse As String

        ' Unlike acquisition, the check also sends the key itself along with the hardware IDs and
        ' product data.
        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterLicenseKey, p_key)
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterHardwareID2Prozessor, p_CPU)
        ht.Add(Lizenz.UrlParameterHardwareID1Motherboard, p_Motherboard)
        ht.Add(Lizenz.UrlParameterHardwareID3Festplatte, p_HDD1)
        ht.Add(Lizenz.UrlParameterProduktName, p_ProduktName)
        ht.Add(Lizenz.UrlParameterProduktVersion, p_ProduktVersion)
        urlCheckLicenseParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlCheckLicenseWithoutParameter), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(urlCheckLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            ' A WebException becomes ServerFehler; other exceptions are not caught.
            Return stateCheckLicense.ServerFehler
        End Try
        ' Same empty-reply and error-prefix handling as in aquireLicense; the empty test guards
        ' Chars(0).
        If String.IsNullOrEmpty(strResponse) Then Return stateCheckLicense.UnbekannterFehler
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateCheckLicense.UnbekannterFehler
        ' After the error-prefix test, a reply that IsNumeric rejects is reported as a server
        ' failure, not an unknown error. Only numeric replies reach the comparisons below.
        If Not IsNumeric(strResponse) Then Return stateCheckLicense.ServerFehler

        ' String.Equals on two strings is exact and ordinal. A reply with a leading space passes
        ' IsNumeric but matches no constant, so it ends as UnbekannterFehler.
        If String.Equals(Lizenz.strResponseKeyOKalleswarOK, strResponse) Then Return stateCheckLicense.OK
        If String.Equals(Lizenz.strResponseKeyOKaber3HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber3HardwareIDfalsch
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber2HardwareIDfalsch
        If String.Equals(Lizenz.strResponseKeyOKaber1HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber1HardwareIDfalsch

        If String.Equals(Lizenz.strResponseKeyFalschOderGeloescht, strResponse) Then Return stateCheckLicense.KeyFalschOderGeloescht
        If String.Equals(Lizenz.strResponseKeyOKwarDeaktivWurdeWiederAktiviert, strResponse) Then Return stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert
        If String.Equals(Lizenz.strResponseKeyOKwarDeaktivWurdeNichtAktiviert, strResponse) Then Return stateCheckLicense.KeyOKwarDeaktivWurdeNichtAktiviert
        If String.Equals(Lizenz.strResponseSeriennummerDeaktiviert, strResponse) Then Return stateCheckLicense.SeriennummerDeaktiviert
        ' A second reply that maps to KeyOKwarDeaktivWurdeWiederAktiviert, alongside the
        ' deactivated case above.
        If String.Equals(Lizenz.strResponseKeyOKwarGeloeschtWurdeWiederAktiviert, strResponse) Then Return stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert

        If String.Equals(Lizenz.strResponseSeriennummerPasstNichtZumProgramm, strResponse) Then Return stateCheckLicense.SeriennummerPasstNichtZumProgrammnamen
        If String.Equals(Lizenz.strResponseProgrammVersionZuHoch, strResponse) Then Return stateCheckLicense.ProgrammVersionZuHoch

        ' A numeric reply that matches no constant is an unknown error. This method never returns
        ' SeriennummerGesperrt; LockedLicense reports locks separately.
        Return stateCheckLicense.UnbekannterFehler
    End Function

    ''' <summary>
    ''' Any call to this overload is a compile error. Unlike the current check, it sends no product
    ''' data, has no IsNumeric test, and returns OK for any reply it does not match.
    ''' </summary>
    <Obsolete("checkLicenseOnline mit Produktnamen, Produktversion verwenden", True)>
    Private Function checkLicenseOnline(p_key, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1, p_Proxy) As stateCheckLicense
        Dim ht As Hashtable
        Dim urlCheckLicenseParameter As String
        Dim strResponse As String

        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterLicenseKey, p_key)
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterHardwareID2Prozessor, p_CPU)
        ht.Add(Lizenz.UrlParameterHardwareID1Motherboard, p_Motherboard)
        ht.Add(Lizenz.UrlParameterHardwareID3Festplatte, p_HDD1)
        urlCheckLicenseParameter = ModWeb.getUrl(lizenzServerUrl(UrlCheckLicense), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(urlCheckLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            Return stateCheckLicense.ServerFehler
        End Try
        If String.IsNullOrEmpty(strResponse) Then Return stateCheckLicense.UnbekannterFehler
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateCheckLicense.UnbekannterFehler

        If String.Equals(Lizenz.strResponseKeyOKaber3HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber3HardwareIDfalsch
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber2HardwareIDfalsch
        If String.Equals(Lizenz.strResponseKeyOKaber1HardwareIDfalsch, strResponse) Then Return stateCheckLicense.KeyOKaber1HardwareIDfalsch

        If String.Equals(Lizenz.strResponseKeyFalschOderGeloescht, strResponse) Then Return stateCheckLicense.KeyFalschOderGeloescht
        If String.Equals(Lizenz.strResponseKeyOKwarDeaktivWurdeWiederAktiviert, strResponse) Then Return stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert
        If String.Equals(Lizenz.strResponseKeyOKwarDeaktivWurdeNichtAktiviert, strResponse) Then Return stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert
        If String.Equals(Lizenz.strResponseSeriennummerDeaktiviert, strResponse) Then Return stateCheckLicense.SeriennummerDeaktiviert

        If String.Equals(Lizenz.strResponseSeriennummerPasstNichtZumProgramm, strResponse) Then Return stateCheckLicense.SeriennummerPasstNichtZumProgrammnamen
        If String.Equals(Lizenz.strResponseProgrammVersionZuHoch, strResponse) Then Return stateCheckLicense.ProgrammVersionZuHoch

        Return stateCheckLicense.OK
    End Function

    Private Function checkLicenseOnline(p_liz) As stateCheckLicense
        ' For an untyped Lizenz argument, Nothing is caught first; any other non-Lizenz value
        ' makes CType throw InvalidCastException.
        If p_liz Is Nothing Then Return stateCheckLicense.UnbekannterFehler
        Return checkLicenseOnline(CType(p_liz, Lizenz).ServerAntwort,
                      CType(p_liz, Lizenz).Seriennummer,
                      CType(p_liz, Lizenz).Win32_Processor_ProcessorId,
                      CType(p_liz, Lizenz).Win32_BaseBoard_SerialNumber,
                      CType(p_liz, Lizenz).Win32_LogicalDisk_VolumeSerialNumber,
                      CType(p_liz, Lizenz).SoftwareName, CType(p_liz, Lizenz).SoftwareVersion)
    End Function

    Private Function checkLicenseOnline(p_liz, p_Proxy) As stateCheckLicense
        ' Same as above, but it passes the proxy on to the typed overload.
        If p_liz Is Nothing Then Return stateCheckLicense.UnbekannterFehler
        Return checkLicenseOnline(CType(p_liz, Lizenz).ServerAntwort,
                      CType(p_liz, Lizenz).Seriennummer,
                      CType(p_liz, Lizenz).Win32_Processor_ProcessorId,
                      CType(p_liz, Lizenz).Win32_BaseBoard_SerialNumber,
                      CType(p_liz, Lizenz).Win32_LogicalDisk_VolumeSerialNumber,
                      CType(p_liz, Lizenz).SoftwareName, CType(p_liz, Lizenz).SoftwareVersion, p_Proxy)
    End Function

    Private Function checkLicenseOffline(p_key, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1) As stateCheckLicense
        ' The offline check leaves everything to Lizenz.isValid and uses no network. A False
        ' result always becomes UnbekannterFehler, so none of the specific key or hardware
        ' statuses can arise offline.
        If Lizenz.isValid(p_key, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1) Then Return stateCheckLicense.OK
        Return stateCheckLicense.UnbekannterFehler
    End Function
    Private Function checkLicenseOffline(p_liz) As stateCheckLicense
        ' Nothing gives UnbekannterFehler; any other non-Lizenz value makes CType throw.
        If p_liz Is Nothing Then Return stateCheckLicense.UnbekannterFehler
        Return checkLicenseOffline(CType(p_liz, Lizenz).ServerAntwort,
                      CType(p_liz, Lizenz).Seriennummer,
                      CType(p_liz, Lizenz).Win32_Processor_ProcessorId,
                      CType(p_liz, Lizenz).Win32_BaseBoard_SerialNumber,
                      CType(p_liz, Lizenz).Win32_LogicalDisk_VolumeSerialNumber)
    End Function

    Public Function returnLicense(p_key As String, p_Seriennummer As String, p_ProduktName As String, p_ProduktVersion As String) As stateReturnLicense
        ' Passes String.Empty into the ByRef reply parameter, so the server's reply is discarded,
        ' and no proxy is used.
        Return returnLicense(p_key, p_Seriennummer, p_ProduktName, p_ProduktVersion, Nothing, String.Empty)
    End Function

    Public Function returnLicense(p_Key As String, p_Seriennummer As String, p_ProduktName As String, p_ProduktVersion As String, p_Proxy As System.Net.WebProxy, ByRef r_ServerAntwort As String) As stateReturnLicense
        Dim ht As Hashtable
        Dim urlReturnLicenseParameter As String = Nothing
        Dim strResponse As String

        ' Release sends the key, serial number, product name and version, but no hardware IDs.
        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterLicenseKey, p_Key)
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterProduktName, p_ProduktName)
        ht.Add(Lizenz.UrlParameterProduktVersion, p_ProduktVersion)

        urlReturnLicenseParameter = ModWeb.getUrl(lizenzServerUrl(UrlReturnLicense), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(urlReturnLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            ' On a WebException, r_ServerAntwort keeps the value the caller passed in.
            Return stateReturnLicense.ServerFehler
        End Try
        ' The reply is stored before any test, so the caller sees the server's text for every
        ' outcome except a WebException.
        r_ServerAntwort = strResponse
        If String.IsNullOrEmpty(strResponse) Then Return stateReturnLicense.UnbekannterFehler
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateReturnLicense.UnbekannterFehler
        ' Release also reuses the response constants with its own meanings. The two-wrong-IDs
        ' reply means the key is not in the database, and the one-wrong-ID reply means it was
        ' already deactivated. Any other reply that is not empty and not error-prefixed counts as
        ' OK.
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateReturnLicense.LizenzschluesselNichtInDatenbankVorhanden
        If String.Equals(Lizenz.strResponseKeyOKaber1HardwareIDfalsch, strResponse) Then Return stateReturnLicense.LizenzschluesselSchonDeaktiviert
        Return stateReturnLicense.OK
    End Function

    ''' <summary>
    ''' Any call to this overload is a compile error; it leaves product name and version out of the
    ''' release request.
    ''' </summary>
    <Obsolete("returnLicense mit Produktnamen, Produktversion verwenden", True)>
    Public Function returnLicense(p_Key As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy, ByRef r_ServerAntwort As String) As stateReturnLicense
        Dim ht As Hashtable
        Dim urlReturnLicenseParameter As String = Nothing
        Dim strResponse As String

        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterAssemblyVersion, getAssembly())
        ht.Add(Lizenz.UrlParameterLicenseKey, p_Key)
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        urlReturnLicenseParameter = ModWeb.getUrl(lizenzServerUrl(UrlReturnLicense), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(urlReturnLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            Return stateReturnLicense.ServerFehler
        End Try
        r_ServerAntwort = strResponse
        If String.IsNullOrEmpty(strResponse) Then Return stateReturnLicense.UnbekannterFehler
        If strResponse.Chars(0) = Lizenz.strResponseFehler Then Return stateReturnLicense.UnbekannterFehler
        If String.Equals(Lizenz.strResponseKeyOKaber2HardwareIDfalsch, strResponse) Then Return stateReturnLicense.LizenzschluesselNichtInDatenbankVorhanden
        If String.Equals(Lizenz.strResponseKeyOKaber1HardwareIDfalsch, strResponse) Then Return stateReturnLicense.LizenzschluesselSchonDeaktiviert
        Return stateReturnLicense.OK
    End Function

    Public Function returnLicense(p_liz As Lizenz) As stateReturnLicense
        ' Uses the stored SoftwareName and SoftwareVersion with no proxy, and the four-argument
        ' overload discards the server reply.
        If p_liz Is Nothing Then Return stateReturnLicense.UnbekannterFehler
        Return returnLicense(p_liz.ServerAntwort, p_liz.Seriennummer, p_liz.SoftwareName, p_liz.SoftwareVersion)
    End Function

    ''' <summary>
    ''' Lizenz beim Lizenzserver freigeben
    ''' </summary>
    ''' <param name="p_Liz"></param>
    ''' <param name="p_ProduktName"></param>
    ''' <param name="p_ProduktVersion"></param>
    ''' <param name="p_Proxy"></param>
    ''' <param name="p_keyForInfoText">Antwort des Lizenzservers</param>
    ''' <returns></returns>
    Public Function returnLicense(p_liz As Lizenz, p_ProduktName As String, p_ProduktVersion As String, p_Proxy As System.Net.WebProxy, ByRef p_keyForInfoText As String) As stateReturnLicense
        ' Here the product name and version come from the caller, not from the Lizenz, and the
        ' reply comes back through p_keyForInfoText.
        If p_liz Is Nothing Then Return stateReturnLicense.UnbekannterFehler
        Return returnLicense(p_liz.ServerAntwort, p_liz.Seriennummer, p_ProduktName, p_ProduktVersion, p_Proxy, p_keyForInfoText)
    End Function

    Public Function getTime(p_Proxy As System.Net.WebProxy) As DateTime
        ' Uses the UrlGetTime template; the Friend overload accepts another one.
        Return getTime(UrlGetTime, p_Proxy)
    End Function

    Friend Function getTime(p_UrlGetTimeWithoutParameter As String, p_Proxy As System.Net.WebProxy) As DateTime

        Dim strResponse As String
        Dim strDate As String
        Dim JJJJ, MM, TT As Integer
        Dim mm2, hh, SS As Integer
        Dim dateUrlGetTimeParameter As String
        Dim dateResponse As DateTime
        ' The time query has no parameters, so getUrl receives Nothing instead of a table.
        dateUrlGetTimeParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlGetTimeWithoutParameter), Nothing)
        ' This request is not inside a Try, so a WebException from it reaches the caller, unlike
        ' the other server queries in this module.
        strResponse = ModWeb.getHTTPResponse(dateUrlGetTimeParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, False)
        strDate = strResponse
        ' The fields start at zero and are used only when parsing succeeds.
        JJJJ = 0
        MM = 0
        TT = 0
        hh = 0
        mm2 = 0
        SS = 0
        ' An empty or short reply skips parsing and goes to the fallbacks below.
        If Not String.IsNullOrEmpty(strDate) AndAlso strDate.Length >= 18 Then
            If ConvertTimeStringToDate(strDate, JJJJ, MM, TT, hh, mm2, SS) Then
                ' The DateTime constructor throws ArgumentOutOfRangeException for parts outside
                ' their range, such as month 13, and nothing here catches it.
                dateResponse = New DateTime(JJJJ, MM, TT, hh, mm2, SS)
                Return dateResponse
            End If
        End If
        ' When the server time cannot be used but Windows reports a connection, the local clock is
        ' returned instead.
        If InternetConnectionAvailableOverWinApi() Then Return DateTime.Now
        ' With no usable reply and no connection, a fixed constant date is returned, independent
        ' of the machine's clock.
        dateResponse = New DateTime(1980, 6, 13, 12, 0, 0)
        Return dateResponse
    End Function


    ''' <summary>
    ''' Reads a timestamp at fixed positions in the layout TT.MM.JJJJ hh:mm:ss: day at index 0,
    ''' month at 3, four-digit year at 6, hour at 11, minute at 14 and second at 17. The characters
    ''' at indexes 2, 5, 10, 13 and 16 are never read, so any separator works. The method returns
    ''' False at the first field that fails Int32.TryParse, leaving earlier ByRef outputs set. A
    ''' non-String argument makes DirectCast throw.
    ''' </summary>
    Private Function ConvertTimeStringToDate(ByVal strDate As Object, ByRef Jahr As Integer, ByRef Monat As Integer, ByRef Tag As Integer, ByRef Stunde As Integer, ByRef Minute As Integer, ByRef Sekunde As Integer) As Boolean
        If Int32.TryParse(DirectCast(strDate, String).Substring(6, 4), Jahr) Then
        Else
            Return False
        End If
        If Int32.TryParse(DirectCast(strDate, String).Substring(3, 2), Monat) Then
        Else
            Return False
        End If
        If Int32.TryParse(DirectCast(strDate, String).Substring(0, 2), Tag) Then
        Else
            Return False
        End If
        If Int32.TryParse(DirectCast(strDate, String).Substring(11, 2), Stunde) Then
        Else
            Return False
        End If
        If Int32.TryParse(DirectCast(strDate, String).Substring(14, 2), Minute) Then
        Else
            Return False
        End If
        ' True is returned only here, after all six fields have parsed.
        If Int32.TryParse(DirectCast(strDate, String).Substring(17, 2), Sekunde) Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function getLevelOfLicense(p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As Integer
        ' Uses the UrlLevelLicense template; the Friend overload accepts another one.
        Return getLevelOfLicense(UrlLevelLicense, p_SoftwareName, p_Seriennummer, p_Proxy)
    End Function

    Friend Function getLevelOfLicense(p_UrlLevelLicenseWithoutParameter As String, p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As Integer
        Dim strResponse, strUrlLevelLicenseParameter As String
        Dim responseInt As Integer
        Dim ht As Hashtable
        ht = New Hashtable
        ' The level query sends only the serial number and product name.
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterProduktName, p_SoftwareName)
        strUrlLevelLicenseParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlLevelLicenseWithoutParameter), ht)
        Try
            strResponse = ModWeb.getHTTPResponse(strUrlLevelLicenseParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            ' A WebException gives level 0.
            Return 0
        End Try
        ' A reply that IsNumeric rejects, including an empty one, gives -13, which differs from
        ' the 0 returned on network failure.
        If Not IsNumeric(strResponse) Then Return -13
        responseInt = 0
        ' A reply of 3 gives 3. Numeric text that is not a whole Int32, such as 2.5 or a value
        ' above 2147483647, passes IsNumeric, fails TryParse and gives 0.
        If Integer.TryParse(strResponse, responseInt) Then Return responseInt
        Return 0
    End Function

    ''' <summary>
    ''' liefert ob eine Lizenz susbcriptionberechtigt ist: Verfügbarkeit auf neue Updates
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getUpdateSubscriptionOfLicense(p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As Boolean
        ' Uses the UrlUpdateSubscriptionOfLicense template.
        Return getUpdateSubscriptionOfLicense(UrlUpdateSubscriptionOfLicense, p_SoftwareName, p_Seriennummer, p_Proxy)
    End Function

    ''' <summary>
    ''' liefert die Max-Version der Lizenz
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getMaxVersionOfLicense(p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As String
        ' Uses the UrlMaxVersionOfLicense template; the result is version text, or String.Empty.
        Return getMaxVersionOfLicense(UrlMaxVersionOfLicense, p_SoftwareName, p_Seriennummer, p_Proxy)
    End Function

    ''' <summary>
    ''' liefert ob eine Lizenz susbcriptionberechtigt ist: Verfügbarkeit auf neue Updates
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function getUpdateSubscriptionOfLicense(p_UrlUpdateSubscriptionOfLicenseWithoutParameter As String, p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As Boolean
        Dim strResponse As String
        Dim ht As Hashtable
        Dim strUrlUpdateSubscriptionOfLicenseWithParameter As String

        ' Sends only the serial number and product name.
        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterProduktName, p_SoftwareName)
        strUrlUpdateSubscriptionOfLicenseWithParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlUpdateSubscriptionOfLicenseWithoutParameter), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(strUrlUpdateSubscriptionOfLicenseWithParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
        Catch ex As System.Net.WebException
            ' A WebException gives False.
            Return False
        End Try
        ' Only a reply equal to true gives True; false, an empty reply and any other text all give
        ' False.
        If strResponse = "true" Then Return True
        If strResponse = "false" Then Return False
        Return False
    End Function

    ''' <summary>
    ''' liefert die Max-Version der Lizenz
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function getMaxVersionOfLicense(p_UrlMaxVersionOfLicenseWithoutParameter As String, p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As String
        Dim strResponse As String
        Dim ht As Hashtable
        Dim strUrlMaxVersionOfLicenseWithParameter As String

        ht = New Hashtable
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterProduktName, p_SoftwareName)
        ' Sends the serial number and product name only; the reply is returned as text.
        strUrlMaxVersionOfLicenseWithParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlMaxVersionOfLicenseWithoutParameter), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(strUrlMaxVersionOfLicenseWithParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
            ' An empty or Nothing reply means there is no max version, so String.Empty is
            ' returned.
            If String.IsNullOrEmpty(strResponse) Then Return String.Empty
            ' Building a System.Version checks that the reply reads as a version in major.minor or
            ' longer form. Only WebException is caught here, so a reply the constructor rejects
            ' raises its own exception to the caller. The Version object is not kept, and the raw
            ' text is returned.
            Dim vs As New System.Version(strResponse)
        Catch ex As System.Net.WebException
            Return String.Empty
        End Try
        Return strResponse
    End Function

    ''' <summary>
    ''' Level und UpdateSubscription synchron abfragen
    ''' </summary>
    ''' <param name="p_SoftwareName"></param>
    ''' <param name="p_Seriennummer"></param>
    ''' <param name="p_Proxy"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getLevelAndUpdateSubscriptionOfLicense(p_SoftwareName As String, p_Seriennummer As String, p_Proxy As System.Net.WebProxy) As Tuple(Of Integer, Boolean)
        ' Makes two separate requests in argument order, level first and then subscription. Each
        ' falls back on its own: 0 or -13 for the level, False for the subscription.
        Return New Tuple(Of Integer, Boolean)(getLevelOfLicense(p_SoftwareName, p_Seriennummer, p_Proxy), getUpdateSubscriptionOfLicense(p_SoftwareName, p_Seriennummer, p_Proxy))
    End Function

    ''' <summary>
    ''' Statuscodes, welche zurückgegeben werden, wenn eine Lizenz Gesperrt ist.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum stateLockedLicense
        ''' <summary>
        ''' The negative values match the integers the server sends; LockedLicense compares the
        ''' parsed reply against them.
        ''' </summary>
        SeriennummerNichtInDatenbank = -2
        SeriennummerGesperrt = -1
        ''' <summary>
        ''' Without explicit values, VB numbers these members after -1, so ServerFehler is 0 and
        ''' AllesOK is 1. Reordering the members changes these values.
        ''' </summary>
        ServerFehler
        AllesOK
    End Enum

    ''' <summary>
    ''' Seriennummer von Server überprüfen (gesperrt?)
    ''' </summary>
    ''' <param name="p_Seriennummer"></param>
    ''' <param name="p_ProduktName"></param>
    ''' <param name="p_ProduktVersion"></param>
    ''' <param name="p_Proxy"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LockedLicense(p_Seriennummer As String, p_ProduktName As String, p_ProduktVersion As String, p_Proxy As System.Net.WebProxy) As stateLockedLicense
        ' Uses the UrlLockedLicense template; the Friend overload accepts another one.
        Return LockedLicense(UrlLockedLicense, p_Seriennummer, p_ProduktName, p_ProduktVersion, p_Proxy)
    End Function

    Friend Function LockedLicense(p_UrlLockedLicenseWithoutParameter As String, p_Seriennummer As String, p_ProduktName As String, p_ProduktVersion As String, p_Proxy As System.Net.WebProxy) As stateLockedLicense
        Dim ht As Hashtable
        Dim strUrlLockedLicenseWithParameter As String
        Dim strResponse As String
        Dim iIntResponse As Integer
        ht = New Hashtable
        ' The lock query sends the serial number, product name and version, but no key or hardware
        ' IDs.
        ht.Add(Lizenz.UrlParameterSeriennummer, p_Seriennummer)
        ht.Add(Lizenz.UrlParameterProduktName, p_ProduktName)
        ht.Add(Lizenz.UrlParameterProduktVersion, p_ProduktVersion)
        strUrlLockedLicenseWithParameter = ModWeb.getUrl(lizenzServerUrl(p_UrlLockedLicenseWithoutParameter), ht)

        Try
            strResponse = ModWeb.getHTTPResponse(strUrlLockedLicenseWithParameter, p_Proxy, Nothing, Nothing, False, "", "", 0, True)
            ' An empty reply is reported as ServerFehler.
            If String.IsNullOrEmpty(strResponse) Then
                Return stateLockedLicense.ServerFehler
            End If
            iIntResponse = 0
            ' A reply that is not an Int32 is ServerFehler.
            If Not Integer.TryParse(strResponse, iIntResponse) Then Return stateLockedLicense.ServerFehler
            ' Negative replies: -2 and -1 map to the members with those values, and any other
            ' negative, such as -5, is read as SeriennummerNichtInDatenbank.
            If iIntResponse < 0 Then
                Select Case iIntResponse
                    Case stateLockedLicense.SeriennummerNichtInDatenbank
                        Return stateLockedLicense.SeriennummerNichtInDatenbank
                    Case stateLockedLicense.SeriennummerGesperrt
                        Return stateLockedLicense.SeriennummerGesperrt
                    Case Else
                        Return stateLockedLicense.SeriennummerNichtInDatenbank
                End Select
            End If
            ' Any positive reply, such as 1 or 7, is AllesOK, while a reply of 0 falls through to
            ' ServerFehler.
            If iIntResponse > 0 Then Return stateLockedLicense.AllesOK
            Return stateLockedLicense.ServerFehler
        Catch ex As System.Net.WebException
            ' Only WebException is mapped to ServerFehler here; other exceptions reach the caller.
            Return stateLockedLicense.ServerFehler
        End Try
    End Function

End Module
