Imports System.Globalization
Imports System.Windows.Forms
Imports Galnelio.Wirtschaftlichkeit.Konverter
Imports Xunit
Imports Konverter = Galnelio.Wirtschaftlichkeit.Konverter

''' <summary>The economics pages "Wirtschaftlichkeit" and "Eigenverbrauch" and the credit dialog compute with GalnelioWirtschaftlichkeit.</summary>
Public Class WirtschaftlichkeitTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so a WirtschaftlichkeitInit is
    ''' created before every test; the reference is not kept, so only what its construction does
    ''' matters.
    ''' </summary>
    Public Sub New()
        Dim wirtschaftlichkeit As New WirtschaftlichkeitInit()
    End Sub

    ''' <summary>
    ''' Formats with the current culture so that the text matches what the page's fields read back
    ''' under the same culture; under a German culture, for example, 0.15 becomes "0,15".
    ''' </summary>
    Private Shared Function Zahl(ByVal p_Wert As Decimal) As String
        Return p_Wert.ToString(CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Reads a display label's text back as a number in the current culture; a text that is not a
    ''' number there throws a FormatException and fails the test.
    ''' </summary>
    Private Shared Function Wert(ByVal p_Anzeige As Galnelio.Controls.LabelDescriptionValueUnitLanguage) As Decimal
        Return Decimal.Parse(p_Anzeige.Value, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>Enters a condition in the dialog: bank, interest, term and repayment-free years.</summary>
    Private Shared Sub Eintragen(ByVal p_Dialog As FrmKreditkonditionen, ByVal p_Bank As String, ByVal p_Zins As Decimal, ByVal p_Laufzeit As Integer)
        ' The bank is typed as text rather than picked from the list, so a bank name that is not
        ' yet in the list can be entered.
        p_Dialog.CmbBank.Text = p_Bank
        p_Dialog.NumZinssatz.Value = p_Zins
        p_Dialog.CmbLaufzeit.SelectedItem = p_Laufzeit
        ' Repayment-free years are always 0 here, so every condition entered by these tests repays
        ' from the first year.
        p_Dialog.CmbTilgungsfrei.SelectedItem = 0
    End Sub

    ''' <summary>Takes a new credit on the page: a new condition of 10 years in the credit dialog, saved, and the credit's amount.</summary>
    Private Shared Sub NeuerKredit(ByVal p_Seite As GUI.Service.UserWirtschaftlichkeitsFinanzierung, ByVal p_Bank As String, ByVal p_Zins As Decimal, ByVal p_Betrag As Decimal)
        ' ImDialog opens the dialog through the button click and runs the second lambda inside it.
        ' BtnNeu must come first to create the condition before BtnSpeichern saves it.
        ' BtnSpeichern is looked up by name among the dialog's direct child controls; if it is
        ' absent, the cast yields Nothing and the click throws.
        ScreensTests.ImDialog(Of FrmKreditkonditionen)(Sub() p_Seite.buNeuKredit.PerformClick(),
                                                       Sub(dialog)
                                                           Eintragen(dialog, p_Bank, p_Zins, 10)
                                                           dialog.BtnNeu.PerformClick()
                                                           DirectCast(dialog.Controls("BtnSpeichern"), Button).PerformClick()
                                                       End Sub)
        ' The amount goes into the only masked box in Panel1; Single throws if the panel holds no
        ' such box or more than one, so this expects exactly one credit row.
        p_Seite.Panel1.Controls.OfType(Of Galnelio.Controls.TextBoxMaskedLanguage)().Single().Value = p_Betrag
    End Sub

    ''' <summary>
    ''' Fills the page as a user would and checks its figures and plan against a project built in
    ''' code from the same inputs.
    ''' </summary>
    <Fact>
    Public Sub PageFilledAsAUserShowsTheFiguresAndPlanOfGalnelioWirtschaftlichkeit()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            seite.tbAnlagengroesse_kWp.TextValue = Zahl(10D)
            seite.tbSpezifischerErtrag_kWh_pro_kWp.TextValue = Zahl(950D)
            ' Month indices start at 0, so index 3 is April, the InbetriebnahmeMonat of 4 in the
            ' expected project.
            seite.ComboInbetriebnahmeMonat.SelectedIndex = 3
            ' The year is matched as a boxed Integer, so the combo's items must be Integers for
            ' the selection to take.
            seite.comboInbetriebnahmeJahr.SelectedItem = 2013
            seite.labPeriode2Value.TextValue = Zahl(0.15D)
            seite.labZusatzInvestionskosten.TextValue = Zahl(12000D)
            seite.labZusatzBetriebskosten.TextValue = Zahl(1.5D)
            seite.labReparaturrueckstellung.TextValue = Zahl(100D)
            seite.CheckBoxUmstatzsteuer.Checked = True
            seite.NumericUpDownUmsatzsteuerAbzugSatz.Value = 19
            seite.NumerisUpDownInterest.Value = 4
            ' A Guid in the bank name keeps this condition apart from any that other tests leave
            ' in ModWirtschaftlichkeit.ListeKreditKonditionen.
            NeuerKredit(seite, "Hausbank " & Guid.NewGuid().ToString(), 3, 8000)

            ' The expected project repeats the page's inputs: 10 kWp, 950 kWh/kWp, April 2013, a
            ' tariff of 0.15 and flat costs of 1.5 plus a repair reserve of 100.
            Dim erwartet As New Konverter.Projekt() With {.WirtProjektdaten = New Projektdaten() With {.Anlagengroesse = 10, .SpezJahresertrag = 950, .InbetriebnahmeMonat = 4, .InbetriebnahmeJahr = 2013, .EinspeiseverguetungVoreinstellungen = 0.15D},
                                                          .WirtBetriebskosten = New Betriebskosten() With {.Betrieskostenart = BetriebskostenAngabe.Pauschal, .PauschalKosten = 1.5D, .Reparaturrueckstellung = 100},
                                                          .WirtFinanzierung = New Finanzierung() With {.Kalkulationszinsfuss = 4, .KreditListe = New List(Of Kredit)()}}
            erwartet.WirtFinanzierung.Investitionskosten.Berechnungsart = BerechnungInvestitionskosten.Pauschal
            erwartet.WirtFinanzierung.Investitionskosten.GesamtsummePauschal = 12000
            erwartet.WirtFinanzierung.Steuer.UmsatzsteuerAbzug = True
            erwartet.WirtFinanzierung.Steuer.Steuersatz = 19
            ' The page never sets a depreciation period, so the expected project assumes the
            ' page's default of 20 years.
            erwartet.WirtFinanzierung.Steuer.Abschreibungsdauer = 20
            Dim kondition As New Kreditkondition()
            ' Mirrors the condition entered in the dialog: a term of 10 years, no repayment-free
            ' years and an interest rate of 3.
            kondition.VariantenListe.Add(New Variante("10", 10, 0, 10, 3))
            erwartet.WirtFinanzierung.KreditListe.Add(New Kredit(8000, kondition, 0, 0))

            ' Worked figures: 12,000 investment plus 19 % VAT of 2,280 gives a need of 14,280; the
            ' 8,000 credit leaves 6,280 of equity.
            Assert.Equal(12000D, Wert(seite.labInvestitionssumme))
            Assert.Equal(2280D, Wert(seite.labUmsatzsteuer))
            Assert.Equal(14280D, Wert(seite.labFinanzierungsbedarf))
            Assert.Equal(6280D, Wert(seite.labEigenkapital))
            Assert.Equal(Math.Round(erwartet.GetBenoetigtesEigenkapitalInEuro(), 2), Wert(seite.labEigenkapital))
            ' The plan shown in the shared table must agree year by year with the plan the library
            ' computes from the expected project.
            Dim plan As Galnelio.Wirtschaftlichkeit.Data.Project = ModWirtschaftlichkeit.Tabelle.Project
            Dim p As Galnelio.Wirtschaftlichkeit.Data.Project = erwartet.GetDataProject()
            Assert.Same(seite, ModWirtschaftlichkeit.Tabelle.Parent)
            Assert.Equal(Galnelio.Wirtschaftlichkeit.Controls.TableType.LiquidityPlan, ModWirtschaftlichkeit.Tabelle.TableType)
            Assert.Equal(1, plan.Financing.CreditCount)
            Assert.Equal(p.LastYear, plan.LastYear)
            ' Year 0 through LastYear are compared, so a difference in any single year fails the
            ' test.
            For jahr As Integer = 0 To p.LastYear
                Assert.Equal(p.CreditPayment(0, jahr), plan.CreditPayment(0, jahr))
                Assert.Equal(p.Liquidity(jahr), plan.Liquidity(jahr))
            Next
            Assert.Equal(Math.Round(p.RunningCostsLiq(1), 2), Wert(seite.labBetriebskosten))
            Assert.Equal({"Linear", "Degressiv"}, seite.comboAbschreibungsmethode.Items.Cast(Of Object)().Select(Function(m) m.ToString()))
        End Using
    End Sub

    ''' <summary>
    ''' Hovers over the credit row of the liquidity plan and checks that the tooltip describes the
    ''' credit there and is empty one column further right.
    ''' </summary>
    <Fact>
    Public Sub PointerOnTheCreditRowOfThePlanShowsTheCreditInWords()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            Dim bank As String = "Hausbank " & Guid.NewGuid().ToString()
            NeuerKredit(seite, bank, 3.5D, 6000)

            Dim tabelle As Galnelio.Wirtschaftlichkeit.Controls.TableControl = ModWirtschaftlichkeit.Tabelle
            ' Reads the TableControl's private fields by reflection; a renamed field makes
            ' GetField return Nothing, and the call then throws.
            Dim feld = Function(name As String) GetType(Galnelio.Wirtschaftlichkeit.Controls.TableControl).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(tabelle)
            Dim raster = DirectCast(feld("table"), Galnelio.Wirtschaftlichkeit.Table.Table)
            Dim tipp = DirectCast(feld("toolTip"), ToolTip)
            ' The handler gives the row under the pointer less one to getToolTipCredit: the credit's row r is drawn as row r + 1.
            Dim zeile As Integer = Enumerable.Range(0, tabelle.LiquidityPlan.Rows).First(Function(r) tabelle.LiquidityPlan.getToolTipCredit(r) IsNot Nothing) + 1
            ' Calls the protected OnMouseMove through reflection, which raises MouseMove as a real
            ' pointer would. The y value lies 1 px inside the row and assumes that every row is as
            ' tall as row 0.
            Dim bewegen = Sub(x As Integer) GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabelle, {New MouseEventArgs(MouseButtons.None, 0, x, zeile * raster.GetRowHeight(0) + 1, 0)})
            bewegen(1)
            Assert.Contains("Kreditkondition: " & bank, tipp.GetToolTip(tabelle))
            Assert.Contains("Auszahlungsbetrag: 6 000", tipp.GetToolTip(tabelle))
            ' An x of column 0's width is the first pixel of column 1, where the tooltip must be
            ' empty.
            bewegen(raster.GetColumnWidth(0))
            Assert.Equal("", tipp.GetToolTip(tabelle))
        End Using
    End Sub

    <Fact>
    Public Sub TariffButtonTakesTheStatutoryTariffOfTheTariffFile()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            seite.tbAnlagengroesse_kWp.TextValue = Zahl(10D)
            seite.ComboInbetriebnahmeMonat.SelectedIndex = 0
            seite.comboInbetriebnahmeJahr.SelectedItem = 2013
            seite.buEinspeiseverguetungBerechnen.PerformClick()
            ' Checks the tariff for 10 kWp commissioned in January 2013 both in the page's field
            ' and in the project, rounded to 4 places.
            Assert.Equal(0.1702D, Math.Round(Decimal.Parse(seite.labPeriode2Value.TextValue, CultureInfo.CurrentCulture), 4))
            Assert.Equal(0.1702D, Math.Round(seite.Projekt.GetDataProject().Installation.Payment, 4))
        End Using
    End Sub

    <Fact>
    Public Sub TariffPeriodsCoverTheYearsTheirCombosName()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            seite.tbAnlagengroesse_kWp.TextValue = Zahl(8D)
            seite.tbSpezifischerErtrag_kWh_pro_kWp.TextValue = Zahl(950D)
            seite.ComboInbetriebnahmeMonat.SelectedIndex = 3
            seite.comboInbetriebnahmeJahr.SelectedItem = 2015
            seite.labPeriode1Value.TextValue = Zahl(0.1D)
            seite.comboPeriode1Bis.SelectedItem = 2
            seite.labPeriode2Value.TextValue = Zahl(0.12D)
            ' Period 1 ends after year 2 and period 2 after year 20.
            seite.comboPeriode2Bis.SelectedItem = 20
            ' 8 kWp at 950 kWh/kWp: 7,600 kWh a year, from April 0.811 of it (GalnelioWirtschaftlichkeit's shares of the months), at 0.10 EUR in years 1 and 2, at 0.12 EUR from year 3.
            Dim plan As Galnelio.Wirtschaftlichkeit.Data.Project = ModWirtschaftlichkeit.Tabelle.Project
            ' Year 1 is 7,600 × 0.811 × 0.10 = 616.36. Year 2 is 7,600 × 0.10 = 760. Year 3 is
            ' 7,600 × 0.12 = 912.
            Assert.Equal({616.36D, 760D, 912D}, {1, 2, 3}.Select(Function(jahr) Math.Round(plan.Income(jahr), 2)))
        End Using
    End Sub

    <Fact>
    Public Sub CreditDialogKeepsItsConditions()
        ' The dialog runs without a main window, so only the shared condition list and the
        ' dialog's own controls are involved.
        Using dialog As New FrmKreditkonditionen()
            dialog.Show()
            Dim bank As String = "Bank " & Guid.NewGuid().ToString()
            Eintragen(dialog, bank, 2.5D, 15)
            dialog.BtnNeu.PerformClick()
            ' Single both finds the new condition and proves that BtnNeu added it exactly once.
            Dim kondition As Kreditkondition = ModWirtschaftlichkeit.ListeKreditKonditionen.Single(Function(k) k.Bezeichnung = bank)
            Assert.Same(kondition, dialog.Kondition)
            Assert.Equal(15, kondition.VariantenListe.Single().Laufzeit)
            Assert.True(dialog.CmbBank.Items.Contains(bank))
            Assert.Contains(dialog.PanelKredite.Controls.OfType(Of RadioButton)(), Function(r) r.Text = bank AndAlso r.Checked)

            dialog.NumZinssatz.Value = 3.5D
            ' BtnBearbeiten changes the selected condition in place; the same instance now carries
            ' the new rate of 3.5.
            dialog.BtnBearbeiten.PerformClick()
            Assert.Equal(3.5D, kondition.VariantenListe.Single().Nominalzins)

            ' Deleting removes the condition from the shared list and its radio button from the
            ' panel.
            dialog.BtnLoeschen.PerformClick()
            Assert.DoesNotContain(kondition, ModWirtschaftlichkeit.ListeKreditKonditionen)
            Assert.DoesNotContain(dialog.PanelKredite.Controls.OfType(Of RadioButton)(), Function(r) r.Text = bank)
        End Using
    End Sub

    <Fact>
    Public Sub SelfConsumptionPageReachesTheProjectAndItsPlan()
        Using frm As New FrmMain()
            frm.Show()
            Dim finanzierung = DirectCast(ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            ' The self-consumption group stays disabled until the Eigenverbrauch page has set
            ' self-consumption up.
            Assert.False(finanzierung.grpEigenverbrauch.Enabled)
            finanzierung.comboInbetriebnahmeJahr.SelectedItem = 2013
            finanzierung.tbSpezifischerErtrag_kWh_pro_kWp.TextValue = Zahl(1000D)
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Eigenverbrauch"), GUI.Service.UserWirtschaftlichkeitEigenverbrauch)
            seite.nudPVLeistung.Value = 10
            ' Ticking the existing-plant box creates the project's WirtEigenstromnutzung;
            ' unticking it at the end sets it back to Nothing.
            seite.ckbBestehendeStromanlage.Checked = True
            seite.giStromverbrauchPrivatBisher.Value = 25
            seite.giEigenverbrauchsanteil.Value = 30

            Dim eigen As Konverter.Eigenstromnutzung = finanzierung.Projekt.WirtEigenstromnutzung
            Assert.True(eigen.Direktverbrauch)
            Assert.Equal(30D, eigen.DirektverbrauchsQuote)
            Dim p As Galnelio.Wirtschaftlichkeit.Data.Project = finanzierung.Projekt.GetDataProject()
            ' The budget label shows year 1's avoided purchase costs, formatted by Betrag and
            ' followed by " €".
            Assert.Equal(GUI.Service.UserWirtschaftlichkeitsFinanzierung.Betrag(p.VermiedeneStrombezugskosten(1)) & " €", seite.lblStromverbrauchsbudget.Text)
            Assert.True(p.VermiedeneStrombezugskosten(1) > 0)

            ScreensTests.ZeigeSeite(frm, "Wirtschaftlichkeit")
            Assert.True(finanzierung.grpEigenverbrauch.Enabled)
            Assert.Equal(30D, ModWirtschaftlichkeit.Tabelle.Project.DirektverbauchsQuote(2))
            ' The 10 kW entered on the self-consumption page reaches the plant size on the
            ' financing page.
            Assert.Equal(10D, Decimal.Parse(finanzierung.tbAnlagengroesse_kWp.TextValue, CultureInfo.CurrentCulture))
            ' Choosing the start year on the financing page must update the project and leave the
            ' combo showing the same year.
            finanzierung.comboDirektverbrauchStartJahr.SelectedItem = 2015
            Assert.Equal(2015, finanzierung.Projekt.WirtEigenstromnutzung.DirektverbrauchJahr)
            Assert.Equal(2015, finanzierung.comboDirektverbrauchStartJahr.SelectedItem)

            ScreensTests.ZeigeSeite(frm, "Eigenverbrauch")
            seite.ckbBestehendeStromanlage.Checked = False
            Assert.Null(finanzierung.Projekt.WirtEigenstromnutzung)
        End Using
    End Sub

    <Fact>
    Public Sub SelfConsumptionOfAPlantCommissionedInTheDefaultYearFeedsInWithoutCap()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Eigenverbrauch"), GUI.Service.UserWirtschaftlichkeitEigenverbrauch)
            Assert.Equal(2011, seite.Projekt.WirtProjektdaten.InbetriebnahmeJahr)
            seite.nudPVLeistung.Value = 100
            seite.giEigenverbrauchsanteil.Value = 5
            ' GalnelioWirtschaftlichkeit shows a fault of its first-year figures in a message box: the box is closed, and the fault shows below.
            Using uhr As New Timer() With {.Interval = 50}
                AddHandler uhr.Tick, Sub()
                                         ' Closes the first visible open form other than the main
                                         ' window, which here is the message box.
                                         Dim meldung As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f IsNot frm AndAlso f.Visible)
                                         If meldung IsNot Nothing Then meldung.Close()
                                     End Sub
                uhr.Start()
                ' The box is ticked while the timer runs, and the Using block then disposes the
                ' timer, so it cannot close any later form.
                seite.ckbBestehendeStromanlage.Checked = True
            End Using

            ' A plant of 2011 is paid for all that it feeds in, in the years of the cap on the funded share too.
            Dim p As Galnelio.Wirtschaftlichkeit.Data.Project = seite.Projekt.GetDataProject()
            ' With 5 % self-consumption, the remaining 95 % is fed in and paid for in year 5 as
            ' well, even though that year falls under the cap.
            Assert.Equal(95D, p.EinspeiseQuote(5))
            Assert.Equal(GUI.Service.UserWirtschaftlichkeitsFinanzierung.Betrag(p.VermiedeneStrombezugskosten(1)) & " €", seite.lblStromverbrauchsbudget.Text)
        End Using
    End Sub

End Class
