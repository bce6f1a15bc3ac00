Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports Galnelio.Lizenz
Imports Xunit

''' <summary>
''' The paths through the activation wizard, each to its result page.
''' </summary>
Public Class AktivierungsAssistentTests

    ''' <summary>
    ''' Builds a wizard for the given product under LizenzTestUmgebung.Firma with version "1.0",
    ''' installed now. The text delegate returns each key unchanged, so every page text is the key
    ''' itself.
    ''' </summary>
    Private Shared Function neuerAssistent(ByVal p_Produkt As String) As FrmAktivierungsAssistent
        Dim wizard As New FrmAktivierungsAssistent("Lizenzverwaltung", Nothing, LizenzTestUmgebung.Firma, p_Produkt, "1.0", Date.Now, 30, False, Function(text) text)
        ' These contact details come back later in the tests: the first number on the phone
        ' request page, the third in the saved fax text, and the address in the e-mail event.
        wizard.initKontaktdaten("01234 / 56 78 90", "", "01234 / 56 78 91", "info@galnelio.example")
        Return wizard
    End Function

    ''' <summary>
    ''' From the start page to the request of an activation code by the given method.
    ''' </summary>
    Private Shared Sub anfordern(ByVal wizard As FrmAktivierungsAssistent, ByVal p_Methode As RadioButton)
        ' Each doWeiter call leaves the current page according to its checked option. Here the
        ' first call reaches the method choice page, and the second follows the chosen method:
        ' straight to the phone page, or to the serial number entry for fax and e-mail.
        wizard.AssistentStart1.radioAktivierungscodeAnfordern.Checked = True
        wizard.doWeiter(EventArgs.Empty)
        ' The caller passes one of the radio buttons of the wizard's method choice page. Checking
        ' it before the second doWeiter decides the branch.
        p_Methode.Checked = True
        wizard.doWeiter(EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub OnlineActivationRefusedByTheServerEndsOnTheOnlineResultPage()
        ' Both resources are disposed at the end of the block, the later one first. The wizard is
        ' therefore closed before the environment stops the server and removes the product's
        ' files.
        Using umgebung As New LizenzTestUmgebung(), wizard As FrmAktivierungsAssistent = neuerAssistent(umgebung.neuesProdukt())
            ' m_currentAssistentBase is the page shown now. A fresh wizard starts on
            ' AssistentStart1.
            Assert.Same(wizard.AssistentStart1, wizard.m_currentAssistentBase)
            wizard.AssistentStart1.radioOnlineAktivierung.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            Assert.Same(wizard.AssistentEingabeSeriennummer1, wizard.m_currentAssistentBase)
            ' The entered serial number is what the online activation sends, after the proxy page.
            wizard.AssistentEingabeSeriennummer1.tbSeriennummer.Text = "ABCD-1234"
            wizard.doWeiter(EventArgs.Empty)
            Assert.Same(wizard.AssistentProxy1, wizard.m_currentAssistentBase)
            ' With no proxy, the request goes straight to the loopback address the environment
            ' set.
            wizard.AssistentProxy1.radioProxyKeiner.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            ' The wizard stays on the wait page while the online work runs. warten pumps messages
            ' until the page changes, but gives up after 30 seconds, so a hang makes the next
            ' assertion fail instead of blocking the test.
            Assert.Same(wizard.AssistentWarteAufErgebnisDerOnlineAktivitaeten1, wizard.m_currentAssistentBase)
            LizenzTestUmgebung.warten(Function() wizard.m_currentAssistentBase IsNot wizard.AssistentWarteAufErgebnisDerOnlineAktivitaeten1)
            Assert.Same(wizard.AssistentErgebnisOnlineAktivierung1, wizard.m_currentAssistentBase)
            ' On the online result page Back is disabled, and the refused activation wrote no
            ' licence file.
            Assert.False(wizard.buZurueck.Enabled)
            Assert.False(File.Exists(wizard.getLicenseFileName()))
            ' The result text shows the server's refusal.
            Assert.Contains(LizenzServer.Ablehnung, wizard.AssistentErgebnisOnlineAktivierung1.tbStatus.Text)
            ' Next there asks for the serial number again.
            wizard.doWeiter(EventArgs.Empty)
            Assert.Same(wizard.AssistentEingabeSeriennummer1, wizard.m_currentAssistentBase)
        End Using
    End Sub

    <Fact>
    Public Sub OfflineActivationWithACodeTheCheckRefusesEndsOnTheOfflineResultAndCountsTheAttempt()
        Using umgebung As New LizenzTestUmgebung()
            ' The name is kept so that both wizards and the failure counter checks below share one
            ' product.
            Dim produkt As String = umgebung.neuesProdukt()
            Using wizard As FrmAktivierungsAssistent = neuerAssistent(produkt)
                wizard.AssistentStart1.radioAktivierungscodeEintragen.Checked = True
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentAusgabeSeriennummer1, wizard.m_currentAssistentBase)
                wizard.AssistentAusgabeSeriennummer1.tbSeriennummer.Text = "ABCD-1234"
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentOfflineAktivierung1, wizard.m_currentAssistentBase)
                ' The serial number from the previous page is carried over to the offline
                ' activation page.
                Assert.Equal("ABCD-1234", wizard.AssistentOfflineAktivierung1.tbSeriennummer.Text)
                Dim aktivierung As String = Nothing
                ' Handlers run in the order they were added. The lambda records file, code, serial
                ' number and CPU id in one string, and then the module's handler processes the
                ' activation.
                AddHandler wizard.StartOfflineActivation, Sub(s, e, datei, code, seriennummer, cpu, mb, hdd) aktivierung = datei & "|" & code & "|" & seriennummer & "|" & cpu
                AddHandler wizard.StartOfflineActivation, AddressOf ModFrmAktivierungsAssistent.FrmAktivierungsAssistent_StartOfflineAktivierung
                wizard.AssistentOfflineAktivierung1.tbAktivierungscode.Text = "CODE-0000"
                wizard.doWeiter(EventArgs.Empty)
                ' The event receives the licence file name the wizard computes, the entered code
                ' and serial number, and the CPU id that getCPU returns.
                Assert.Equal(wizard.getLicenseFileName() & "|CODE-0000|ABCD-1234|" & wizard.getCPU(), aktivierung)
                Assert.Same(wizard.AssistentErgebnisOfflineAktivierung1, wizard.m_currentAssistentBase)
                Assert.False(File.Exists(wizard.getLicenseFileName()))
                ' After a refused code the offline result page leaves Next disabled, so the user
                ' cannot go on from there.
                Assert.False(wizard.buWeiter.Enabled)
            End Using
            ' A second wizard on the same product, so its refused code adds to the same counter.
            Using wizard As FrmAktivierungsAssistent = neuerAssistent(produkt)
                ' The phone path shows the hardware ids and ends the same way.
                anfordern(wizard, wizard.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerTelefon)
                Assert.Same(wizard.AssistentAnforderungPerTelefon1, wizard.m_currentAssistentBase)
                wizard.AssistentAnforderungPerTelefon1.tbSeriennummer.Text = "ABCD-1234"
                Assert.Equal("01234 / 56 78 90", wizard.AssistentAnforderungPerTelefon1.tbTelefon.Text)
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentOfflineAktivierungPerTelefon1, wizard.m_currentAssistentBase)
                ' The phone page shows the hardware ids to read out. tbCPU holds the same value as
                ' getCPU.
                Assert.Equal(wizard.getCPU(), wizard.AssistentOfflineAktivierungPerTelefon1.tbCPU.Text)
                wizard.AssistentOfflineAktivierungPerTelefon1.tbAktivierungscode.Text = "CODE-0000"
                ' No StartOfflineActivation handler is attached to this wizard. Next still moves
                ' to the offline result page.
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentErgebnisOfflineAktivierung1, wizard.m_currentAssistentBase)
            End Using
            ' The two refused codes were counted for the product; at MaxFehlversuche the wizard no longer opens.
            For i As Integer = 3 To ModAllgemein.MaxFehlversuche - 1
                ' The loop starts at 3 because two failures are already counted. With
                ' MaxFehlversuche = 5, for example, it runs for 3 and 4, and the count reaches 4,
                ' one below the limit.
                ModAllgemein.increaseError(produkt)
            Next
            ' Below the limit checkErrors is True. The single increase that follows reaches
            ' MaxFehlversuche and turns it False.
            Assert.True(ModAllgemein.checkErrors(produkt))
            ModAllgemein.increaseError(produkt)
            Assert.False(ModAllgemein.checkErrors(produkt))
            ' At the limit the wizard is not opened; the call throws
            ' MaxAttemptsWrongActivationKeyException instead.
            Assert.Throws(Of MaxAttemptsWrongActivationKeyException)(Sub() ModProgrammstart.showAktivierungsAssistent(LizenzTestUmgebung.Firma, produkt, "1.0", Date.Now))
            ' Resetting clears the product's counter, so checkErrors is True again.
            ModAllgemein.resetErrors(produkt)
            Assert.True(ModAllgemein.checkErrors(produkt))
        End Using
    End Sub

    <Fact>
    Public Sub RequestByFaxSavesTheRequestTextAndByEmailSendsIt()
        Using umgebung As New LizenzTestUmgebung()
            Dim produkt As String = umgebung.neuesProdukt()
            ' The request text goes to the temp folder under the product's name.
            ' LizenzTestUmgebung deletes files there named after its products.
            Dim faxDatei As String = Path.Combine(Path.GetTempPath(), produkt & ".txt")
            Using wizard As FrmAktivierungsAssistent = neuerAssistent(produkt)
                ' The module's handler is what turns the fax page's Next into a saved file at the
                ' chosen path.
                AddHandler wizard.SaveFaxToGetActivationCode, AddressOf ModFrmAktivierungsAssistent.FrmAktivierungsAssistent_SaveFaxToGetActivationCode
                anfordern(wizard, wizard.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerFax)
                wizard.AssistentEingabeSeriennummer1.tbSeriennummer.Text = "ABCD-1234"
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentAnforderungPerFax1, wizard.m_currentAssistentBase)
                wizard.AssistentAnforderungPerFax1.tbSpeicherort.Text = faxDatei
                ' With the template display off, Next only saves and moves on. The test reads the
                ' file itself below.
                wizard.AssistentAnforderungPerFax1.cbFaxVorlageAnzeigen.Checked = False
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentAnforderungErfolgreich1, wizard.m_currentAssistentBase)
                ' Read with Encoding.Default. The checked values are plain ASCII, so they match
                ' under either code page.
                Dim text As String = File.ReadAllText(faxDatei, System.Text.Encoding.Default)
                Assert.Contains(produkt, text)
                Assert.Contains("ABCD-1234", text)
                ' The third contact number is the fax number the request is addressed to.
                Assert.Contains("01234 / 56 78 91", text)
            End Using
            Using wizard As FrmAktivierungsAssistent = neuerAssistent(produkt)
                Dim email As String = Nothing
                ' Only name, version, serial number, address and CPU id are recorded; the fax
                ' number and the other hardware ids are ignored.
                AddHandler wizard.SendEmailToGetActivationCode, Sub(s, e, name, version, seriennummer, fax, adresse, cpu, mb, hdd) email = String.Join("|", name, version, seriennummer, adresse, cpu)
                anfordern(wizard, wizard.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerEmail)
                wizard.AssistentEingabeSeriennummer1.tbSeriennummer.Text = "ABCD-1234"
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentAnforderungPerEmail1, wizard.m_currentAssistentBase)
                ' The e-mail page needs no input. Next raises SendEmailToGetActivationCode and
                ' moves to the success page.
                wizard.doWeiter(EventArgs.Empty)
                ' The name is the product, the version is "1.0" from neuerAssistent, and the
                ' address is the one given to initKontaktdaten.
                Assert.Equal(String.Join("|", produkt, "1.0", "ABCD-1234", "info@galnelio.example", wizard.getCPU()), email)
                Assert.Same(wizard.AssistentAnforderungErfolgreich1, wizard.m_currentAssistentBase)
                ' Back returns to the page before.
                wizard.doZurueck()
                Assert.Same(wizard.AssistentAnforderungPerEmail1, wizard.m_currentAssistentBase)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Hooked to Application.Idle while showAktivierungsAssistent keeps the wizard open. It does
    ''' nothing until a wizard is visible, then unhooks itself before closing it, so only one wizard
    ''' is closed.
    ''' </summary>
    Private Sub schliessenWennWizardOffen(ByVal sender As Object, ByVal e As EventArgs)
        ' An open but not yet visible wizard is skipped, and the next idle event tries again.
        Dim wizard As FrmAktivierungsAssistent = Application.OpenForms.OfType(Of FrmAktivierungsAssistent)().FirstOrDefault(Function(f) f.Visible)
        If wizard Is Nothing Then Return
        RemoveHandler Application.Idle, AddressOf schliessenWennWizardOffen
        wizard.Close()
    End Sub

    <Fact>
    Public Sub EveryTextThePagesAskForIsInTheGermanLanguageFile()
        Using umgebung As New LizenzTestUmgebung()
            Dim produkt As String = umgebung.neuesProdukt()
            ' The program opens the wizard with the German language file, which stays loaded after it closes.
            umgebung.Antwort = MsgBoxResult.Yes
            AddHandler Application.Idle, AddressOf schliessenWennWizardOffen
            ModProgrammstart.showAktivierungsAssistent(LizenzTestUmgebung.Firma, produkt, "1.0", Date.Now)
            Dim deutsch As New CultureInfo("de-DE")
            Dim fehlend As New List(Of String)
            ' Wraps getText and records each non-blank key whose result equals the key trimmed and
            ' upper-cased with German culture rules.
            Dim text As ModFrmAktivierungsAssistent.delegateGetText =
                Function(schluessel)
                    Dim uebersetzt As String = ModFrmAktivierungsAssistent.getText(schluessel)
                    ' A key that the file lacks comes back as itself in upper case.
                    If schluessel.Trim() <> "" AndAlso uebersetzt = schluessel.Trim().ToUpper(deutsch) Then fehlend.Add(schluessel)
                    Return uebersetzt
                End Function
            ' Built with the recording delegate, so every text a page asks for passes through it.
            Using wizard As New FrmAktivierungsAssistent("Lizenzverwaltung", Nothing, LizenzTestUmgebung.Firma, produkt, "1.0", Date.Now, 30, False, text)
                ' Iterates over a copied list of the pages. Navigation with True shows each page
                ' in turn, which makes it request its texts.
                For Each seite As AssistentBase In wizard.grpOptionen.Controls.OfType(Of AssistentBase)().ToList()
                    wizard.Navigation(seite, True)
                Next
                ' The wait page was among the pages shown. Its progress bar is stopped before the
                ' wizard is disposed.
                wizard.AssistentWarteAufErgebnisDerOnlineAktivitaeten1.stoppProgressbar()
            End Using
            ' An empty list means every requested key had an entry in the German file.
            Assert.Empty(fehlend)
        End Using
    End Sub

    <Fact>
    Public Sub TrialPageActivatesBuysOrKeepsTesting()
        Using umgebung As New LizenzTestUmgebung(), wizard As FrmAktivierungsAssistent = neuerAssistent(umgebung.neuesProdukt())
            Dim ereignisse As New List(Of String)
            AddHandler wizard.GoToWebShop, Sub(s, e, link) ereignisse.Add("Shop")
            AddHandler wizard.WeiterTesten, Sub(s, e) ereignisse.Add("WeiterTesten")
            ' The link set here is handed to GoToWebShop; the handler ignores it.
            wizard.initWebShopLink("https://galnelio.example")
            wizard.AssistentStart1.radioKeineSeriennummer.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            Assert.Same(wizard.AssistentTestzeitraum1, wizard.m_currentAssistentBase)
            ' Buying and keep-testing only raise their events. The following choices are still
            ' made on the same trial page.
            wizard.AssistentTestzeitraum1.radioKaufen.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            wizard.AssistentTestzeitraum1.radioWeiterTesten.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            ' Each event fired once, in the order of the choices.
            Assert.Equal({"Shop", "WeiterTesten"}, ereignisse)
            wizard.AssistentTestzeitraum1.radioStartFrmAktivierung.Checked = True
            wizard.doWeiter(EventArgs.Empty)
            ' The activation choice leads back to the start page.
            Assert.Same(wizard.AssistentStart1, wizard.m_currentAssistentBase)
        End Using
    End Sub

End Class
