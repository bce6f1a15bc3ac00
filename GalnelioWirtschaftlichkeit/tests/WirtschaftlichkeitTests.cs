/*
 * Builds a sample roof-plant project through the converter layer, turns it into the engine's
 * project with GetDataProject and checks the engine's results against hand-worked numbers:
 * tariffs, loan schedules, key figures, tax, own use, file round trips, settings files and drawn
 * tables and diagrams. Constructing a TestInit makes it the settings the engine asks for texts and
 * the tariff path, so tests that need either construct one first, and the text test puts the
 * default back afterwards. That registration is shared by the whole process, which is why parallel
 * test execution is switched off for the assembly. Some tests write files: a temp project file
 * that is deleted again, and the user's settings and credit catalogue, which the tests overwrite
 * or clean up after themselves.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Xml;
using Galnelio.Wirtschaftlichkeit;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Wirtschaftlichkeit.services;
using Xunit;
using K = Galnelio.Wirtschaftlichkeit.Konverter;

// InitKlasse.Init is one for the whole program, so the tests take turns.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Galnelio.Wirtschaftlichkeit.Tests
{
    /// <summary>
    /// The settings the program hands the part: the tariff file that ships beside the assembly.
    /// </summary>
    internal class TestInit : InitKlasse
    {
        /// <summary>
        /// Resolved against the AppDomain base directory, so the tariff XML has to sit in the test
        /// output folder; both the settings override and EinspeiseverguetungTests read the file
        /// from here.
        /// </summary>
        internal static string Tarifdatei
        {
            get { return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Einspeiseverguetungsdaten.xml"); }
        }

        public override string GetPfadEinspeiseverguetungsdatei() { return Tarifdatei; }

        /// <summary>
        /// Each key comes back unchanged as its own text, so no language resources are needed while
        /// the engine builds texts.
        /// </summary>
        public override delegateGetText GetText() { return key => key; }

        /// <summary>
        /// No prefix is added to keys; TexttabelleTests shows what a prefix changes.
        /// </summary>
        public override List<string> GetPrefix() { return new List<string>(); }

        /// <summary>
        /// A program project: 10 kWp roof plant, 1000 kWh/kWp, no degradation, 10,000 EUR net
        /// (19 % VAT, deductible), 0.10 EUR/kWh by hand for 21 years, 30 % income tax, linear
        /// over 20 years; optionally a loan, 5 % over 10 years, paid yearly.
        /// </summary>
        internal static K.Projekt Projekt(int monat, decimal kredit)
        {
            // The instance is discarded on purpose: constructing it is what makes it the
            // program-wide settings, so the tariff path above is known before any tariff is looked
            // up.
            new TestInit();
            var projekt = new K.Projekt();
            // The month argument moves the start of year 1: a January plant gives 20 project years
            // (LastYear 20), an April plant 21, because the last year then holds January to March.
            projekt.WirtProjektdaten = new K.Projektdaten(K.Typ.Anlagentyp.AufGebaeude, 10m, 1000, 0m, monat, 2013, 20,
                0.10m, 0m, 0m, "Test", K.EinspeiseverguetungBerechnenAus.ManuelleEingabe, new K.Kontakt());
            // Tests built with month 4 have a 21st, partial year, so the manual tariff has to
            // reach it; the overview test lowers this to 20 to make the follow-on tariff visible.
            projekt.WirtProjektdaten.EinspeiseverguetungManuellCombo = 21;
            projekt.WirtFinanzierung = new K.Finanzierung();
            // Lump-sum costs instead of itemised ones: the 10,000 net becomes -11,900 gross in
            // year 0 of the liquidity plan.
            projekt.WirtFinanzierung.Investitionskosten.Berechnungsart = K.BerechnungInvestitionskosten.Pauschal;
            projekt.WirtFinanzierung.Investitionskosten.GesamtsummePauschal = 10000m;
            var steuer = projekt.WirtFinanzierung.Steuer;
            // With the VAT deductible, the 1,900 paid in year 0 comes back in year 1.
            steuer.UmsatzsteuerAbzug = true;
            steuer.Steuersatz = 19m;
            // Income tax with linear depreciation over 20 years gives 500 depreciation a year, and
            // each year's tax is paid in the following year (159.30 of year 1 paid in year 2).
            steuer.Ertragssteuer = true;
            steuer.Abschreibungsdauer = 20;
            steuer.EinkommenSteuersatz = 30m;
            // An empty list, not null, so a project without a loan has a credit count of zero; the
            // loan added below is the credit with index 0 in CreditPayment, CreditInterest and the
            // other per-credit calls.
            projekt.WirtFinanzierung.KreditListe = new List<K.Kredit>();
            // Zero or a negative amount leaves the project without a loan.
            if (kredit > 0)
            {
                var kondition = new K.Kreditkondition();
                kondition.Bezeichnung = "Bank";
                kondition.Tilgungsfrequenz = K.Typ.Tilgungsfrequenz.Jaehrlich;
                // For a 5,000 loan this condition gives a yearly annuity of 647.52, of which 250
                // is interest in year 1.
                kondition.VariantenListe.Add(new K.Variante("10 Jahre", 10, 0, 10, 5m));
                // Tests reach this loan later as KreditListe[0] to change its payout year,
                // repayment type or frequency before converting.
                projekt.WirtFinanzierung.KreditListe.Add(new K.Kredit(kredit, kondition, 0, 0));
            }
            // Empty operating costs; single tests add maintenance, insurance or one-off costs to
            // this object.
            projekt.WirtBetriebskosten = new K.Betriebskosten();
            return projekt;
        }
    }

    /// <summary>
    /// Checks how StringTable turns a short key into text through the settings that are currently
    /// registered.
    /// </summary>
    public class TexttabelleTests
    {
        /// <summary>
        /// Knows a single key and answers null for every other one.
        /// </summary>
        private class Texte : TestInit
        {
            public override delegateGetText GetText()
            {
                return key => key == "Wirt.Tab_Title" ? "Finanzplan" : null;
            }

            /// <summary>
            /// The prefix is put before each key: GetString("Tab_Title") reaches the lookup as
            /// "Wirt.Tab_Title".
            /// </summary>
            public override List<string> GetPrefix() { return new List<string> { "Wirt." }; }
        }

        [Fact]
        public void TextsComeFromTheProgramUnderItsPrefixAndAMissingTextIsItsKey()
        {
            // Registers Texte in place of the default settings for this test only.
            new Texte();
            try
            {
                Assert.Equal("Finanzplan", StringTable.GetString("Tab_Title"));
                // The lookup gave null for "Wirt.Unbekannt", and StringTable then returns the
                // prefixed key itself.
                Assert.Equal("Wirt.Unbekannt", StringTable.GetString("Unbekannt"));
            }
            finally
            {
                // Registers a TestInit again so later tests do not run with the one-key lookup of
                // Texte.
                new TestInit();
            }
        }
    }

    public class EinspeiseverguetungTests
    {
        /// <summary>
        /// Reads the tariff file into a fresh data object on each call and asks for the statutory
        /// feed-in rate in cent per kWh; "BRD" and "Gebäude" have to match keys in that file.
        /// </summary>
        private static double Verguetung(DateTime inbetriebnahme, double kWp)
        {
            var daten = new Einspeiseverguetungsdaten();
            EinspeiseverguetungService.Instance.LeseXmlDateiDerEinspeiseverguetungEin(new FileInfo(TestInit.Tarifdatei), false, daten);
            return EinspeiseverguetungService.Instance.CalcGesetzlicheVerguetungNetzeinspeisungEurocentProkWh(
                daten.Laender, new Land { Key = "BRD" }, inbetriebnahme, new Anlagentyp { Key = "Gebäude" }, kWp);
        }

        [Fact]
        public void TariffOfAPlantBlendsTheBandsAcrossTheThreshold()
        {
            // 10 kWp lies wholly inside the lowest band, so the plant gets that band's 17.02 ct.
            Assert.Equal(17.02, Verguetung(new DateTime(2013, 1, 1), 10), 2);
            // 20 kWp: half at the band up to 10 kWp, half at the band up to 40 kWp.
            Assert.Equal((10 * 17.02 + 10 * 16.14) / 20, Verguetung(new DateTime(2013, 1, 1), 20), 2);
        }

        [Fact]
        public void FromTwentyFourteenTheTariffFallsHalfAPercentAMonth()
        {
            // The 2.5 % is five monthly steps of half a percent below 13.68 ct.
            Assert.Equal(13.68 * (1 - 0.025), Verguetung(new DateTime(2014, 6, 1), 10), 2);
        }

        [Fact]
        public void TheBuiltInTablesBlendTheBandsOfAnOlderRoofPlant()
        {
            // Built with null, the class uses its own tables, with rates in EUR per kWh rather
            // than cent.
            var tarif = new PaymentEeg(null);
            // 20 kWp in June 2009 stays inside the first band.
            Assert.Equal(0.4301m, tarif.GetPayment(2009, 6, InstallationType.RoofInstallation, 20m));
            // The first band ends at 30 kWp: (12.903 + 4.091) / 40 = 0.42485 per kWh for a 40 kWp
            // plant.
            Assert.Equal((30 * 0.4301m + 10 * 0.4091m) / 40, tarif.GetPayment(2009, 6, InstallationType.RoofInstallation, 40m));
        }

        [Fact]
        public void TheConverterTakesTheStatutoryTariffFromTheFile()
        {
            // A manual tariff is set on this project, yet the converter still reports the
            // statutory rate for a 10 kWp roof plant of January 2013 as read from the file.
            var projekt = TestInit.Projekt(1, 0);
            Assert.Equal(17.02m, Math.Round(projekt.GetEinspeiseverguetungAufdach_ct_pro_kWh(), 2));
        }
    }

    public class KreditTests
    {
        [Fact]
        public void AnAnnuityLoanPaysEqualMonthlyInstalmentsDownToZero()
        {
            // 120,000 over 10 years at 3 %, with 3 % also after the ten-year fixed period; values
            // come as one entry per month, 120 in all.
            var werte = KreditService.Instance.BerechneAnnuitaetendarlehen(120000, 10, 3, 10, 3, 0);
            Assert.Equal(120, werte.Annuitaet.Length);
            // Monthly rate 0.25 %: 300 / (1 - 1.0025^-120) = 1158.73, equal in the first and the
            // last month.
            Assert.Equal(1158.73, werte.Annuitaet[0], 2);
            Assert.Equal(1158.73, werte.Annuitaet[119], 2);
            Assert.Equal(0, werte.Restschuld[119], 2);
        }

        [Fact]
        public void AnInstalmentLoanRepaysEqualSharesWithFallingInterest()
        {
            // 120,000 / 120 months = 1,000 repayment; first interest 120,000 * 3 % / 12 = 300.
            var werte = KreditService.Instance.BerechneRatenkredit(120000, 10, 3, 10, 3, 0, K.Typ.Tilgungsfrequenz.Monatlich);
            Assert.Equal(1000, werte.TilgungsRaten[0], 2);
            Assert.Equal(300, werte.Zinszahlung[0], 2);
            // Interest falls with the debt: the last month pays 0.25 % on the final 1,000.
            Assert.True(werte.Zinszahlung[119] < werte.Zinszahlung[0]);
            Assert.Equal(0, werte.Restschuld[119], 2);
        }

        [Fact]
        public void AnInstalmentLoanTakesTheFollowUpRateRightAfterTheFixedPeriod()
        {
            // One year fixed at 3 %, then 6 %: month 12 pays 3 % on 109,000, month 13 6 % on 108,000.
            var werte = KreditService.Instance.BerechneRatenkredit(120000, 10, 3, 1, 6, 0, K.Typ.Tilgungsfrequenz.Monatlich);
            // Entries are zero-based, so index 11 is month 12 and index 12 the first month at the
            // follow-up rate.
            Assert.Equal(272.50, werte.Zinszahlung[11], 2);
            Assert.Equal(540, werte.Zinszahlung[12], 2);
        }

        [Fact]
        public void AYearlyAnnuityLoanPaysOncePerYear()
        {
            // Yearly frequency: 100,000 * 0.05 / (1 - 1.05^-10) = 12,950.46, paid once in the
            // year.
            var werte = KreditService.Instance.BerechneAnnuitaetendarlehen(100000, 10, 5, 10, 5, 0, K.Typ.Tilgungsfrequenz.Jaehrlich, 1);
            // Sums the monthly entries into year totals, so jahre[0] holds the whole first yearly
            // payment.
            var jahre = KreditService.Instance.KonvertiereMonatswerteInJahreswerte(werte.Annuitaet, 10, 10, 1);
            Assert.Equal(12950.46, jahre[0], 2);
        }
    }

    public class KennzahlenTests
    {
        /// <summary>
        /// Twenty years of 9,000 surplus, filled once by the static constructor and only read by
        /// both tests.
        /// </summary>
        private static readonly double[] Ueberschuss = new double[20];

        static KennzahlenTests()
        {
            for (int i = 0; i < Ueberschuss.Length; i++)
                Ueberschuss[i] = 9000;
        }

        [Fact]
        public void KeyFiguresOfAKnownCashFlow()
        {
            var dienst = BetriebswirtschaftlicheKennzahlenService.Instance;
            var start = new DateTime(2013, 1, 1);
            // 6.39 % is the rate at which twenty payments of 9,000 are worth the 100,000 outlay.
            Assert.Equal(6.39, dienst.CalcInternerZinsfuss(start, Startgenauigkeit.Inbetriebnahmejahr, 100000, Ueberschuss), 2);
            // 9000 a year for 20 years at 4 %: 9000 * 13.590326 - 100000.
            Assert.Equal(22312.94, dienst.CalcKapitalwert(start, 100000, Ueberschuss, 4), 2);
            // Undiscounted running sum: 99,000 after 11 years, 108,000 after 12, so year 12 is the
            // first to reach 100,000.
            Assert.Equal(12, dienst.CalcDynamischeAmortisation(100000, Ueberschuss));
        }

        [Fact]
        public void TheInvestmentCanBeRecoveredInTheLastYear()
        {
            // 19 years bring 171,000, the twentieth 180,000.
            Assert.Equal(20, BetriebswirtschaftlicheKennzahlenService.Instance.CalcDynamischeAmortisation(175000, Ueberschuss));
        }
    }

    public class DiensteTests
    {
        [Fact]
        public void TheProductionIsSplitIntoSelfUseFeedInAndDirectMarketing()
        {
            // At most 70 % may be fed in; 20 % is used by the owner; the rest is marketed.
            var verteilung = MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(70, 20);
            // Own use takes its 20 %, feed-in its cap of 70 %, and direct marketing what is left,
            // 10 %.
            Assert.Equal(20, verteilung.EigenverbrauchInProzent, 6);
            Assert.Equal(70, verteilung.NetzeinspeisungInProzent, 6);
            Assert.Equal(10, verteilung.DirektvermarktungInProzent, 6);
        }

        [Fact]
        public void CostsEscalateAndTheFirstYearWeighsItsMonths()
        {
            // Start value 100, 2 % a year, three years: the first year stays at 100, then 102 and
            // 102 * 1.02 = 104.04.
            var kosten = KostenentwicklungService.Instance.CalcKostenentwicklung(100, 2, 3);
            Assert.Equal(new[] { 100, 102, 104.04 }, kosten, new Toleranz());
            // 200 in year 1, 10 % dearer in year 2: 220.
            var laufend = BetriebskostenService.Instance.CalcBetriebskosten(new Betriebskosten { KostenInEuro = 200, ProzentualeTeuerungProJahr = 10 }, 2);
            Assert.Equal(new[] { 200, 220.0 }, laufend, new Toleranz());
            // Twelve monthly shares of the yearly yield, January first.
            var monate = new[] { 0.1, 0.1, 0.1, 0.1, 0.1, 0.1, 0.1, 0.1, 0.1, 0.05, 0.03, 0.02 };
            // Commissioning in September leaves September to December: 0.1 + 0.05 + 0.03 + 0.02 =
            // 0.2 of a year's yield.
            Assert.Equal(0.2, MonatsgewichtungService.Instance.BerechneErtragsfaktorFuersInbetriebnahmejahr(9, monate), 6);
        }

        [Fact]
        public void TheEegLevyOnSelfUseDependsOnDateAndOwner()
        {
            // Before August 2014, and for small plants, no levy; else 100 % without personal identity.
            Assert.Equal(0, Galnelio.Wirtschaftlichkeit.Mod.EEG_Umlage.get_EEG_Umlage_Faktor(30, 2014, 7, 2015, true, 950, 0.3));
            // In January 2015 without personal identity the whole levy is due, factor 1.
            Assert.Equal(1, Galnelio.Wirtschaftlichkeit.Mod.EEG_Umlage.get_EEG_Umlage_Faktor(30, 2015, 1, 2015, false, 950, 0.3));
            // With personal identity the factor in 2016 is 0.35, a part of the levy.
            Assert.Equal(0.35, Galnelio.Wirtschaftlichkeit.Mod.EEG_Umlage.get_EEG_Umlage_Faktor(30, 2015, 1, 2016, true, 950, 0.3));
        }

        /// <summary>
        /// Compares doubles within 1e-6 for the sequence asserts; the constant hash keeps every
        /// pair it calls equal hashed alike.
        /// </summary>
        private class Toleranz : IEqualityComparer<double>
        {
            public bool Equals(double a, double b) { return Math.Abs(a - b) < 1e-6; }
            public int GetHashCode(double a) { return 0; }
        }
    }

    public class ProjectTests
    {
        [Fact]
        public void ProductionIncomeTaxAndLiquidityOfAProjectWithoutCredit()
        {
            // Converts the program's project into the engine's project that all the following
            // figures come from.
            var p = TestInit.Projekt(1, 0).GetDataProject(false);
            // A January start fills 20 whole years.
            Assert.Equal(20, p.LastYear);
            // The month profile of the first year sums to 1.031.
            Assert.Equal(10310m, p.Production(1));
            // 10 kWp * 1000 kWh/kWp = 10,000 kWh from year 2 on.
            Assert.Equal(10000m, p.Production(2));
            // Production times the manual 0.10 EUR/kWh.
            Assert.Equal(1031m, p.Income(1));
            Assert.Equal(1000m, p.Income(2));
            // 10,000 net spread over 20 years.
            Assert.Equal(500m, p.Depreciation(1));
            // (1031 - 500) * 30 %, paid in the following year.
            Assert.Equal(159.30m, p.TaxIncome(1));
            // The tax of year 1 is paid in year 2.
            Assert.Equal(159.30m, p.TaxPayment(2));
            // The gross investment goes out in year 0, the VAT comes back in year 1.
            Assert.Equal(-11900m, p.Liquidity(0));
            // Year 1 income plus the VAT refund; no tax is paid yet and there are no running
            // costs.
            Assert.Equal(1031m + 1900m, p.Liquidity(1));
            // Income of year 2 less the tax of year 1.
            Assert.Equal(1000m - 159.30m, p.Liquidity(2));
        }

        [Fact]
        public void TheInternalRateIsFoundWhereTheStartRateIsTheRootOrThereIsNone()
        {
            // 103 after one year for 100 is exactly 3 %, the rate the search starts at.
            Assert.Equal(3m, Math.Round(Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(100m, new[] { 103m }, 0.000000000001m), 6));
            // Five payments and no outlay have no rate: the search gives up at once instead of
            // running on for minutes.
            var rechnung = System.Threading.Tasks.Task.Run(() => Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(0m, new[] { 100m, 100m, 100m, 100m, 100m }, 0.000000000001m));
            Assert.Equal(0, System.Threading.Tasks.Task.WaitAny(new[] { rechnung }, 10000));
            // The task ended faulted; its Exception wraps the OverflowException raised by the
            // search.
            Assert.IsType<OverflowException>(rechnung.Exception.InnerException);
        }

        [Fact]
        public void TheInternalRateIsTheRateAtWhichTheAccountEndsAtZero()
        {
            var projekt = TestInit.Projekt(1, 0);
            // Calculation rate 4 % and credit interest 2 % on positive balances, both set before
            // the rate search.
            projekt.WirtFinanzierung.Kalkulationszinsfuss = 4m;
            projekt.WirtFinanzierung.Habenzinsfuss = 2m;
            var p = projekt.GetDataProject(false);
            decimal ikv = p.CapitalIKV();
            // The financing's rates stay as they were.
            Assert.Equal(4m, p.Financing.Interest);
            // CapitalIKV varies the financing while searching, and these asserts show it puts both
            // settings back.
            Assert.True(p.Financing.HasCreditInterest);
            // The search stops at the first step past the rate that leaves the account at zero.
            p.Financing.HasCreditInterest = false;
            p.Financing.Interest = (ikv - 0.01m) * 100;
            // One point below the found rate the account still ends above zero.
            Assert.True(p.AccountBalanceAfterIntTax(p.LastYear) > 0);
            p.Financing.Interest = ikv * 100;
            // At the found rate it ends at or below zero, so the search stopped at the first step
            // past the root.
            Assert.True(p.AccountBalanceAfterIntTax(p.LastYear) <= 0);
        }

        [Fact]
        public void TheReturnOnInvestmentTakesTheLastYearUndiscounted()
        {
            // April start with one year of use gives two project years: April to December and
            // January to March.
            var projekt = TestInit.Projekt(4, 0);
            projekt.WirtProjektdaten.Nutzungsdauer = 1;
            projekt.WirtFinanzierung.Kalkulationszinsfuss = 5m;
            var p = projekt.GetDataProject(false);
            Assert.Equal(2, p.LastYear);
            // The value a year brings: account balance, residual value and deconstruction, less
            // the tax paid in that year.
            Func<int, decimal> wert = y => p.Balance(y) + p.Residual(y) + p.Deconstruction(y) - p.TaxPayment(y);
            // April to March: the first year's value earns 5 % for the three months of the last
            // year, whose own value counts as it is.
            decimal endwert = wert(1) * (1 + 0.05m * 3 / 12) + wert(2);
            // Final value over the invested sum, taken to the power of one over the project's
            // duration, in percent.
            double erwartet = Math.Pow((double)(endwert / p.InvestmentCosts()), 1 / (double)p.Duration()) * 100;
            Assert.Equal(erwartet, (double)p.DynamicROI(), 6);
        }

        [Fact]
        public void AFaultInTheProjectDataIsPassedOnToTheReader()
        {
            // Two tariffs of the older layout for the same year: the second cannot be stored.
            const string xml = "<Projektdaten>"
                + "<MES_KropinianBKWLeistungskennzahlen> <Satz Verguetung=\"28.74\"/> </MES_KropinianBKWLeistungskennzahlen>"
                + "<MES_KropinianBKWLeistungskennzahlen> <Satz Verguetung=\"27.33\"/> </MES_KropinianBKWLeistungskennzahlen></Projektdaten>";
            var daten = new K.Projektdaten();
            using (var reader = XmlReader.Create(new StringReader(xml)))
            {
                // ReadXml starts on the root element, so the reader is moved there first.
                reader.MoveToContent();
                // The ArgumentException from storing the second tariff reaches the caller of
                // ReadXml.
                Assert.Throws<ArgumentException>(() => daten.ReadXml(reader));
            }
        }

        [Fact]
        public void TheYearlySelfUseQuotasStartAtKeyZeroForTheFirstYear()
        {
            var projekt = TestInit.Projekt(1, 0);
            // A 2012 plant, before the own-use rules that depend on DirektverbrauchJahr.
            projekt.WirtProjektdaten.InbetriebnahmeJahr = 2012;
            projekt.WirtEigenstromnutzung = new K.Eigenstromnutzung
            {
                KostenArtNetzbezug = K.Typ.KostenartTyp.Netto,
                VStAbzugsberechtigt = K.Typ.JaNeinTyp.Ja,
                PersonenIdentitaet = K.Typ.JaNeinTyp.Ja
            };
            // Key 0 (an int) stands for year 1 and the value is the own-use share in percent.
            projekt.WirtEigenstromnutzung.DirektverbrauchDetail = new System.Collections.Hashtable { { 0, 30m } };
            var p = projekt.GetDataProject(false);
            // Before 2014 the feed-in quota is what the first year's 30 % leave.
            Assert.Equal(70m, p.EinspeiseQuote(1));
        }

        [Fact]
        public void TheYearlySelfUseQuotasSplitTheProductionFromTwentyFifteen()
        {
            var projekt = TestInit.Projekt(1, 0);
            projekt.WirtProjektdaten.InbetriebnahmeJahr = 2015;
            projekt.WirtEigenstromnutzung = new K.Eigenstromnutzung
            {
                Direktverbrauch = true,
                DirektverbrauchJahr = 2015,
                DirektverbrauchsQuote = 30m,
                KostenArtNetzbezug = K.Typ.KostenartTyp.Netto,
                VStAbzugsberechtigt = K.Typ.JaNeinTyp.Ja,
                PersonenIdentitaet = K.Typ.JaNeinTyp.Ja
            };
            // 20 % own use in the first year, one point more each year, up to 39 % in the 20th.
            var quoten = new System.Collections.Hashtable();
            for (int jahr = 1; jahr <= 20; jahr++)
                quoten.Add(jahr - 1, 19m + jahr);
            projekt.WirtEigenstromnutzung.DirektverbrauchDetail = quoten;
            var p = projekt.GetDataProject(false);
            Assert.Equal(20m, p.DirektverbauchsQuote(1));
            Assert.Equal(80m, p.EinspeiseQuote(1));
            Assert.Equal(39m, p.DirektverbauchsQuote(20));
            Assert.Equal(61m, p.EinspeiseQuote(20));
            // Nothing is marketed directly, so own use and feed-in make up the whole production in
            // each year.
            Assert.Equal(0m, p.DirektvermarktungsQuote(20));
        }

        [Fact]
        public void CreditPayoutInterestAndRepaymentOfAProject()
        {
            var p = TestInit.Projekt(1, 5000m).GetDataProject(false);
            // The payout is booked as a negative credit payment in year 0 and lifts year 0
            // liquidity from -11,900 to -6,900.
            Assert.Equal(-5000m, p.CreditPayment(0, 0));
            Assert.Equal(-11900m + 5000m, p.Liquidity(0));
            // Annuity 5000 * 0.05 / (1 - 1.05^-10) = 647.52; the first year's interest is 250.
            Assert.Equal(647.52m, Math.Round(p.CreditPayment(0, 1), 2));
            Assert.Equal(250m, Math.Round(p.CreditInterest(0, 1), 2));
            // 647.52 annuity less 250 interest.
            Assert.Equal(397.52m, Math.Round(p.CreditAmortisation(0, 1), 2));
            // 5,000 less the first repayment.
            Assert.Equal(4602.48m, Math.Round(p.CreditResidualDebt(0, 1), 2));
            // 5 % on the 4,602.48 left after year 1.
            Assert.Equal(230.12m, Math.Round(p.CreditInterest(0, 2), 2));
            decimal getilgt = 0;
            for (int jahr = 1; jahr <= 10; jahr++)
                getilgt += p.CreditAmortisation(0, jahr);
            // The repayments of the ten years add up to the whole loan.
            Assert.Equal(5000m, Math.Round(getilgt, 2));
            // Interest is deductible: (1031 - 500 - 250) * 30 %.
            Assert.Equal(84.30m, p.TaxIncome(1));
            // Income and VAT refund of year 1 less the annuity; the 84.30 tax is only paid in year
            // 2.
            Assert.Equal(1031m + 1900m - 647.52m, Math.Round(p.Liquidity(1), 2));
        }

        [Fact]
        public void ACreditDearerThanTheIncomeNeedsAdditionalOwnCapital()
        {
            // The annuity of 1554.05 exceeds the income (1031, then 1000) for ten years.
            var p = TestInit.Projekt(1, 12000m).GetDataProject(false);
            // 12,000 at 5 % over 10 years costs 1,554.05 a year; 523.05 = 1,554.05 - 1,031 in year
            // 1 and 554.05 = 1,554.05 - 1,000 in each of years 2 to 10.
            Assert.Equal(523.05m + 9 * 554.05m, Math.Round(p.AdditionalOwnCap(), 1));
        }

        [Fact]
        public void ACreditIsRepaidWholeForEveryFrequencyAndStartMonth()
        {
            // Every repayment frequency, each with a January and a May start; the May start
            // spreads the loan over a further, partial project year.
            foreach (var frequenz in K.Typ.Tilgungsfrequenz.getAlleTilgungsfrequenzen())
                foreach (int monat in new[] { 1, 5 })
                {
                    var projekt = TestInit.Projekt(monat, 12000m);
                    // Changed on the program's credit conditions before converting, so the engine
                    // sees the new frequency.
                    projekt.WirtFinanzierung.KreditListe[0].KreditKonditionen.Tilgungsfrequenz = frequenz;
                    var p = projekt.GetDataProject(false);
                    decimal getilgt = 0;
                    // Summed from year 0 to LastYear so repayments in a partial last year are
                    // counted too.
                    for (int jahr = 0; jahr <= p.LastYear; jahr++)
                        getilgt += p.CreditAmortisation(0, jahr);
                    // Rounded to the cent, so a sub-cent remainder from the schedule does not fail
                    // the check.
                    Assert.Equal(12000m, Math.Round(getilgt, 2));
                }
        }

        [Fact]
        public void AnInstalmentCreditOfAProjectRepaysEqualShares()
        {
            var projekt = TestInit.Projekt(1, 5000m);
            // Instalment repayment: 5,000 / 10 = 500 a year.
            projekt.WirtFinanzierung.KreditListe[0].KreditKonditionen.Tilgungsart = K.Typ.Tilgungsart.Rate;
            var p = projekt.GetDataProject(false);
            Assert.Equal(500m, p.CreditAmortisation(0, 1));
            Assert.Equal(250m, p.CreditInterest(0, 1));
            Assert.Equal(500m, p.CreditAmortisation(0, 10));
            // 5 % on the 500 still owed in year 10.
            Assert.Equal(25m, p.CreditInterest(0, 10));
            Assert.Equal(0m, p.CreditResidualDebt(0, 10));
        }

        [Fact]
        public void ALoansRemainingDebtIsTheOneOfTheLiquidityPlanAndNoneBeforeItsPayout()
        {
            var projekt = TestInit.Projekt(1, 5000m);
            // Pays the loan out in a later year than the default.
            projekt.WirtFinanzierung.KreditListe[0].Jahr = 2;
            var p = projekt.GetDataProject(false);
            var kredit = p.Financing.GetCredit(0);
            // Before the payout the loan has no remaining debt.
            Assert.Equal(0m, kredit.GetRestschuld(1, 1));
            // One year's repayment after the payout, as in the project's liquidity plan.
            Assert.Equal(4602.48m, Math.Round(kredit.GetRestschuld(3, 1), 2));
        }

        [Fact]
        public void SelfConsumptionSplitsTheProduction()
        {
            var projekt = TestInit.Projekt(1, 0);
            projekt.WirtEigenstromnutzung = new K.Eigenstromnutzung
            {
                Direktverbrauch = true,
                DirektverbrauchJahr = 2015,
                DirektverbrauchsQuote = 30m,
                KostenArtNetzbezug = K.Typ.KostenartTyp.Netto,
                KostenNetzbezugsstrom = 25m,
                PreissteigerungNetzbezugsstrom = 3m,
                VStAbzugsberechtigt = K.Typ.JaNeinTyp.Ja,
                PersonenIdentitaet = K.Typ.JaNeinTyp.Ja
            };
            var p = projekt.GetDataProject(false);
            // Own use starts in the third year (2015): the first two feed in their whole yield at
            // 0.10, as without own use (10,310 and 10,000 kWh).
            Assert.Equal(0m, p.DirektverbauchsQuote(2));
            Assert.Equal(1031m, p.Income(1));
            Assert.Equal(1000m, p.Income(2));
            Assert.Equal(0m, p.VermiedeneStrombezugskosten(2));
            Assert.Equal(30m, p.DirektverbauchsQuote(3));
            Assert.Equal(70m, p.EinspeiseQuote(3));
            // 70 % of 10,000 kWh fed in at 0.10; 30 % used instead of grid power at 0.25, 3 % dearer
            // in the second year of own use: 3000 * 0.2575.
            Assert.Equal(700m, p.Income(3));
            // Year 4 is the second year of own use: 3,000 kWh * 0.25 * 1.03 = 772.50.
            Assert.Equal(772.50m, p.VermiedeneStrombezugskosten(4));
            // The own-use liquidity adds the saved grid power costs to the plain liquidity of the
            // year.
            Assert.Equal(p.Liquidity(4) + 772.50m, p.LiquidityDirektverbrauch(4));
        }

        [Fact]
        public void TheDirectMarketingPriceIncludesTheMarketPremiumFromTheFirstYear()
        {
            var projekt = TestInit.Projekt(1, 0);
            projekt.WirtProjektdaten.InbetriebnahmeJahr = 2015;
            projekt.WirtEigenstromnutzung = new K.Eigenstromnutzung
            {
                KostenArtNetzbezug = K.Typ.KostenartTyp.Netto,
                VStAbzugsberechtigt = K.Typ.JaNeinTyp.Ja,
                PersonenIdentitaet = K.Typ.JaNeinTyp.Ja,
                VerguetungDirektvermarktung = 0.05m,
                PreissteigerungDirektvermarktung = 2m
            };
            // The market premium is set through this method, not through the initializer.
            projekt.WirtEigenstromnutzung.setDirektvermarktungsMarktPraemie(0.02m);
            var p = projekt.GetDataProject(false);
            // 0.05 plus 0.02 premium; only the price rises, 2 % a year.
            Assert.Equal(0.07m, p.GetDirektvermarktungsPreisProkWh(1));
            // Only the base price rises: 0.05 * 1.02 + 0.02 = 0.071.
            Assert.Equal(0.071m, p.GetDirektvermarktungsPreisProkWh(2));
        }

        [Fact]
        public void ACompanyPaysBusinessTaxThatItsIncomeTaxDeducts()
        {
            var projekt = TestInit.Projekt(1, 0);
            // A corporation pays business tax with a base rate of 3.5 and a local multiplier of
            // 400 %, 14 % in all.
            projekt.WirtFinanzierung.Steuer.Steuerzahler = K.Typ.Steuerzahler.Koerperschaft;
            projekt.WirtFinanzierung.Steuer.KoerperschaftenMesszahl = 3.5m;
            projekt.WirtFinanzierung.Steuer.HebesatzGemeinde = 400m;
            var p = projekt.GetDataProject(false);
            // 500 before tax (1000 income less 500 depreciation) at 3.5 % * 400 % = 14 %, the tax
            // deducting itself: 500 * 0.14 / 1.14; income tax 30 % of the rest.
            Assert.Equal(61.40m, Math.Round(p.TaxBusiness(2), 2));
            // (500 - 61.40) * 30 % = 131.58.
            Assert.Equal(131.58m, Math.Round(p.TaxIncome(2), 2));
            // Both taxes of year 2 are paid in year 3: 61.40 + 131.58.
            Assert.Equal(192.98m, Math.Round(p.TaxPayment(3), 2));
        }

        [Fact]
        public void KeyFiguresOfAProject()
        {
            // April start: 21 project years.
            var p = TestInit.Projekt(4, 0).GetDataProject(false);
            Assert.Equal(21, p.LastYear);
            // The asserts take ranges, not exact figures, and only check that the key figures are
            // plausible.
            decimal zinsfuss = p.GetInternerZinsfuss();
            Assert.InRange(zinsfuss, 4m, 12m);
            Assert.True(p.CapitalValue() > 0);
            Assert.InRange(p.DynamicAmortisation(), 8m, 14m);
        }

        [Fact]
        public void TheNetPresentValueIsTheFinalAccountDiscountedAtTheFilesRate()
        {
            var projekt = TestInit.Projekt(1, 0);
            // The project's calculation rate, the one the net present value discounts at.
            projekt.WirtFinanzierung.Kalkulationszinsfuss = 5m;
            var p = projekt.GetDataProject(false);
            // 20 whole years from January, each discounted at 5 %.
            Assert.Equal(Math.Round(p.AccountBalanceAfterIntTax(20) / (decimal)Math.Pow(1.05, 20), 2), Math.Round(p.CapitalValue(), 2));
        }

        [Fact]
        public void TheFirstYearsRunningCostsIncludeMaintenance()
        {
            var projekt = TestInit.Projekt(1, 0);
            projekt.WirtBetriebskosten.Wartung = 200m;
            projekt.WirtBetriebskosten.Versicherung = 100m;
            // Maintenance and insurance both count in year 1.
            Assert.Equal(300m, projekt.GetDataProject(false).RunningCostsLiq(1));
        }

        [Fact]
        public void TheOneOffCostsAreChargedOnceOverYearZeroAndTheFirstYear()
        {
            var projekt = TestInit.Projekt(4, 0);
            projekt.WirtBetriebskosten.Versicherung = 120m;
            var p = projekt.GetDataProject(false);
            // One-off costs are set on the engine's project after conversion.
            p.Installation.RunningCosts.Netzanschluss = 900m;
            p.Installation.RunningCosts.Einrichtung = 300m;
            decimal liq = 0, direkt = 0, jaehrlich = 0;
            for (int year = 0; year <= p.LastYear; year++)
            {
                liq += p.RunningCostsLiq(year);
                direkt += p.RunningCostsLiqDirektverbrauch(year);
                jaehrlich += p.RunningCosts(year);
            }
            // Summed over all years, both liquidity views exceed the yearly running costs by
            // exactly the 900 + 300 one-off costs, however these are split between years 0 and 1.
            Assert.Equal(1200m, liq - jaehrlich);
            Assert.Equal(1200m, direkt - jaehrlich);
        }
    }

    public class ProjektdateiTests
    {
        /// <summary>
        /// Writes a root element through the callback into a string and returns a reader on that
        /// root, with whitespace skipped; callers pass it to ReadXml or call ReadStartElement
        /// themselves before Read.
        /// </summary>
        private static XmlTextReader Geschrieben(string wurzel, Action<XmlWriter> schreiben)
        {
            var text = new StringWriter();
            var writer = new XmlTextWriter(text);
            writer.WriteStartElement(wurzel);
            schreiben(writer);
            writer.WriteEndElement();
            // Flushed first, otherwise buffered output would be missing from the string read back.
            writer.Flush();
            var reader = new XmlTextReader(new StringReader(text.ToString()));
            reader.WhitespaceHandling = WhitespaceHandling.None;
            reader.MoveToContent();
            return reader;
        }

        [Fact]
        public void TheProgramsProjectXmlRoundTripsIntoTheSameEngineProject()
        {
            var projekt = TestInit.Projekt(4, 5000m);
            var gelesen = new K.Projekt();
            // Writes the program's project as XML and reads it into a new one.
            gelesen.ReadXml(Geschrieben("Wirtschaftlichkeit", projekt.WriteXml));

            var a = projekt.GetDataProject(false);
            var b = gelesen.GetDataProject(false);
            Assert.Equal(a.Installation.Size, b.Installation.Size);
            Assert.Equal(a.Tax.VAT, b.Tax.VAT);
            Assert.Equal(a.Tax.IncomeTax, b.Tax.IncomeTax);
            Assert.Equal(1, b.Financing.CreditCount);
            // Equal liquidity in year 3 shows that the plant, the tariff and the loan came back
            // together.
            Assert.Equal(a.Liquidity(3), b.Liquidity(3));
        }

        [Fact]
        public void ATariffTableThatDoesNotStartAtYearZeroIsSavedAndReadBack()
        {
            // A file in the older layout gives a single tariff under key 1.
            var projekt = TestInit.Projekt(4, 0);
            // The table starts at key 1 instead of key 0.
            projekt.WirtProjektdaten.Verguetungsdetail = new System.Collections.Hashtable { { 1, 0.2874m } };
            var gelesen = new K.Projekt();
            gelesen.ReadXml(Geschrieben("Wirtschaftlichkeit", projekt.WriteXml));
            Assert.Equal(0.2874m, gelesen.WirtProjektdaten.Verguetungsdetail[1]);
        }

        [Fact]
        public void AnEngineProjectFileIsReadBackAsWritten()
        {
            var p = TestInit.Projekt(4, 5000m).GetDataProject(false);
            // A unique name in the temp folder, removed again in the finally block.
            string datei = Path.Combine(Path.GetTempPath(), "p009-" + Guid.NewGuid() + ".xml");
            try
            {
                p.FileName = datei;
                p.WriteToFile();
                var q = new Project(false, string.Empty, new AppSettings(false));
                q.ReadFromFile(datei);
                Assert.Equal(p.Installation.Size, q.Installation.Size);
                Assert.Equal(p.Installation.Month, q.Installation.Month);
                Assert.Equal(p.Tax.IncomeTax, q.Tax.IncomeTax);
                Assert.Equal(p.Financing.CreditCount, q.Financing.CreditCount);
                Assert.Equal(p.Liquidity(5), q.Liquidity(5));
                // The internal rate shows the whole calculation came back the same.
                Assert.Equal(p.GetInternerZinsfuss(), q.GetInternerZinsfuss());
            }
            finally
            {
                File.Delete(datei);
            }
        }

        [Fact]
        public void AProjectWritesAndReadsItselfAsOneElement()
        {
            var p = TestInit.Projekt(4, 5000m).GetDataProject(false);
            var q = new Project(false, string.Empty, new AppSettings(false));
            var reader = Geschrieben("Project", p.Write);
            // Read expects the reader past the start tag of the element.
            reader.ReadStartElement("Project");
            q.Read(reader);
            Assert.Equal(p.Installation.Size, q.Installation.Size);
            Assert.Equal(p.Liquidity(5), q.Liquidity(5));
        }

        [Fact]
        public void AFreshTaxBlockAndPlantAreSavedAndReadIntoAProject()
        {
            var p = TestInit.Projekt(1, 0).GetDataProject(false);
            // A fresh Tax block is written and read over the project's tax settings, replacing its
            // 19 % VAT with the fresh block's 0 and giving 5 divisions.
            var reader = Geschrieben("Tax", new Tax().Write);
            reader.ReadStartElement("Tax");
            p.Tax.Read(reader);
            Assert.Equal(0m, p.Tax.VAT);
            Assert.Equal(5, p.Tax.SpecDeprDivisionCount);
            // A fresh clearance-surface plant replaces the 10 kWp roof plant, type and size
            // included.
            reader = Geschrieben("Installation", new Installation(InstallationType.ClearanceSurface).Write);
            reader.ReadStartElement("Installation");
            p.Installation.Read(reader);
            Assert.Equal(InstallationType.ClearanceSurface, p.Installation.Type);
            Assert.Equal(0m, p.Installation.Size);
        }
    }

    public class EinstellungenTests
    {
        [Fact]
        public void TheCreditCatalogueKeepsTheProgramsConditionsInItsFile()
        {
            // The catalogue is the user's own file; the Guid in the name keeps the test's
            // condition apart from any existing one.
            var einstellungen = new AppSettings(false);
            var katalog = einstellungen.CredConManager;
            var kondition = katalog.NewCondition();
            kondition.Name = "Testbank " + Guid.NewGuid();
            kondition.ProgramCredit = true;
            kondition.ConditionTyp = CreditConditionTyp.Kredit;
            kondition.Payout = 98m;
            kondition.NewVariant();
            kondition.GetVariant(0).Period = 15;
            // Written to the file and read back through a second, separate settings object.
            katalog.WriteToFile();

            var gelesen = new AppSettings(false).CredConManager;
            gelesen.ReadFromFile();
            CreditCondition gefunden = null;
            // Keeps the last condition of that name in the catalogue.
            for (int i = 0; i < gelesen.ConditionCount; i++)
                if (gelesen.GetCondition(i).Name == kondition.Name)
                    gefunden = gelesen.GetCondition(i);
            Assert.NotNull(gefunden);
            Assert.Equal(98m, gefunden.Payout);
            Assert.Equal(15, gefunden.GetVariant(0).Period);

            // The catalogue is the user's own file: the test's condition goes again.
            gelesen.DeleteCondition(gefunden);
            // The test's condition is removed and the catalogue written again.
            gelesen.WriteToFile();
        }
    }

    public class AppSettingsTests
    {
        [Fact]
        public void TheSettingsAreReadBackFromTheUsersFile()
        {
            var einstellungen = new AppSettings(false);
            einstellungen.VAT = 16m;
            einstellungen.MinDeprDuration = 18;
            einstellungen.WriteToFile();
            try
            {
                var gelesen = new AppSettings(false);
                gelesen.ReadFromFile();
                Assert.Equal(16m, gelesen.VAT);
                Assert.Equal(18, gelesen.MinDeprDuration);
            }
            finally
            {
                // Writes a fresh settings object over the file so the test's VAT and depreciation
                // values do not stay.
                new AppSettings(false).WriteToFile();
            }
        }
    }

    public class DarstellungTests
    {
        /// <summary>
        /// Counts non-white pixels on a grid of every third pixel: a 900 x 700 image gives 300 *
        /// 234 = 70,200 samples.
        /// </summary>
        private static int Gezeichnet(Bitmap bild)
        {
            int punkte = 0;
            for (int x = 0; x < bild.Width; x += 3)
                for (int y = 0; y < bild.Height; y += 3)
                    if (bild.GetPixel(x, y).ToArgb() != Color.White.ToArgb())
                        punkte++;
            return punkte;
        }

        private static Bitmap Leer()
        {
            // Cleared to white so only what is drawn counts.
            var bild = new Bitmap(900, 700);
            using (var g = Graphics.FromImage(bild))
                g.Clear(Color.White);
            return bild;
        }

        [Fact]
        public void ALiquidityPlanIsDrawnFromTheProject()
        {
            var p = TestInit.Projekt(4, 5000m).GetDataProject(false);
            var plan = Galnelio.Wirtschaftlichkeit.Table.LiquidityPlanFactory.CreateLiquidityPlan(Galnelio.Wirtschaftlichkeit.Table.TableColor.Purple);
            plan.Project = p;
            plan.YearEnd = p.LastYear;
            // The last row is the account balance, the second column year 1.
            Assert.Equal(Math.Round(p.AccountBalance(1), 2), Math.Round(plan.GetCellData(plan.Rows - 1, 2).val, 2));
            var bild = Leer();
            using (var g = Graphics.FromImage(bild))
                Galnelio.Wirtschaftlichkeit.Table.TableFactory.CreateStandardTable(Galnelio.Wirtschaftlichkeit.Table.TableColor.Purple).PaintTable(g, new Point(0, 0), plan);
            // More than 1,000 sampled pixels means the table was painted.
            Assert.True(Gezeichnet(bild) > 1000);
        }

        [Fact]
        public void ALiquidityDiagramIsDrawnFromTheProject()
        {
            var daten = new Galnelio.Wirtschaftlichkeit.Diagram.LiquidityDiagram();
            daten.Project = TestInit.Projekt(4, 5000m).GetDataProject(false);
            var bild = Leer();
            using (var g = Graphics.FromImage(bild))
                Galnelio.Wirtschaftlichkeit.Diagram.DiagramFactory.CreateStdDiagram().PaintDiagram(g, new Point(0, 0), daten);
            Assert.True(Gezeichnet(bild) > 1000);
        }

        [Fact]
        public void ADiagramInStepsOfFiveYearsEndsWithTheLastYear()
        {
            var daten = new Galnelio.Wirtschaftlichkeit.Diagram.LiquidityDiagram();
            daten.Project = TestInit.Projekt(1, 0).GetDataProject(false);
            daten.YearEnd = 20;
            daten.YearStep = 5;
            // Years 0, 5, 10, 15 and 20; year 20 of a plant from 2013 is 2032.
            Assert.Equal(5, daten.XCount);
            Assert.Equal("2032", daten.GetXTitle(4));
        }

        [Fact]
        public void HoveringPastTheLastYearOfADiagramReadsTheLastYear()
        {
            var daten = new Galnelio.Wirtschaftlichkeit.Diagram.LiquidityDiagram();
            daten.Project = TestInit.Projekt(4, 5000m).GetDataProject(false);
            daten.YearEnd = daten.Project.LastYear;
            daten.YearStep = 1;
            var diagramm = Galnelio.Wirtschaftlichkeit.Diagram.DiagramFactory.CreateStdDiagram();
            var bild = Leer();
            using (var g = Graphics.FromImage(bild))
                diagramm.PaintDiagram(g, new Point(0, 0), daten);
            // The plot of the screen diagram spans x 70 to 530, y 60 to 390.
            for (int y = 61; y < 390; y += 2)
            {
                // x 528 lies just inside the right edge of the plot, past the last year's point.
                var wert = diagramm.GetValueAtPos(new Point(528, y));
                // Heights with no value there return null and are skipped.
                if (wert != null)
                    Assert.Equal(daten.XCount - 1, wert.XValue);
            }
        }

        [Fact]
        public void TheFacadeShowsTheProgramsProjectInTheTableAndDiagramControls()
        {
            var projekt = TestInit.Projekt(4, 5000m);
            // Fills the facade's table and diagram controls from the program's project.
            Galnelio.Wirtschaftlichkeit.Konverter.ModWirtschaftlichkeit.PanelTabelleFuellen(projekt, false);
            Galnelio.Wirtschaftlichkeit.Konverter.ModWirtschaftlichkeit.PanelDiagrammFuellen(projekt, false);
            var tabelle = Galnelio.Wirtschaftlichkeit.Konverter.ModWirtschaftlichkeit.Tabelle;
            // The table control holds a project with the same liquidity as a fresh conversion.
            Assert.Equal(projekt.GetDataProject(false).Liquidity(2), tabelle.Project.Liquidity(2));
            // Sized before drawing so the control renders onto the full 800 x 600 area.
            tabelle.Size = new Size(800, 600);
            var bild = Leer();
            tabelle.DrawToBitmap(bild, new Rectangle(0, 0, 800, 600));
            Assert.True(Gezeichnet(bild) > 1000);
        }

        [Fact]
        public void TheOverviewListsTheTariffAfterItsLastChange()
        {
            // The manual tariff runs 20 years, the tariff after the EEG period covers year 21.
            var projekt = TestInit.Projekt(4, 0);
            projekt.WirtProjektdaten.EinspeiseverguetungManuellCombo = 20;
            projekt.WirtProjektdaten.EinspeiseverguetungNachEEGZeitraum = 0.05m;
            projekt.WirtProjektdaten.EinspeiseverguetungNachEEGZeitraumCombo = 21;
            var daten = new Galnelio.Wirtschaftlichkeit.Overview.OverviewShort();
            daten.Project = projekt.GetDataProject(false);
            // Only the technical data block is built here, not the whole overview.
            var block = daten.CreateTechDataBlock();
            var werte = new List<string>();
            for (int i = 0; i < block.ItemCount; i++)
            {
                var wert = block.GetItem(i) as Galnelio.Wirtschaftlichkeit.Overview.OverviewValue;
                if (wert != null)
                    werte.Add(wert.Val);
            }
            // Formatted with four decimals, as the overview shows tariffs.
            Assert.Contains(Galnelio.Wirtschaftlichkeit.Controls.DocDataControl.Decimal2String(0.10m, 4), werte);
            Assert.Contains(Galnelio.Wirtschaftlichkeit.Controls.DocDataControl.Decimal2String(0.05m, 4), werte);
        }

        [Fact]
        public void AnOverviewListsTheProjectsKeyFigures()
        {
            var daten = new Galnelio.Wirtschaftlichkeit.Overview.OverviewShort();
            daten.Project = TestInit.Projekt(4, 5000m).GetDataProject(false);
            // Builds every block before the main section is searched.
            daten.GenerateOverview();
            // The main section lists the own capital and the net present value among its values.
            var werte = new List<string>();
            var main = Galnelio.Wirtschaftlichkeit.Overview.OverviewSection.Main;
            // Collects the text of each value item in every block of the main section.
            for (int b = 0; b < daten.BlockCount(main); b++)
                for (int i = 0; i < daten.GetBlock(main, b).ItemCount; i++)
                {
                    var wert = daten.GetBlock(main, b).GetItem(i) as Galnelio.Wirtschaftlichkeit.Overview.OverviewValue;
                    if (wert != null)
                        werte.Add(wert.Val);
                }
            Assert.Contains(Galnelio.Wirtschaftlichkeit.Controls.DocDataControl.Decimal2String(5000m, 2), werte);
            Assert.Contains(Galnelio.Wirtschaftlichkeit.Controls.DocDataControl.Decimal2String(daten.Project.CapitalValue(), 2), werte);
        }
    }
}
