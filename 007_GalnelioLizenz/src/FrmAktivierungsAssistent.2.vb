Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports Galnelio.Forms
Imports Galnelio.Web


Partial Public Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    Friend WithEvents buWeiter As System.Windows.Forms.Button
    Friend WithEvents buZurueck As System.Windows.Forms.Button
    Friend WithEvents grpProduktinformation As System.Windows.Forms.GroupBox
    Friend WithEvents tbProduktfirma As System.Windows.Forms.TextBox
    Friend WithEvents labProduktfirma As System.Windows.Forms.Label
    Friend WithEvents tbProduktversion As System.Windows.Forms.TextBox
    Friend WithEvents tbProduktname As System.Windows.Forms.TextBox
    Friend WithEvents labProduktversion As System.Windows.Forms.Label
    Friend WithEvents labProduktname As System.Windows.Forms.Label
    Friend WithEvents grpHinweise As System.Windows.Forms.GroupBox
    Friend WithEvents labHinweise As System.Windows.Forms.TextBox
    Friend WithEvents grpOptionen As System.Windows.Forms.GroupBox
    Friend WithEvents AssistentStart1 As Global.AssistentStart
    Friend WithEvents AssistentEingabeSeriennummer1 As Global.AssistentEingabeSeriennummer
    Friend WithEvents AssistentWarteAufErgebnisDerOnlineAktivitaeten1 As Global.AssistentWarteAufErgebnisDerOnlineAktivitaeten
    Friend WithEvents AssistentOfflineAktivierung1 As Global.AssistentOfflineAktivierung
    Friend WithEvents AssistentErgebnisOfflineAktivierung1 As Global.AssistentErgebnisOfflineAktivierung
    Friend WithEvents AssistentAuswahlAnforderungsMethode1 As Global.AssistentAuswahlAnforderungsMethode
    Friend WithEvents AssistentAnforderungPerEmail1 As Global.AssistentAnforderungPerEmail
    Friend WithEvents AssistentAnforderungPerFax1 As Global.AssistentAnforderungPerFax
    Friend WithEvents AssistentAnforderungPerTelefon1 As Global.AssistentAnforderungPerTelefon
    Friend WithEvents AssistentOfflineAktivierungPerTelefon1 As Global.AssistentOfflineAktivierungPerTelefon
    Friend WithEvents AssistentTestzeitraum1 As Global.AssistentTestzeitraum
    Friend WithEvents tbRestlicheTageBisEndeTest As System.Windows.Forms.TextBox
    Friend WithEvents labRestlicheTageBisEndeTest As System.Windows.Forms.Label
    Friend WithEvents AssistentProxy1 As Global.AssistentProxy
    Friend WithEvents AssistentLizenzGueltig1 As Global.AssistentLizenzGueltig
    Friend WithEvents AssistentAnforderungErfolgreich1 As Global.AssistentAnforderungErfolgreich
    Friend WithEvents AssistentErgebnisOnlineAktivierung1 As Global.AssistentErgebnisOnlineAktivierung
    Friend WithEvents AssistentAusgabeSeriennummer1 As Global.AssistentAusgabeSeriennummer
    Friend WithEvents AssistentErgebnisOnlineDeaktivierung1 As Global.AssistentErgebnisOnlineDeaktivierung
    Friend WithEvents labAssemblyVersion As System.Windows.Forms.Label

#Region "Events"

    Public Event GoToWebShop As GoToWebShopEventHandler
    Public Event SaveFaxToGetActivationCode As SaveFaxToGetActivationCodeEventHandler
    Public Event SendEmailToGetActivationCode As SendEmailToGetActivationCodeEventHandler
    Public Event StartOfflineActivation As StartOfflineActivationEventHandler
    Public Event WeiterTesten As WeiterTestenEventHandler
    Public Event SaveSerienNummer As SaveSerienNummerEventHandler

#End Region


#Region "Variablen vom Designer neu hinzufügen"
    Friend WithEvents m_currentAssistentBase As AssistentBase
#End Region

#Region "Konstrukor"
    ''' <summary>
    ''' The constructor is Private, so only code inside this class can create an instance.
    ''' </summary>
    Private Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'zeige die Versionsnummer
        Me.labAssemblyVersion.Text = " V" + System.Diagnostics.FileVersionInfo.GetVersionInfo(Me.GetType().Assembly().Location()).FileVersion()

        ' Only direct children of the form are visited, so an AssistentBase page inside a panel or
        ' group box keeps its designer position and size.
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is AssistentBase Then
                ' Every page is given the same location so that all pages sit on top of one
                ' another in one area.
                DirectCast(ctrl, AssistentBase).Location() = New Drawing.Point(8, 20)
                ' The height ends 10 pixels above the Next button. For example, with the button at
                ' Y 400 the height is 370, so the page runs from Y 20 to Y 390.
                DirectCast(ctrl, AssistentBase).Size() = New Drawing.Size(430, Me.buWeiter.Location.Y - 30)
            End If
        Next

#If Config <> "Entwicklung" Then
        ' The Next button starts disabled in every build configuration except "Entwicklung". In
        ' that configuration it keeps the state set in the designer.
        Me.buWeiter.Enabled = False
#End If

    End Sub
#End Region

    Public Sub initCulturInfo(ByVal p_CultureInfo As CultureInfo)
    End Sub

End Class
