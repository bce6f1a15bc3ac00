Imports System.IO
Imports System.Windows.Forms
Imports Galnelio.Lizenz
Imports Xunit

''' <summary>
''' The program's start: ModProgrammstart.LizenzGueltig with the product's licence file, the
''' activation wizard and the trial days.
''' </summary>
Public Class LizenzGueltigTests

    ''' <summary>
    ''' Counts the wizards that weiterTestenWennWizardOffen handled. xUnit creates a new test class
    ''' instance per test, so each test starts at 0.
    ''' </summary>
    Private m_WizardGezeigt As Integer

    ''' <summary>
    ''' Goes the user's way out of the wizard once it shows: no serial number, keep testing, and
    ''' Yes to the question on closing.
    ''' </summary>
    Private Sub weiterTestenWennWizardOffen(ByVal sender As Object, ByVal e As EventArgs)
        ' Looks for a visible wizard among the open forms. Until one shows, the handler stays
        ' attached and runs on the next idle event.
        For Each form As Form In Application.OpenForms
            Dim wizard As FrmAktivierungsAssistent = TryCast(form, FrmAktivierungsAssistent)
            If wizard IsNot Nothing AndAlso wizard.Visible Then
                ' Unhooked before acting, so one shown wizard is handled only once.
                RemoveHandler Application.Idle, AddressOf weiterTestenWennWizardOffen
                m_WizardGezeigt += 1
                wizard.AssistentStart1.radioKeineSeriennummer.Checked = True
                wizard.doWeiter(EventArgs.Empty)
                Assert.Same(wizard.AssistentTestzeitraum1, wizard.m_currentAssistentBase)
                wizard.AssistentTestzeitraum1.radioWeiterTesten.Checked = True
                ' Keep-testing ends the wizard. The closing question it asks is answered with
                ' LizenzTestUmgebung.Antwort.
                wizard.doWeiter(EventArgs.Empty)
                Return
            End If
        Next
    End Sub

    Private Function pruefen(ByVal p_Produkt As String, ByVal p_InstallationsDatum As Date) As Boolean
        ' LizenzGueltig runs the wizard within its own call. The Idle handler is how the test acts
        ' on it meanwhile.
        AddHandler Application.Idle, AddressOf weiterTestenWennWizardOffen
        Try
            Return ModProgrammstart.LizenzGueltig(Nothing, LizenzTestUmgebung.Firma, p_Produkt, "1.0", p_InstallationsDatum)
        Finally
            ' Also removed here for the cases where no wizard appeared or the check threw.
            ' Removing a handler that is not attached does nothing.
            RemoveHandler Application.Idle, AddressOf weiterTestenWennWizardOffen
        End Try
    End Function

    <Fact>
    Public Sub WithinTheTrialDaysTheWizardShowsAndTheProgramStarts()
        Using umgebung As New LizenzTestUmgebung()
            umgebung.Antwort = MsgBoxResult.Yes
            ' Installed 3 days ago, inside the trial. The wizard shows once, and after
            ' keep-testing and Yes the check returns True.
            Assert.True(pruefen(umgebung.neuesProdukt(), Date.Now.AddDays(-3)))
            Assert.Equal(1, m_WizardGezeigt)
            ' The only message on this path is the closing question.
            Assert.Equal({"Das Programm ist noch nicht aktiviert. Assistent trotzdem schließen?"}, umgebung.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub AfterTheTrialDaysNoLicenceRefusesTheStart()
        Using umgebung As New LizenzTestUmgebung()
            umgebung.Antwort = MsgBoxResult.No
            ' 31 days after installation, with No as the answer, the wizard never shows and
            ' LicenseNotValid is thrown.
            Assert.Throws(Of LicenseNotValid)(Function() pruefen(umgebung.neuesProdukt(), Date.Now.AddDays(-31)))
            Assert.Equal(0, m_WizardGezeigt)
            ' Yes opens the wizard; without a licence afterwards the start is still refused.
            umgebung.Antwort = MsgBoxResult.Yes
            ' A new product, so the first attempt leaves nothing behind that could affect this
            ' one.
            Assert.Throws(Of LicenseNotValid)(Function() pruefen(umgebung.neuesProdukt(), Date.Now.AddDays(-31)))
            Assert.Equal(1, m_WizardGezeigt)
        End Using
    End Sub

    <Fact>
    Public Sub AfterTheTrialDaysALicenceFileTheCheckRefusesRefusesTheStart()
        Using umgebung As New LizenzTestUmgebung()
            Dim produkt As String = umgebung.neuesProdukt()
            Dim dateiname As String = ModAllgemein.getLicenseFileNameByProduct(LizenzTestUmgebung.Firma, produkt)
            Directory.CreateDirectory(Path.GetDirectoryName(dateiname))
            ' Content that is no licence, written where the product's licence file is looked for.
            ' The check refuses it without showing the wizard.
            File.WriteAllText(dateiname, "keine Lizenz")
            umgebung.Antwort = MsgBoxResult.No
            Assert.Throws(Of LicenseNotValid)(Function() pruefen(produkt, Date.Now.AddDays(-40)))
            Assert.Equal(0, m_WizardGezeigt)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutACallbackTheTimedMessageBoxClosesItselfWithItsFirstButton()
        ' With both callbacks cleared, showMsgBoxTimer shows its own box. After 1 second it
        ' returns the first YesNo button, Yes.
        ModMsgBox.initMsgBox(Nothing, Nothing)
        Assert.Equal(MsgBoxResult.Yes, ModMsgBox.showMsgBoxTimer(Nothing, "Die Lizenz muss online geprüft werden.", 1, MsgBoxStyle.YesNo, "Lizenzverwaltung"))
    End Sub

End Class
