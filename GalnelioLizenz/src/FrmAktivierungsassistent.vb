Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports System.Management


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class is disposed even when disposing the component list
        ' throws.
        Try
            ' The component list is only disposed when Dispose is called explicitly. When
            ' disposing is False, other managed objects may already be finalized. The list stays
            ' Nothing if the form has no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and the child controls, so it has to run
            ' on every path and last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

#Region " Dekl. Events "
    ' Start Initialisieren

    ' Ergebnis der offline Aktivierung per Telefon
    '
    ' Seriennummer, auf Papier eintragen,  
    ' plus
    ' Aktivierungscode, wird auf Papier übertragen

    ' Ergebnis der offline Aktivierung per Email
    '
    ' Seriennummer, Aktivierungscode (_Aktivierungscode) 
    ' werden in Datei geschrieben,
    ' auf Email Erinnerung

    ' -> Chose Offline if Aktivierung verweigert

    ' Funktion: weiter Testen
    ' Prog wird heruntergefahren

    ' Funktion: Serien-Nummer in die Registry schreiben
    ' Prog wird heruntergefahren
#End Region


#Region " Properties "


    ' Verlauf der Assistenten im Aktivierungsdialog 
    Private m_verlaufAssistentBase As List(Of AssistentBase)

    ' Delegate Message Box
    Private m_funcMsgBox As ModSplashScreen.delegateMsgBox

    ' Delegate Message Box mit Timer
    Private m_funcMsgBoxTimer As ModSplashScreen.delegateMsgBoxTimer

    ' "Endloser" Test
    Private m_isNeverEndingDemo As Boolean

    ' Datum der Installation
    ' (Datum in der Regkey im Unterordner Lizenz existiert)
    Private m_InstallationsDatum As DateTime

    ' Zur Hardware-Bindung
    '    analog Installationsroutine von Excerpt
    '
    ' Prozessor ID
    Private m_CPU As String
    ' Motherboard ID
    Private m_Motherboard As String
    ' HDD-SerienNr
    Private m_HDD1 As String


    ' Speicherort für den Fax mit dem Aktivierungscode
    Private m_SpeicherortFuerDieFaxAktivierung As String

    ' Speicherort für eine Datei mit Email Erinnerung
    Private m_SpeicherortFuerDieSerienNummer As String

    ' Aktivierung
    Private m_Seriennummer As String

    ' Serien-Nummer Muster
    Private m_SeriennummerMuster As String

    ' offline ActivationCode
    ' (Immer neu Anfordern bei der offline aktivierung per Telefon)
    Private m_Aktivierungscode As String

    ' Kontakt-Informationen zum Hersteller
    ' Email-Adresse
    ' zum offline Aktivieren
    Private m_Email As String

    ' Telefonnummer
    ' zum offline aktivieren
    Private m_Telefon As String

    ' Telefonnummer mit Kostenhinweis anzeigen
    ' zum offline aktivieren
    Private m_TelefonnummerKostenHinweise As String

    ' Faxnummer
    ' zum offline aktivieren
    Private m_Faxnummer As String

    ' Proxyserver
    Private m_ProxyServer As System.Net.WebProxy

    ' Link zum WebShop                
    ' Informationen zum Shop 
    Private m_WebShopLink As String

    ' Delegate GetText
    Private m_funcGetText As ModFrmAktivierungsAssistent.delegateGetText

#End Region

End Class
