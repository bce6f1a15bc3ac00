Imports System.IO
Imports Galnelio.Lizenz
Imports Galnelio.Web
Imports Xunit

''' <summary>
''' The licence tool (ModMain.Main), the server calls of ModLizenz, the URL building and the
''' request text.
''' </summary>
Public Class LizenzprogrammTests

    ''' <summary>
    ''' Captures what ModMain.Main writes to the console. The old writer is restored in Finally even
    ''' when Main throws, so later output is not lost.
    ''' </summary>
    Private Shared Function ausgabe(ByVal ParamArray p_Args() As String) As String
        Dim alt As TextWriter = Console.Out
        Dim text As New StringWriter()
        Console.SetOut(text)
        Try
            ModMain.Main(p_Args)
        Finally
            Console.SetOut(alt)
        End Try
        Return text.ToString()
    End Function

    <Fact>
    Public Sub TheToolHandlesEachArgumentForm()
        Using umgebung As New LizenzTestUmgebung()
            ' Named after a new product in the temp folder, so Dispose deletes it.
            Dim datei As String = Path.Combine(Path.GetTempPath(), umgebung.neuesProdukt() & ".lic")
            ' Product, version, serial number and licence file: the server refuses.
            Assert.Contains("Lizenz konnte nicht aquirieren werden", ausgabe("/demo", "Galnelio", "1.0", "ABCD-1234", datei))
            ' A refused request leaves no licence file.
            Assert.False(File.Exists(datei))
            ' The same through proxy address "0", which means no proxy.
            Assert.Contains("Lizenz konnte nicht aquirieren werden", ausgabe("/demo", "Galnelio", "1.0", "ABCD-1234", datei, "0", "8080"))
            ' A licence file that cannot be read.
            Assert.StartsWith("Ladefehler der Abfragedatei /" & datei & "/ : ", ausgabe("/demo", datei))
            ' Without arguments only the prompt for the licence number shows.
            Assert.Equal("", ausgabe())
            ' The prompt goes through the message box callback, not the console. The output is
            ' therefore empty and the prompt is in Meldungen.
            Assert.Equal({"Bitte Lizenz-Nr eingeben!"}, umgebung.Meldungen)
            ' "/hilfe" makes Main throw InvalidOperationException instead of printing.
            Assert.Throws(Of InvalidOperationException)(Sub() ausgabe("/hilfe"))
        End Using
    End Sub

    <Fact>
    Public Sub EveryServerCallIsRefusedByTheStandInServer()
        Using umgebung As New LizenzTestUmgebung()
            Dim antwort As String = Nothing
            ' aquireLicense returns its state and puts the server's reply in the ByRef antwort.
            ' The refusal maps to UnbekannterFehler.
            Assert.Equal(ModLizenz.stateAquireLicense.UnbekannterFehler, ModLizenz.aquireLicense(antwort, "ABCD-1234", "CPU", "MB", "HDD", "Galnelio", "1.0", Nothing))
            Assert.Equal(LizenzServer.Ablehnung, antwort)
            Assert.Equal(ModLizenz.stateCheckLicense.UnbekannterFehler, ModLizenz.checkLicense("KEY", "ABCD-1234", "CPU", "MB", "HDD", "Galnelio", "1.0", True))
            Assert.Equal(ModLizenz.stateReturnLicense.UnbekannterFehler, ModLizenz.returnLicense("KEY", "ABCD-1234", "Galnelio", "1.0"))
            ' For the same refusal LockedLicense reports ServerFehler, unlike the three calls
            ' before it.
            Assert.Equal(ModLizenz.stateLockedLicense.ServerFehler, ModLizenz.LockedLicense("ABCD-1234", "Galnelio", "1.0", Nothing))
            ' The refused level query comes back as -13, and the subscription query as False.
            Assert.Equal(-13, ModLizenz.getLevelOfLicense("Galnelio", "ABCD-1234", Nothing))
            Assert.False(ModLizenz.getUpdateSubscriptionOfLicense("Galnelio", "ABCD-1234", Nothing))
            ' Without a server time: the local clock with a connection, else the fixed date.
            Dim zeit As Date = ModLizenz.getTime(Nothing)
            ' Passes with either the fixed fallback date or a local clock within one minute of
            ' now.
            Assert.True(zeit = New Date(1980, 6, 13, 12, 0, 0) OrElse Math.Abs(Date.Now.Subtract(zeit).TotalMinutes) < 1)
            ' The offline check refuses every key.
            Assert.Equal(ModLizenz.stateCheckLicense.UnbekannterFehler, ModLizenz.checkLicense("KEY", "ABCD-1234", "CPU", "MB", "HDD", "Galnelio", "1.0", False))
        End Using
        ' No server at all: the calls report ServerFehler.
        Assert.Equal(ModLizenz.stateCheckLicense.ServerFehler, ModLizenz.checkLicense("KEY", "ABCD-1234", "CPU", "MB", "HDD", "Galnelio", "1.0", True))
    End Sub

    <Fact>
    Public Sub TheUrlCarriesEachParameterEncoded()
        Dim ht As New Hashtable From {{Lizenz.UrlParameterSeriennummer, "AB CD&1"}, {Lizenz.UrlParameterHardwareID1Motherboard, "MB"},
                                      {Lizenz.UrlParameterHardwareID2Prozessor, "CPU"}, {Lizenz.UrlParameterAssemblyVersion, "1.2"}}
        ' Parameters the table lacks still appear with an empty value, such as hardware3 and
        ' hardware5. The space and the & in the serial number are encoded as %20 and %26.
        Dim url As String = ModWeb.getUrl(ModLizenz.UrlGetLicense, ht)
        Assert.StartsWith("http://license.example/lizenz?function=1&seriennummer_name=AB%20CD%261&hardware1=MB&hardware2=CPU&hardware3=&hardware5=", url)
        Assert.EndsWith("&AssemblyVersion=1.2", url)
        ' With Nothing as the table, every parameter of UrlCheckLicense stays empty.
        Assert.Equal("https://license.example/?login=YOUR_LOGIN&password=YOUR_PASSWORD&function=3&key=&PCProductNumber=&ProduktVersion=&seriennummer_name=",
                     ModWeb.getUrl(ModLizenz.UrlCheckLicense, Nothing))
    End Sub

    <Fact>
    Public Sub TheRequestTextHoldsProductSerialNumberAndHardwareIds()
        Dim text As String = ModAktivierungsTexte.getAktivierungsText("Galnelio", "2.1", "ABCD-1234", "01234 / 56 78 91", "info@galnelio.example", "CPU1", "MB2", "HDD3")
        ' The patterns allow an optional space after each colon and require CRLF line ends.
        Assert.Matches("Produktname: ?Galnelio v2.1\r\n", text)
        Assert.Matches("Seriennummer: ?ABCD-1234\r\n", text)
        Assert.Matches("per Fax an: ?01234 / 56 78 91\r\n", text)
        Assert.Matches("Rechnerschlüssel 1: ?CPU1\r\nRechnerschlüssel 2: ?MB2\r\nRechnerschlüssel 3: ?HDD3\r\n", text)
        ' The text ends with a tab and the team line, with no line break after it.
        Assert.EndsWith(vbTab & "Ihr Galnelio-Team", text)
    End Sub

    <Fact>
    Public Sub TheLicenceKeepsItsDataAndReadsOrWritesNoFileWithThePlaceholderKey()
        Using umgebung As New LizenzTestUmgebung()
            Dim liz As New Lizenz("Galnelio", "1.0", 2, True, New Date(2024, 1, 2, 3, 4, 5, DateTimeKind.Utc), "KEY", "ABCD-1234", "CPU", "MB", "HDD", "2.0")
            ' A round trip through toByteArray and FromByteArray gives a licence equal under the =
            ' operator.
            Assert.True(liz = Lizenz.FromByteArray(liz.toByteArray()))
            Dim datei As String = Path.Combine(Path.GetTempPath(), umgebung.neuesProdukt() & ".lic")
            ' toFile reports failure as False rather than throwing.
            Assert.False(liz.toFile(datei))
            Assert.False(File.Exists(datei))
            ' Three arbitrary bytes are no readable licence. Both the path and the byte overloads
            ' of fromFile return Nothing.
            File.WriteAllBytes(datei, {1, 2, 3})
            Assert.Null(Lizenz.fromFile(datei))
            Assert.Null(Lizenz.fromFile(File.ReadAllBytes(datei)))
        End Using
    End Sub

End Class
