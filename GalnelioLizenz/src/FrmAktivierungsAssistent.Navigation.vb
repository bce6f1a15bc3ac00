Imports System.IO

''' <summary>
''' Core of the activation wizard: its public constructor, the licence file name and the
''' navigation between the Assistent pages.
''' </summary>
Partial Public Class FrmAktivierungsAssistent

    ''' <summary>
    ''' The form is built from the given texts: product, version and remaining trial days fill the
    ''' text boxes, and the labels and buttons are localized through p_funcGetText. The licence
    ''' location and hardware IDs are prepared next, and the first page is chosen last, after
    ''' everything it needs is in place.
    ''' </summary>
    Public Sub New(ByVal p_Titel As String, ByVal p_Icon As System.Drawing.Icon, ByVal p_ProduktFirma As String, ByVal p_ProduktName As String, ByVal p_Produktversion As String, ByVal p_InstallationsDatum As Date, ByVal p_RestlicheTageBisEndeTest As Integer, ByVal p_ErlaubeLizenzDeaktivierung As Boolean, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        ' The parameterless constructor runs first, because the controls and fields set below are
        ' used right after it.
        Me.New()
        Me.Text = p_Titel
        ' A Nothing icon keeps the form's current icon instead of clearing it.
        If p_Icon IsNot Nothing Then Me.Icon = p_Icon
        Me.tbProduktfirma.Text = p_ProduktFirma
        Me.tbProduktname.Text = p_ProduktName
        Me.tbProduktversion.Text = p_Produktversion
        Me.m_InstallationsDatum = p_InstallationsDatum
        Me.tbRestlicheTageBisEndeTest.Text = CStr(p_RestlicheTageBisEndeTest)
        ' The delegate is kept because Navigation passes it to every page's activate, and the
        ' headlines in NavigationNext and the close prompt are read through it.
        Me.m_funcGetText = p_funcGetText
        Me.labProduktfirma.Text = p_funcGetText("Firma")
        Me.labProduktname.Text = p_funcGetText("Produkt")
        Me.labProduktversion.Text = p_funcGetText("Version")
        Me.labRestlicheTageBisEndeTest.Text = p_funcGetText("Restliche Tage bis Ende Test")
        Me.buWeiter.Text = p_funcGetText("Weiter >")
        Me.buZurueck.Text = p_funcGetText("< Zurück")

        ' For firma "X" and product "Y" this is ApplicationData\X\Y.lic.
        Dim dateiname As String = ModAllgemein.getLicenseFileNameByProduct(p_ProduktFirma, p_ProduktName)
        ' The folder has to exist before any subscriber writes the licence or serial-number file
        ' into it. If it already exists, the call changes nothing.
        Directory.CreateDirectory(Path.GetDirectoryName(dateiname))
        ' Storing only the folder makes getLicenseFileName (folder & "\" &
        ' DateinameLizenzschluessel) give the same path as dateiname, for example
        ' ApplicationData\X\Y.lic again.
        Me.initSpeicherortFuerDieSerienNummer(Path.GetDirectoryName(dateiname))
        ' The fax request goes to "<Produkt>-Aktivierung.txt" in the user's documents folder.
        Me.initSpeicherortFuerDieFaxAktivierung(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), p_ProduktName & "-Aktivierung.txt"))
        Me.initHardwareIDs()

        ' Both start pages are shown as forward steps, so the history begins with exactly one
        ' entry and Zurück stays disabled.
        If Me.isLicenseValid() Then
            Me.AssistentLizenzGueltig1.radioLizenzWeiterNutzen.Checked = True
            Me.Navigation(Me.AssistentLizenzGueltig1, True)
        Else
            Me.Navigation(Me.AssistentStart1, True)
        End If
    End Sub

    ''' <summary>
    ''' Name of the licence file in the folder SpeicherortFuerDieSerienNummer.
    ''' </summary>
    Public ReadOnly Property DateinameLizenzschluessel As String
        Get
            ' The full path is rebuilt from the text boxes on each call and cut to its file name,
            ' e.g. "Y.lic".
            Return Path.GetFileName(ModAllgemein.getLicenseFileNameByProduct(Me.tbProduktfirma.Text, Me.tbProduktname.Text))
        End Get
    End Property

    ''' <summary>
    ''' Forwarding e lets the events raised from NavigationNext carry the button's EventArgs.
    ''' </summary>
    Friend Sub doWeiter(ByVal e As EventArgs)
        Me.NavigationNext(e)
    End Sub

    Friend Sub doZurueck()
        Me.NavigationBack()
    End Sub

    ''' <summary>
    ''' Shows a page: forward steps add it to the history, the page is activated with the headline
    ''' and reports through its events whether Next is allowed.
    ''' </summary>
    Friend Sub Navigation(ByVal p_NextAssistent As AssistentBase, ByVal p_vorwaerts As Boolean, Optional ByVal p_Headline As String = "", Optional ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus = AssistentBase.enumHeadlineStatus.Neutral)
        ' A Nothing page leaves the current page, the history and the buttons unchanged.
        If p_NextAssistent Is Nothing Then Exit Sub
        If m_verlaufAssistentBase Is Nothing Then m_verlaufAssistentBase = New List(Of AssistentBase)
        ' The old page is detached first, so it can no longer toggle buWeiter. On the first call
        ' the current page is still Nothing, and removeHandlerToAssistent ignores that.
        Me.removeHandlerToAssistent(m_currentAssistentBase)
        ' Backward steps add nothing, because NavigationBack has already removed the page being
        ' left, which makes the target the last entry.
        If p_vorwaerts Then m_verlaufAssistentBase.Add(p_NextAssistent)
        m_currentAssistentBase = p_NextAssistent
        Me.addHandlerToAssistent(p_NextAssistent)
        ' For example, Start followed by EingabeSeriennummer gives two entries, which enables
        ' Zurück. A history of one entry disables it.
        Me.buZurueck.Enabled = m_verlaufAssistentBase.Count > 1
        If Me.istHinweisVisible(p_NextAssistent) Then Me.ShowHinweisInfo() Else Me.HideHinweisInfo()
        ' Activation comes last, so any AllowNextStep or NotAllowNextStep the page raises while
        ' activating already reaches buWeiter.
        p_NextAssistent.activate(p_Headline, p_HeadlineStatus, m_funcGetText)
    End Sub

    Private Sub NavigationBack()
        ' With fewer than two entries there is no earlier page to return to.
        If m_verlaufAssistentBase Is Nothing OrElse m_verlaufAssistentBase.Count < 2 Then Exit Sub
        m_verlaufAssistentBase.RemoveAt(m_verlaufAssistentBase.Count - 1)
        ' For a history [Start, Auswahl, Eingabe], Eingabe is removed and Auswahl is shown without
        ' being added again. The headline falls back to "" and Neutral.
        Me.Navigation(m_verlaufAssistentBase(m_verlaufAssistentBase.Count - 1), False)
    End Sub

    ''' <summary>
    ''' The online work runs on the wait page; the proxy page comes first and leads to it.
    ''' </summary>
    Private Sub startOnlineAktivitaet(ByVal p_Art As AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet)
        ' The kind of work is set before the wait page can be activated.
        Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1.ArtDerOnlineAktivitaet = p_Art
        ' Pressing Weiter on the proxy page follows this link in NavigationNext.
        Me.AssistentProxy1.NextAssistentBase = Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1
        Me.Navigation(Me.AssistentProxy1, True)
    End Sub

    Private Sub NavigationNext(ByVal e As EventArgs)
        ' Only the pages listed below react to Weiter. On any other page, such as the wait page,
        ' the click does nothing.
        Dim seite As AssistentBase = m_currentAssistentBase

        If seite Is Me.AssistentStart1 Then
            If Me.AssistentStart1.radioOnlineAktivierung.Checked Then
                ' Setting the wait page as the target marks the online path. The branch for
                ' AssistentEingabeSeriennummer1 tests exactly this to decide where to go.
                Me.AssistentEingabeSeriennummer1.NextAssistentBase = Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True)
            ElseIf Me.AssistentStart1.radioAktivierungscodeAnfordern.Checked Then
                Me.Navigation(Me.AssistentAuswahlAnforderungsMethode1, True)
            ElseIf Me.AssistentStart1.radioAktivierungscodeEintragen.Checked Then
                Me.Navigation(Me.AssistentAusgabeSeriennummer1, True)
            ElseIf Me.AssistentStart1.radioKeineSeriennummer.Checked Then
                Me.Navigation(Me.AssistentTestzeitraum1, True)
            End If

        ElseIf seite Is Me.AssistentErgebnisOnlineAktivierung1 Then
            Me.AssistentEingabeSeriennummer1.NextAssistentBase = Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1
            Me.Navigation(Me.AssistentEingabeSeriennummer1, True)

        ElseIf seite Is Me.AssistentEingabeSeriennummer1 Then
            ' The online path goes through the proxy page. Otherwise the target is the e-mail or
            ' fax page chosen on AssistentAuswahlAnforderungsMethode1.
            If Me.AssistentEingabeSeriennummer1.NextAssistentBase Is Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1 Then
                Me.startOnlineAktivitaet(AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.LizenzAktivieren)
            Else
                Me.Navigation(Me.AssistentEingabeSeriennummer1.NextAssistentBase, True)
            End If

        ElseIf seite Is Me.AssistentProxy1 Then
            Me.Navigation(Me.AssistentProxy1.NextAssistentBase, True)

        ElseIf seite Is Me.AssistentLizenzGueltig1 Then
            If Me.AssistentLizenzGueltig1.radioLizenzPruefen.Checked Then
                Me.startOnlineAktivitaet(AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.LizenzPruefen)
            Else
                ' Setting DialogResult closes the form when it was shown with ShowDialog.
                Me.DialogResult = DialogResult.OK
            End If

        ElseIf seite Is Me.AssistentTestzeitraum1 Then
            If Me.AssistentTestzeitraum1.radioStartFrmAktivierung.Checked Then
                Me.Navigation(Me.AssistentStart1, True)
            ElseIf Me.AssistentTestzeitraum1.radioKaufen.Checked Then
                ' Buying and further testing only raise events. The wizard stays on this page, and
                ' the subscribers decide what follows.
                Me.doGoToWebShop(Me, e)
            ElseIf Me.AssistentTestzeitraum1.radioWeiterTesten.Checked Then
                Me.doWeiterTesten(Me, e)
            End If

        ElseIf seite Is Me.AssistentAuswahlAnforderungsMethode1 Then
            If Me.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerEmail.Checked Then
                Me.AssistentEingabeSeriennummer1.NextAssistentBase = Me.AssistentAnforderungPerEmail1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True)
            ElseIf Me.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerFax.Checked Then
                Me.AssistentEingabeSeriennummer1.NextAssistentBase = Me.AssistentAnforderungPerFax1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True)
            ElseIf Me.AssistentAuswahlAnforderungsMethode1.radioAnforderungPerTelefon.Checked Then
                Me.Navigation(Me.AssistentAnforderungPerTelefon1, True)
            End If

        ElseIf seite Is Me.AssistentAnforderungPerEmail1 Then
            ' The success page follows without any result from the subscribers, so a failed send
            ' still leads there.
            Me.doSendEmailToGetActivationCode(Me, e)
            Me.Navigation(Me.AssistentAnforderungErfolgreich1, True)

        ElseIf seite Is Me.AssistentAnforderungPerFax1 Then
            Me.doSaveFaxToGetActivationCode(Me, e, Me.getSpeicherortFuerDieFaxAktivierung(), Me.AssistentAnforderungPerFax1.cbFaxVorlageAnzeigen.Checked)
            Me.Navigation(Me.AssistentAnforderungErfolgreich1, True)

        ElseIf seite Is Me.AssistentAnforderungPerTelefon1 Then
            Me.Navigation(Me.AssistentOfflineAktivierungPerTelefon1, True)

        ElseIf seite Is Me.AssistentAusgabeSeriennummer1 Then
            ' The serial number is stored first, because doStartOfflineActivation later passes
            ' m_Seriennummer to its subscribers.
            Me.initSeriennummer(Me.AssistentAusgabeSeriennummer1.tbSeriennummer.Text)
            Me.doSaveSerienNummer(Me, e, Me.getSeriennummer(), Me.AssistentAusgabeSeriennummer1.cbSeriennummerSpeichern.Checked)
            Me.Navigation(Me.AssistentOfflineAktivierung1, True)

        ElseIf seite Is Me.AssistentOfflineAktivierung1 OrElse seite Is Me.AssistentOfflineAktivierungPerTelefon1 Then
            ' isLicenseValid reads the file right after the event returns, so only a licence file
            ' the subscribers wrote during the event counts.
            Me.doStartOfflineActivation(Me, e)
            If Me.isLicenseValid() Then
                ' Success deletes the product's error file, while each failure adds one. After
                ' MaxFehlversuche (10) failures, checkErrors returns False.
                ModAllgemein.resetErrors(Me.tbProduktname.Text)
                ' The history is cleared before the step, so LizenzGueltig becomes its only entry
                ' and Zurück stays disabled.
                Me.disableNavigationBack()
                Me.AssistentLizenzGueltig1.radioLizenzWeiterNutzen.Checked = True
                Me.Navigation(Me.AssistentLizenzGueltig1, True, m_funcGetText("Die Lizenz ist gültig."), AssistentBase.enumHeadlineStatus.Positiv)
            Else
                ModAllgemein.increaseError(Me.tbProduktname.Text)
                Me.Navigation(Me.AssistentErgebnisOfflineAktivierung1, True, m_funcGetText("Der Aktivierungscode ist nicht gültig."), AssistentBase.enumHeadlineStatus.Negativ)
            End If

        ElseIf seite Is Me.AssistentErgebnisOnlineDeaktivierung1 Then
            ' Close runs the Closing handler, which may still ask for confirmation when the
            ' licence is invalid.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Without m_GsysVersion the note is shown on every page; with it, not on the trial page.
    ''' </summary>
    Private Function istHinweisVisible(ByVal p_CurrentAssistentBase As AssistentBase) As Boolean
        Return Not (m_GsysVersion AndAlso TypeOf p_CurrentAssistentBase Is AssistentTestzeitraum)
    End Function

    Public Sub HideHinweisInfo()
        Me.labHinweise.Visible = False
    End Sub

    Public Sub ShowHinweisInfo()
        Me.labHinweise.Visible = True
    End Sub

End Class
