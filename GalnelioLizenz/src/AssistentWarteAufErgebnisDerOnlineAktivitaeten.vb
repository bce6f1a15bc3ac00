' Wizard page that runs one online license operation (activate, check or deactivate) in the
' background while a cycling progress bar runs, then moves the parent activation wizard on to the
' page that fits the outcome. ArtDerOnlineAktivitaet has to be set before activate runs, because
' activate captures the text delegate and the parent form, then starts bgwAktiviereOnline and
' bgwProgressBar. The DoWork handler passes control to one of three do-methods, which read and
' write the license file through the form and leave a message in the worker result. The
' RunWorkerCompleted handler stops the progress bar and chooses the next page from isLicenseValid
' and the operation kind. Wherever no text delegate is stored, the lookup key itself is used as
' the text.
Imports System.ComponentModel
Imports System.IO

Partial Public Class AssistentWarteAufErgebnisDerOnlineAktivitaeten
    Inherits AssistentBase

    ''' <summary>
    ''' Selects which operation DoWork runs. It must be set before activate, because the default
    ''' value Unbekannt makes DoWork do nothing.
    ''' </summary>
    Private m_ArtDerOnlineAktivitaet As enumArtDerOnlineAktivitaet
    ''' <summary>
    ''' Stop flag shared between the UI thread and the progress worker. stoppProgressbar sets it to
    ''' True, and startProgressbar resets it to False.
    ''' </summary>
    Private m_stopp As Boolean
    ''' <summary>
    ''' Parent wizard, which stays Nothing when the page is hosted in any other form type. All three
    ''' operations read product data, hardware values and the license file name through it.
    ''' </summary>
    Private m_frm As Galnelio.Lizenz.FrmAktivierungsAssistent
    ''' <summary>
    ''' Headline and status for the page shown after deactivation. doLizenzDeaktivieren writes them
    ''' on the worker thread, and only the completion handler reads them, after DoWork has returned.
    ''' </summary>
    Private m_LizenzDeaktivierenHeadline As String
    Private m_LizenzDeaktivierenStatus As AssistentBase.enumHeadlineStatus
    ''' <summary>
    ''' Text lookup kept from activate. Each lookup in the worker and completion code falls back to
    ''' the key string when it is Nothing.
    ''' </summary>
    Private m_funcGetText As ModFrmAktivierungsAssistent.delegateGetText

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)

        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        m_funcGetText = p_funcGetText
        If (TypeOf Me.ParentForm Is Galnelio.Lizenz.FrmAktivierungsAssistent) Then
            m_frm = CType(Me.ParentForm, Galnelio.Lizenz.FrmAktivierungsAssistent)
        End If
        Me.labSpeicherort.Text = p_funcGetText("WarteAufErgebnisDerOnlineAktivitaeten_labSpeicherort")
        Headline = p_funcGetText("WarteAufErgebnisDerOnlineAktivitaeten_labHeadline")
        ' Assigning a new worker to the WithEvents field hooks the Handles clauses to it, so each
        ' activation runs the operation on a fresh worker.
        Me.bgwAktiviereOnline = New ComponentModel.BackgroundWorker
        ' The operation starts before the progress bar, and the bar keeps cycling until the
        ' completion handler stops it.
        Me.bgwAktiviereOnline.RunWorkerAsync()
        startProgressbar()
    End Sub
    ''' <summary>
    ''' Es darf generell nicht zurückgewechselt werden
    ''' </summary>
    Public Overrides Function checkAllowNextStep() As Boolean
        ' The result is False either way. The page also raises doNotAllowNextStep, but only when
        ' the progress worker is idle.
        If bgwProgressBar.IsBusy Then
            Return False
        Else
            Call doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If
    End Function
    Public Property ArtDerOnlineAktivitaet() As enumArtDerOnlineAktivitaet
        Get
            Return m_ArtDerOnlineAktivitaet
        End Get
        Set(ByVal value As enumArtDerOnlineAktivitaet)
            m_ArtDerOnlineAktivitaet = value

        End Set
    End Property
    ''' <summary>
    ''' Starts the cycling bar unless it is already running. Clearing m_stopp first keeps a stop
    ''' from an earlier run from ending the new loop at once.
    ''' </summary>
    Sub startProgressbar()
        If Not bgwProgressBar.IsBusy Then
            Me.Cursor = Cursors.WaitCursor
            m_stopp = False
            bgwProgressBar.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Sets the flag the progress worker polls and restores the cursor. Because it touches a
    ''' control, the worker calls it through BeginInvoke.
    ''' </summary>
    Sub stoppProgressbar()
        m_stopp = True
        Me.Cursor = Cursors.Default
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub bgwProgressBar_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwProgressBar.DoWork
        ' Loops until stopped, advancing one percent every 75 ms. For example, count 50 reports
        ' CInt(100*50/100)=50. After count 99 it wraps to 0, so one sweep takes about 7.5 seconds.
        Dim count As Integer
        Dim countMax As Integer
        Me.bgwProgressBar.ReportProgress(0)
        countMax = 100
        While count < countMax
            If m_stopp Then
                ' On stop, the bar is filled to 100 before the cursor reset is queued onto the UI
                ' thread and the loop ends.
                Me.bgwProgressBar.ReportProgress(100)
                Me.BeginInvoke(New MethodInvoker(AddressOf stoppProgressbar))
                Exit While
            End If
            System.Threading.Thread.Sleep(75)
            Me.bgwProgressBar.ReportProgress(CInt(100 * count / countMax))
            count = count + 1
            If count >= countMax Then
                count = 0
            End If
        End While
    End Sub
    Private Sub progressBackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwProgressBar.ProgressChanged
        ' In a WinForms app BackgroundWorker raises ProgressChanged on the UI thread, so the bar
        ' can be set directly here.
        Me.proBarOnlineAktivierung.Value = e.ProgressPercentage
    End Sub
    Friend WithEvents bgwAktiviereOnline As System.ComponentModel.BackgroundWorker

    Private Sub bgwAktiviereOnline_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAktiviereOnline.DoWork

        ' Runs on a worker thread, and each do-method writes its outcome to e.Result for the
        ' completion handler. Unbekannt falls into Case Else and leaves e.Result unset.
        Select Case ArtDerOnlineAktivitaet
            Case enumArtDerOnlineAktivitaet.LizenzAktivieren
                doLizenzAktivieren(e)
            Case enumArtDerOnlineAktivitaet.LizenzPruefen
                doLizenzPruefen(e)
            Case enumArtDerOnlineAktivitaet.LizenzDeaktivieren
                doLizenzDeaktivieren(e)
            Case Else
        End Select
    End Sub

    Private Sub doLizenzAktivieren(ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim msg As String
        ' pfad starts empty and is handed to aquireLicense. Whatever it holds afterwards goes into
        ' the new license and, for unlisted states, onto the message.
        Dim pfad As String = ""
        Dim stateAquireLicense As Galnelio.Lizenz.ModLizenz.stateAquireLicense
        Dim expiringDate As Date

        stateAquireLicense = aquireLicense(pfad, m_frm.getSeriennummer, m_frm.getCPU, m_frm.getMotherboard, m_frm.getHDD1, m_frm.tbProduktname.Text, m_frm.tbProduktversion.Text, m_frm.getProxyServer)
        ' msg first holds the "querying server" text, and the Select replaces it for the three
        ' known states.
        msg = String.Empty
        If m_funcGetText IsNot Nothing Then
            msg = m_funcGetText("Online Server wird abgefragt ob die Seriennummer aktiviert werden kann...")
        Else
            msg = "Online Server wird abgefragt ob die Seriennummer aktiviert werden kann..."
        End If
        Select Case stateAquireLicense
            Case Galnelio.Lizenz.ModLizenz.stateAquireLicense.OK
                ' On success the expiry date comes from getTime via the proxy. Level and update
                ' subscription are also fetched from the server before the license is built and
                ' saved to the form's license file.
                expiringDate = getTime(m_frm.getProxyServer)
                Dim lic As New Galnelio.Lizenz.Lizenz(m_frm.tbProduktname.Text, getLevelOfLicense(m_frm.tbProduktname.Text, m_frm.getSeriennummer, m_frm.getProxyServer), getUpdateSubscriptionOfLicense(m_frm.tbProduktname.Text, m_frm.getSeriennummer, m_frm.getProxyServer), expiringDate, pfad, m_frm.getSeriennummer, m_frm.getCPU, m_frm.getMotherboard, m_frm.getHDD1)
                ' Sichern der Lizenz erfolgt erst nach der interner Aktivierung, da bei der Sicherung der benötigte Key in der Lizenz steht
                lic.toFile(m_frm.getLicenseFileName)
                If m_funcGetText IsNot Nothing Then
                    msg = m_funcGetText("Die Lizenz ist gültig.")
                Else
                    msg = "Die Lizenz ist gültig."
                End If
            Case Galnelio.Lizenz.ModLizenz.stateAquireLicense.SeriennummerNichtVorhanden
                If m_funcGetText IsNot Nothing Then
                    msg = m_funcGetText("<Server: die Lizenz ist nicht vorhanden>")
                Else
                    msg = "<Server: die Lizenz ist nicht vorhanden>"
                End If
            Case Galnelio.Lizenz.ModLizenz.stateAquireLicense.KeineLizenzMehrFrei
                If m_funcGetText IsNot Nothing Then
                    msg = m_funcGetText("Es ist keine Lizenz mehr frei.")
                Else
                    msg = "Es ist keine Lizenz mehr frei."
                End If
            Case Else
                ' For any other state the path is appended and the result trimmed. With an empty
                ' pfad, Trim removes the trailing line break and leaves just the querying text.
                msg = msg & vbNewLine & pfad
                msg = msg.Trim
        End Select
        ' The completion handler shows this message on the activation result page only when it
        ' finds no valid license.
        e.Result = msg

    End Sub
    Private Sub doLizenzPruefen(ByVal e As System.ComponentModel.DoWorkEventArgs)
        '
        Dim lic As Galnelio.Lizenz.Lizenz
        Dim eStateCheckLicense As Galnelio.Lizenz.ModLizenz.stateCheckLicense

        ' Without a stored license nothing is checked and no result is set. The completion path
        ' for checking never reads a result.
        lic = m_frm.getLicense
        If Not lic Is Nothing Then
            '
            lic.setSoftware(m_frm.tbProduktname.Text, m_frm.tbProduktversion.Text)
            eStateCheckLicense = checkLicense(lic, True, m_frm.getProxyServer)
            '
            Select Case eStateCheckLicense
                ' For a valid or reactivated key, level, update flag and software limit are
                ' refreshed from the server. The license is then refreshed with server time and
                ' rewritten to the license file.
                Case Galnelio.Lizenz.ModLizenz.stateCheckLicense.OK, _
                    Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert
                    lic.setLevel(getLevelOfLicense(lic.SoftwareName, lic.Seriennummer, m_frm.getProxyServer))
                    lic.setUpdateBerechtigt(getUpdateSubscriptionOfLicense(lic.SoftwareName, lic.Seriennummer, m_frm.getProxyServer))
                    lic.setMaxSoftware(lic.SoftwareName, String.Empty)
                    lic.refresh(getTime(m_frm.getProxyServer))
                    lic.toFile(m_frm.getLicenseFileName)
                Case Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyOKaber3HardwareIDfalsch, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyOKaber2HardwareIDfalsch, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyOKaber1HardwareIDfalsch, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyFalschOderGeloescht, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.KeyOKwarDeaktivWurdeNichtAktiviert, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.SeriennummerDeaktiviert, _
                        Galnelio.Lizenz.ModLizenz.stateCheckLicense.ProgrammVersionZuHoch
                    ' Any of these states removes the local license file. A delete error is only
                    ' written to the console.
                    Try
                        File.Delete(m_frm.getLicenseFileName)
                    Catch ex As System.Exception
                        Call Console.WriteLine("File.Delete(" & m_frm.getLicenseFileName & ")")
                    End Try
                ' A serial that doesn't match the program name leaves the file untouched, and so
                ' do states not listed here.
                Case Galnelio.Lizenz.ModLizenz.stateCheckLicense.SeriennummerPasstNichtZumProgrammnamen
            End Select
        End If
    End Sub
    Private Sub doLizenzDeaktivieren(ByVal p_e As System.ComponentModel.DoWorkEventArgs)
        Dim msg As String
        Dim lic As Galnelio.Lizenz.Lizenz
        Dim errMessageDeaktivierung As String
        Dim stateReturnLicense As Galnelio.Lizenz.ModLizenz.stateReturnLicense

        lic = m_frm.getLicense
        If Not lic Is Nothing Then
            ' The headline is preset to failure and turns positive only on a successful return, so
            ' every unlisted state ends with the negative headline.
            If m_funcGetText IsNot Nothing Then
                m_LizenzDeaktivierenHeadline = m_funcGetText("Die Seriennummer konnte nicht deaktiviert werden.")
            Else
                m_LizenzDeaktivierenHeadline = "Die Seriennummer konnte nicht deaktiviert werden."
            End If
            m_LizenzDeaktivierenStatus = AssistentBase.enumHeadlineStatus.Negativ
            errMessageDeaktivierung = String.Empty
            msg = String.Empty
            If m_funcGetText IsNot Nothing Then
                msg = m_funcGetText("Online Server wird abgefragt ob die Seriennummer deaktiviert werden kann...")
            Else
                msg = "Online Server wird abgefragt ob die Seriennummer deaktiviert werden kann..."
            End If
            '
            stateReturnLicense = returnLicense(lic, m_frm.tbProduktname.Text, m_frm.tbProduktversion.Text, m_frm.getProxyServer, errMessageDeaktivierung)
            ' Both OK and already deactivated count as success. In both cases the serial is handed
            ' back to the form through initSeriennummer and the local license file is deleted.
            Select Case stateReturnLicense
                Case Galnelio.Lizenz.ModLizenz.stateReturnLicense.OK, _
                    Galnelio.Lizenz.ModLizenz.stateReturnLicense.LizenzschluesselSchonDeaktiviert
                    If m_funcGetText IsNot Nothing Then
                        m_LizenzDeaktivierenHeadline = m_funcGetText("Die Seriennummer wurde deaktiviert.")
                    Else
                        m_LizenzDeaktivierenHeadline = "Die Seriennummer wurde deaktiviert."
                    End If
                    m_LizenzDeaktivierenStatus = AssistentBase.enumHeadlineStatus.Positiv
                    m_frm.initSeriennummer(lic.Seriennummer)
                    ' If the delete fails, headline and status revert to negative even though the
                    ' server accepted the return.
                    Try
                        File.Delete(m_frm.getLicenseFileName)
                    Catch ex As System.Exception
                        If m_funcGetText IsNot Nothing Then
                            m_LizenzDeaktivierenHeadline = m_funcGetText("Fehler beim Löschen der Lizenzdatei")
                        Else
                            m_LizenzDeaktivierenHeadline = "Fehler beim Löschen der Lizenzdatei"
                        End If
                        m_LizenzDeaktivierenStatus = AssistentBase.enumHeadlineStatus.Negativ
                        Call Console.WriteLine("File.Delete(m_frm.getLicenseFileName)" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace)
                    End Try
                Case Else
                    ' For failure states the error text from returnLicense is appended on a new
                    ' line. When that text is empty, Trim removes the line break again.
                    msg = msg & vbNewLine & errMessageDeaktivierung
                    msg = msg.Trim
            End Select
            ' On success msg is still the querying text, which becomes the server answer shown on
            ' the deactivation result page.
            p_e.Result = msg
        End If
    End Sub
    Private Sub bgwAktiviereOnline_RunWorkerCompleted(ByVal p_sender As Object, ByVal p_e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAktiviereOnline.RunWorkerCompleted

        ' Stops the progress bar on whatever page the form currently shows, provided that page is
        ' of this type.
        If TypeOf m_frm.m_currentAssistentBase Is AssistentWarteAufErgebnisDerOnlineAktivitaeten Then
            CType(m_frm.m_currentAssistentBase, AssistentWarteAufErgebnisDerOnlineAktivitaeten).stoppProgressbar()
        End If
        ' With a valid license, deactivation goes to the deactivation result page. Activation and
        ' checking go to the license-valid page with back navigation disabled and the keep-using
        ' option preselected.
        If m_frm.isLicenseValid Then
            If Me.ArtDerOnlineAktivitaet = enumArtDerOnlineAktivitaet.LizenzDeaktivieren Then
                m_frm.AssistentErgebnisOnlineDeaktivierung1.setServerAntwort(p_e.Result.ToString())
                m_frm.Navigation(m_frm.AssistentErgebnisOnlineDeaktivierung1, True, m_LizenzDeaktivierenHeadline, m_LizenzDeaktivierenStatus)
            Else
                m_frm.disableNavigationBack()
                m_frm.AssistentLizenzGueltig1.radioLizenzWeiterNutzen.Checked = True
                If m_funcGetText IsNot Nothing Then
                    m_frm.Navigation(m_frm.AssistentLizenzGueltig1, True, m_funcGetText("Die Lizenz ist gültig."), AssistentBase.enumHeadlineStatus.Positiv)
                Else
                    m_frm.Navigation(m_frm.AssistentLizenzGueltig1, True, "Die Lizenz ist gültig.", AssistentBase.enumHeadlineStatus.Positiv)
                End If
            End If
        Else
            ' Without a valid license, activation shows the server answer under a negative
            ' headline. Checking goes to the trial period page with an empty neutral headline, and
            ' deactivation goes to the serial number page with the stored headline. Unbekannt
            ' navigates nowhere.
            Select Case Me.ArtDerOnlineAktivitaet
                Case enumArtDerOnlineAktivitaet.LizenzAktivieren
                    m_frm.AssistentErgebnisOnlineAktivierung1.setServerAntwort(p_e.Result.ToString())
                    If m_funcGetText IsNot Nothing Then
                        m_frm.Navigation(m_frm.AssistentErgebnisOnlineAktivierung1, True, m_funcGetText("Online_Server_hat_keine_Lizenz_gefunden"), AssistentBase.enumHeadlineStatus.Negativ)
                    Else
                        m_frm.Navigation(m_frm.AssistentErgebnisOnlineAktivierung1, True, "Online_Server_hat_keine_Lizenz_gefunden", AssistentBase.enumHeadlineStatus.Negativ)
                    End If
                Case enumArtDerOnlineAktivitaet.LizenzPruefen
                    m_frm.Navigation(m_frm.AssistentTestzeitraum1, True, "", AssistentBase.enumHeadlineStatus.Neutral)
                Case enumArtDerOnlineAktivitaet.LizenzDeaktivieren
                    m_frm.disableNavigationBack()
                    m_frm.Navigation(m_frm.AssistentAusgabeSeriennummer1, True, m_LizenzDeaktivierenHeadline, m_LizenzDeaktivierenStatus)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unbekannt is the first member and therefore the value of a field that was never set.
    ''' </summary>
    Public Enum enumArtDerOnlineAktivitaet
        Unbekannt
        LizenzAktivieren
        LizenzPruefen
        LizenzDeaktivieren
    End Enum

End Class
