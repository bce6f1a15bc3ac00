' Holds the setup values for an activation wizard form in init/get pairs. It turns wizard actions
' into public events, and each event's arguments are read from those fields and from the product
' name and version text boxes at the moment it is raised. The license file path is the serial
' number folder plus a key file name, and the license check reads that file again on each call.
' The active wizard step enables or disables the Weiter button through its AllowNextStep and
' NotAllowNextStep events. While no valid license exists outside the endless demo mode, closing
' the form asks for confirmation.
Imports System.EventArgs
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Net
Imports System.Management
Imports Galnelio.Serialisation
Imports Galnelio.Web

Partial Public Class FrmAktivierungsAssistent
    Inherits Form

#Region "Interface"
    ''' <summary>
    ''' Each of these events is raised by the matching Friend do... method further down, which
    ''' supplies the extra arguments itself, so callers only pass sender and event args plus any
    ''' file name or flag.
    ''' </summary>
    Public Event GoToWebShop As GoToWebShopEventHandler
    Public Event SaveFaxToGetActivationCode As SaveFaxToGetActivationCodeEventHandler
    Public Event SendEmailToGetActivationCode As SendEmailToGetActivationCodeEventHandler
    Public Event StartOfflineActivation As StartOfflineActivationEventHandler
    Public Event WeiterTesten As WeiterTestenEventHandler
    Public Event SaveSerienNummer As SaveSerienNummerEventHandler
    '20111128 neu: lokale Eigenschaft für die Seriennummer und den Verlaufsassistenten

#Region "Getters und Setters"
    'HardwareIDs
    Public Sub initHardwareIDs()
        ' The fax, e-mail and offline activation events pass m_CPU, m_Motherboard and m_HDD1 as
        ' they are when raised, so this call should come before any of them fires.
        ModSplashScreen.getHardwareIDs(Me.m_CPU, Me.m_Motherboard, Me.m_HDD1)
    End Sub
    Public Function getCPU() As String
        Return Me.m_CPU
    End Function
    Public Function getMotherboard() As String
        Return Me.m_Motherboard
    End Function
    Public Function getHDD1() As String
        Return Me.m_HDD1
    End Function

    'Speicherort für die Aktivierungsfaxe
    Public Sub initSpeicherortFuerDieFaxAktivierung(ByVal p_Speicherort As String)
        Me.m_SpeicherortFuerDieFaxAktivierung = p_Speicherort
    End Sub
    Public Function getSpeicherortFuerDieFaxAktivierung() As String
        Return Me.m_SpeicherortFuerDieFaxAktivierung
    End Function

    'Speicherort für die Seriennummer
    Public Sub initSpeicherortFuerDieSerienNummer(ByVal p_Speicherort As String)
        Me.m_SpeicherortFuerDieSerienNummer = p_Speicherort
    End Sub
    Public Function getSpeicherortFuerDieSerienNummer() As String
        Return Me.m_SpeicherortFuerDieSerienNummer
    End Function

    'ProxyServer
    Public Sub initProxyServer(ByVal p_proxy As WebProxy)
        Me.m_ProxyServer = p_proxy
    End Sub
    Public Function getProxyServer() As WebProxy
        Return Me.m_ProxyServer
    End Function

    'Seriennummer
    Public Sub initSeriennummer(ByVal p_Seriennummer As String)
        Me.m_Seriennummer = p_Seriennummer
    End Sub
    Public Function getSeriennummer() As String
        Return Me.m_Seriennummer
    End Function

    'Seriennummer Muster
    Public Sub initSeriennummerMuster(ByVal p_SeriennummerMuster As String)
        Me.m_SeriennummerMuster = p_SeriennummerMuster
    End Sub
    Public Function getSeriennummerMuster() As String
        Return Me.m_SeriennummerMuster
    End Function

    'Aktivierungscode
    Public Sub initAktivierungscode(ByVal p_Aktivierungscode As String)
        Me.m_Aktivierungscode = p_Aktivierungscode
    End Sub
    Public Function getAktivierungscode() As String
        Return Me.m_Aktivierungscode
    End Function

    'Kontaktdaten
    Public Sub initKontaktdaten(ByVal p_Telefon As String, _
                                ByVal p_TelefonnummerKostenHinweise As String, _
                                ByVal p_Faxnummer As String, _
                                ByVal p_Email As String)
        Me.m_Telefon = p_Telefon
        Me.m_TelefonnummerKostenHinweise = p_TelefonnummerKostenHinweise
        Me.m_Faxnummer = p_Faxnummer
        Me.m_Email = p_Email
    End Sub
    Public Function getTelefon() As String
        Return Me.m_Telefon
    End Function
    Public Function getTelefonnummerKostenHinweise() As String
        Return Me.m_TelefonnummerKostenHinweise
    End Function
    Public Function getFaxnummer() As String
        Return Me.m_Faxnummer
    End Function
    Public Function getEmail() As String
        Return Me.m_Email
    End Function

    'WebShopLink
    Public Sub initWebShopLink(ByVal p_link As String)
        Me.m_WebShopLink = p_link
    End Sub
    Public Function getWebShopLink() As String
        Return Me.m_WebShopLink
    End Function
#End Region

    'Events
    Friend Sub doGoToWebShop(ByVal p_sender As Object, ByVal p_e As EventArgs)
        ' Subscribers get the link stored by initWebShopLink; if that was never called they
        ' receive Nothing.
        RaiseEvent GoToWebShop(p_sender, p_e, Me.m_WebShopLink)
    End Sub
    ''' <summary>
    ''' Product, serial number, contact data and hardware IDs are read at the moment the event is
    ''' raised. The init methods must be called first, or subscribers receive Nothing.
    ''' </summary>
    Friend Sub doSaveFaxToGetActivationCode(ByVal p_sender As Object, ByVal p_e As EventArgs, ByVal p_filenameAktivierungsFax As String, ByVal p_FaxVorlageAnzeigen As Boolean)
        RaiseEvent SaveFaxToGetActivationCode(p_sender, p_e, p_filenameAktivierungsFax, p_FaxVorlageAnzeigen, Me.tbProduktname.Text, Me.tbProduktversion.Text, _
                                     Me.m_Seriennummer, Me.m_Faxnummer, Me.m_Email, Me.m_CPU, Me.m_Motherboard, Me.m_HDD1)
    End Sub

    '20120309 hinzugefügt
    Friend Sub doSendEmailToGetActivationCode(ByVal p_sender As Object, ByVal p_e As EventArgs)
        ' Same argument set as the fax event except for the file name and template flag, so the
        ' same init calls must come first.
        RaiseEvent SendEmailToGetActivationCode(p_sender, p_e, Me.tbProduktname.Text, Me.tbProduktversion.Text, _
                                     Me.m_Seriennummer, Me.m_Faxnummer, Me.m_Email, Me.m_CPU, Me.m_Motherboard, Me.m_HDD1)
    End Sub
    Friend Sub doStartOfflineActivation(ByVal p_sender As Object, ByVal p_e As EventArgs)
        ' The license file name is computed at raise time from the serial number folder, so
        ' initSpeicherortFuerDieSerienNummer must have been called for subscribers to get a usable
        ' path.
        RaiseEvent StartOfflineActivation(p_sender, p_e, Me.getLicenseFileName(), Me.m_Aktivierungscode, Me.m_Seriennummer, Me.m_CPU, Me.m_Motherboard, Me.m_HDD1)
    End Sub
    'doWeiterTesten
    Friend Sub doWeiterTesten(ByVal p_sender As Object, ByVal p_e As EventArgs)
        RaiseEvent WeiterTesten(p_sender, p_e)
    End Sub
    '20111128 neue Parameter
    Friend Sub doSaveSerienNummer(ByVal p_sender As Object, ByVal p_e As EventArgs, ByVal p_Seriennummer As String, ByVal p_SerienNummerSpeichern As Boolean)
        ' The target file is the serial number folder, a backslash, the current product name text
        ' and ".txt". For example, folder "D:\Daten" and product "Foo" give "D:\Daten\Foo.txt".
        RaiseEvent SaveSerienNummer(p_sender, p_e, Me.m_SpeicherortFuerDieSerienNummer & "\" & Me.tbProduktname.Text & ".txt", p_Seriennummer, p_SerienNummerSpeichern)
    End Sub

    'Funktionen
    Public Function getLicenseFileName() As String
        ' Plain string concatenation with a backslash. A folder "C:\Lic" and key file name
        ' "key.lic" give "C:\Lic\key.lic".
        Return Me.m_SpeicherortFuerDieSerienNummer & "\" & Me.DateinameLizenzschluessel
    End Function
    '20111231 hinzugefügt
    Public Function getLicense() As Lizenz
        Dim l_LicenseFileName As String = Me.getLicenseFileName()
        ' A missing file yields Nothing rather than an attempt to read it, and callers treat
        ' Nothing as "no license".
        If IO.File.Exists(l_LicenseFileName) Then
            Return Lizenz.fromFile(l_LicenseFileName)
        End If
        Return Nothing
    End Function
    Public Function getLicenseDateOfActivation() As Date
        Dim l_lizenz As Lizenz = Me.getLicense()
        ' Without a readable, valid license a fixed fallback date is returned instead of Nothing.
        ' The license file is read twice here, once by getLicense and once more inside
        ' isLicenseValid.
        If l_lizenz Is Nothing OrElse Not Me.isLicenseValid() Then
            Return New Date(2010, 1, 1, 12, 0, 0)
        End If
        Return l_lizenz.AktualisierungsDatum
    End Function

    ''' <summary>
    ''' Valid only if the license file exists, can be read, and the offline check accepts its key,
    ''' serial number and hardware IDs together. The file is read again on every
    ''' call, with nothing cached.
    ''' </summary>
    Public Function isLicenseValid() As Boolean
        If Not IO.File.Exists(Me.getLicenseFileName()) Then Return False
        Dim l_lizenz As Lizenz = Me.getLicense()
        If l_lizenz IsNot Nothing AndAlso l_lizenz.isValid() Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub disableNavigationBack()
        ' Clearing the step history along with disabling the button means the earlier steps cannot
        ' be reached again, even if something later re-enables Zurück.
        If Not Me.m_verlaufAssistentBase Is Nothing Then Me.m_verlaufAssistentBase.Clear()
        Me.buZurueck.Enabled = False
    End Sub
#End Region

#Region "Funktionen"
    Private Sub FrmAktivierungsAssistent_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' In the endless demo mode the form closes without asking. Otherwise, with no valid
        ' license, any answer other than Yes cancels the close, and the user stays in the wizard.
        If Not Me.m_isNeverEndingDemo AndAlso Not Me.isLicenseValid() Then
            If showMsgBox(Me, Me.m_funcGetText("NichtAktivieren"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub FrmAktivierungsAssistent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Zurück starts disabled on every load; disableNavigationBack keeps it that way later.
        Me.buZurueck.Enabled = False 'es gibt Startbedingungen, wo das doch noch möglich sein sollte
    End Sub
    Private Sub buWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buWeiter.Click
        Me.doWeiter(e)
    End Sub

    Private Sub buZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buZurueck.Click
        Me.doZurueck()
    End Sub

#Region "AddHandlerToAssistent / RemoveHandlerFromAssistent"
    Private Sub addHandlerToAssistent(ByVal p_Assistent As AssistentBase)
        ' A Nothing step is ignored, so no handlers are attached and nothing fails.
        If p_Assistent IsNot Nothing Then
            AddHandler p_Assistent.AllowNextStep, AddressOf Me.AssistentBase_AllowNextStep
        Else
            Return
        End If
        ' Both handlers are attached together, so the step controls the Weiter button in both
        ' directions. Attaching twice to the same step would make each of its events fire the
        ' handler twice.
        AddHandler p_Assistent.NotAllowNextStep, AddressOf Me.AssistentBase_NotAllowNextStep
    End Sub
    Private Sub removeHandlerToAssistent(ByVal p_Assistent As AssistentBase)
        ' Mirrors addHandlerToAssistent and should be called for a step before it stops being the
        ' active one, so it no longer toggles the Weiter button.
        If p_Assistent IsNot Nothing Then
            RemoveHandler p_Assistent.AllowNextStep, AddressOf Me.AssistentBase_AllowNextStep
        Else
            Return
        End If
        RemoveHandler p_Assistent.NotAllowNextStep, AddressOf Me.AssistentBase_NotAllowNextStep
    End Sub
#End Region

    Private Sub AssistentBase_AllowNextStep(ByVal p_sender As Object, ByVal p_e As System.EventArgs)
        ' The active step signals that its input is complete, which lets the user move on.
        Me.buWeiter.Enabled = True
    End Sub
    Private Sub AssistentBase_NotAllowNextStep(ByVal p_sender As Object, ByVal p_e As System.EventArgs)
        ' The active step withdraws permission, for example after its input became incomplete, so
        ' Weiter stays disabled until AllowNextStep fires again.
        Me.buWeiter.Enabled = False
    End Sub
#End Region
End Class
