Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' Licence check for the start of a program: hands ModSplashScreen.LizenzGueltig the activation
''' wizard and the licence file of the product, and opens the wizard for the menu.
''' </summary>
Public Module ModProgrammstart

    Public Const TestzeitraumTage As Integer = 30
    Public Const TageBisOnlineLizenzCheck As Integer = 30
    Public Const TageBisLizenzAktualisiertWerdenMuss As Integer = 90
    Public Const DelayMinimum_sec As Integer = 10
    Public Const DelayMaximum_sec As Integer = 60

    ''' <summary>
    ''' Returns True when the program may start (licence valid, or within the trial days after the
    ''' wizard); throws LicenseNotValid, ProgrammVersionZuHoch or MaxAttemptsWrongActivationKeyException.
    ''' </summary>
    Public Function LizenzGueltig(ByVal p_ParentForm As Form, ByVal p_ProduktFirma As String, ByVal p_ProductName As String, ByVal p_ProductVersion As String, ByVal p_InstallationsDatum As Date) As Boolean
        Dim dateiname As String = ModAllgemein.getLicenseFileNameByProduct(p_ProduktFirma, p_ProductName)
        Return ModSplashScreen.LizenzGueltig(p_ParentForm, p_ProductName, p_ProductVersion, p_InstallationsDatum,
                                             TestzeitraumTage, TageBisOnlineLizenzCheck, TageBisLizenzAktualisiertWerdenMuss, DelayMinimum_sec, DelayMaximum_sec,
                                             "Lizenzverwaltung", "Die Lizenz muss online geprüft werden.", "Der Testzeitraum ist abgelaufen. Möchten Sie das Programm jetzt aktivieren?",
                                             Sub() showAktivierungsAssistent(p_ProduktFirma, p_ProductName, p_ProductVersion, p_InstallationsDatum),
                                             Function() dateiname,
                                             Function() Lizenz.fromFile(dateiname),
                                             Function() If(Lizenz.fromFile(dateiname)?.isValid(), False),
                                             Function() Nothing)
    End Function

    ''' <summary>
    ''' Opens the activation wizard with the vendor's contact data and the German texts.
    ''' </summary>
    Public Sub showAktivierungsAssistent(ByVal p_ProduktFirma As String, ByVal p_ProductName As String, ByVal p_ProductVersion As String, ByVal p_InstallationsDatum As Date)
        Dim restTage As Integer = Math.Max(0, TestzeitraumTage - CInt(Math.Floor(Date.Now.Subtract(p_InstallationsDatum).TotalDays)))
        ModFrmAktivierungsAssistent.showFrmAktivierungsAssistent("Lizenzverwaltung", My.Resources.icon, Nothing, "01234 / 56 78 90", "", "01234 / 56 78 91", "info@galnelio.example",
                                                                 p_ProduktFirma, p_ProductName, p_ProductVersion, p_InstallationsDatum, restTage, "", "https://galnelio.example", False,
                                                                 New CultureInfo("de-DE"))
    End Sub

End Module
