/*
 * Provides static helpers that take values typed only as object, cast them to their concrete
 * types, and return one property, one method result or one shared instance. Most helpers read from
 * an Eigenstromnutzung; others read from an Installation, a Credit, an energy-split result or
 * InitKlasse. Some helpers are meant to be chained. The Marktintegrationsmodel service instance
 * feeds CalcProzentualeVerteilung, and its result feeds the three percentage readers. The
 * InitKlasse instance feeds the path getter, and its string feeds the quota lookup. Every method
 * is marked NoInlining, so the JIT keeps each one as a separate call.
 */
#region

using System;
using System.Runtime.CompilerServices;
using Galnelio.Contracts;
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.Mod;
using Galnelio.Wirtschaftlichkeit.services;

#endregion

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    ///     Abzubildendes Projekt als Wirtschaftlichkeitsberechnung
    /// </summary>
    public partial class Project : Document
    {
        /// <summary>
        /// Like every Eigenstromnutzung getter here, this casts e directly. An argument of another
        /// type throws InvalidCastException, and null ends in an exception at the cast or at the
        /// property read.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetDirektverbrauchsQuote(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktverbrauchsQuote = eigenstromnutzung.DirektverbrauchsQuote;
            return direktverbrauchsQuote;
        }
        /// <summary>
        /// Casts e to Installation rather than Eigenstromnutzung, so it must be given the
        /// installation object, not the self-consumption data.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static InstallationType GetInstallationType(object e)
        {
            var anlage = (Installation)e;
            var type = anlage.Type;
            return type;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static int GetDirektverbrauchJahr(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktverbrauchJahr = eigenstromnutzung.DirektverbrauchJahr;
            return direktverbrauchJahr;
        }
        /// <summary>
        /// The detail value comes back typed as object, so the caller has to cast it to its real
        /// type before using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetDirektverbrauchDetail(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktverbrauchDetailInformation = eigenstromnutzung.DirektverbrauchDetail;
            return direktverbrauchDetailInformation;
        }
        /// <summary>
        /// Returns the shared MarktintegrationsmodelService.Instance as object. Pass it as e to
        /// CalcProzentualeVerteilung, which casts it back.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetMarktintegrationsmodelService()
        {
            var instance = MarktintegrationsmodelService.Instance;
            return instance;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetDirektvermarktungsQuote(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktvermarktungsQuote = eigenstromnutzung.DirektvermarktungsQuote;
            return direktvermarktungsQuote;
        }
        /// <summary>
        /// Forwards the three percentages unchanged and in the same order to
        /// CalcProzentualeVerteilungDerProduziertenEnergie. The result is returned as object and is
        /// read through GetEigenverbrauchInProzent, GetDirektvermarktungInProzent and
        /// GetNetzeinspeisungInProzent, which cast it to
        /// IProzentualeVerteilungDerProduziertenEnergie.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object CalcProzentualeVerteilung(object e, double p_MaximalquoteFuerNetzeinspeisungInProzent, double p_EigenverbrauchsAnteilInProzent, double p_DirektvermarktungsAnteilInProzent)
        {
            var marktintegrationsmodelService = (MarktintegrationsmodelService)e;
            var verteilung = marktintegrationsmodelService.CalcProzentualeVerteilungDerProduziertenEnergie(p_MaximalquoteFuerNetzeinspeisungInProzent, p_EigenverbrauchsAnteilInProzent, p_DirektvermarktungsAnteilInProzent);
            return verteilung;
        }
        /// <summary>
        /// e must implement IProzentualeVerteilungDerProduziertenEnergie, normally the object
        /// returned by CalcProzentualeVerteilung.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetEigenverbrauchInProzent(object e)
        {
            var prozentualeVerteilungDerProduziertenEnergie = (IProzentualeVerteilungDerProduziertenEnergie)e;
            var eigenverbrauchInProzent = prozentualeVerteilungDerProduziertenEnergie.EigenverbrauchInProzent;
            return eigenverbrauchInProzent;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static EnumJaNein GetPersonenIdentitaet(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var personenIdentitaet = eigenstromnutzung.PersonenIdentitaet;
            return personenIdentitaet;
        }
        /// <summary>
        /// Passes all seven arguments to EEG_Umlage in the same order without any cast, so callers
        /// must supply them positionally as the static method expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetEegUmlageZuschlagAufVerguertung(double p_Size_kWp, int p_indebetriebname_Jahr, int p_inbetriebname_Monat, int p_aktuelles_Jahr, bool p_bestehtPersonenidentitaet, double p_SpezifischerErtag_kWhProkWp, double p_EigenstromNutzungs_Faktor)
        {
            var eegUmlageZuschlagAufVerguertung = EEG_Umlage.get_EEG_Umlage_ZuschlagAufVerguertung_EuroProkWh(p_Size_kWp, p_indebetriebname_Jahr, p_inbetriebname_Monat, p_aktuelles_Jahr, p_bestehtPersonenidentitaet, p_SpezifischerErtag_kWhProkWp, p_EigenstromNutzungs_Faktor);
            return eegUmlageZuschlagAufVerguertung;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetKostenNetzbezugsstromNetto(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var kostenNetzbezugsstromNetto = eigenstromnutzung.KostenNetzbezugsstromNetto;
            return kostenNetzbezugsstromNetto;
        }
        /// <summary>
        /// The only helper in this file that writes instead of reads. It assigns
        /// DirektverbrauchJahr on the Eigenstromnutzung passed as e.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static void SetDirektverbrauchJahr(object e, int value)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            eigenstromnutzung.DirektverbrauchJahr = value;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetPreissteigerungDetail(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var preissteigerungDetail = eigenstromnutzung.PreissteigerungDetail;
            return preissteigerungDetail;
        }
        /// <summary>
        /// Returns the decimal property as stored; no rate conversion or rounding happens here.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetPreissteigerungNetzbezugsstrom(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var preissteigerungNetzbezugsstrom = eigenstromnutzung.PreissteigerungNetzbezugsstrom;
            return preissteigerungNetzbezugsstrom;
        }
        /// <summary>
        /// The (string) cast accepts null, and Console.WriteLine with a null string writes an empty
        /// line. Any non-string argument throws InvalidCastException.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static void WriteConsoleLine(object e)
        {
            var message = (string)e;
            System.Console.WriteLine(message);
        }
        /// <summary>
        /// Reads the stored EEGUmlage_CtProkWh value. GetEegUmlageCtProkWhDetail returns the
        /// matching detail object separately.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetEegUmlageCtProkWh(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var eEGUmlage_CtProkWh = eigenstromnutzung.EEGUmlage_CtProkWh;
            return eEGUmlage_CtProkWh;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetEegUmlageCtProkWhDetail(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var eegUmlageDetailInformation = eigenstromnutzung.EEGUmlage_CtProkWhDetail;
            return eegUmlageDetailInformation;
        }
        /// <summary>
        /// Takes the same seven arguments as GetEegUmlageZuschlagAufVerguertung but calls
        /// get_EEG_Umlage_Faktor, so both can be fed from one set of values.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetEegUmlageFaktor(double p_Size_kWp, int p_indebetriebname_Jahr, int p_inbetriebname_Monat, int p_aktuelles_Jahr, bool p_bestehtPersonenidentitaet, double p_SpezifischerErtag_kWhProkWp, double p_EigenstromNutzung_Faktor)
        {
            var eegUmlageFaktor = EEG_Umlage.get_EEG_Umlage_Faktor(p_Size_kWp, p_indebetriebname_Jahr, p_inbetriebname_Monat, p_aktuelles_Jahr, p_bestehtPersonenidentitaet, p_SpezifischerErtag_kWhProkWp, p_EigenstromNutzung_Faktor);
            return eegUmlageFaktor;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetRegelmaessigeKostenDetail(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var regelmaessigeKostenDetailInformation = eigenstromnutzung.RegelmaessigeKostenDetail;
            return regelmaessigeKostenDetailInformation;
        }
        /// <summary>
        /// Returns RegelmaessigeKosten as a decimal, while GetRegelmaessigeKostenDetail returns the
        /// associated detail object.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetRegelmaessigeKosten(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var regelmaessigeKosten = eigenstromnutzung.RegelmaessigeKosten;
            return regelmaessigeKosten;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetEinmaligeKosten(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var einmaligeKosten = eigenstromnutzung.EinmaligeKosten;
            return einmaligeKosten;
        }
        /// <summary>
        /// Casts e to Credit, not Eigenstromnutzung. The year and MonthBegin values are passed
        /// straight to Credit.GetAnsparung, and its result is returned unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetAnsparung(object e, int year, int MonthBegin)
        {
            var credit = (Credit)e;
            var ansparung = credit.GetAnsparung(year, MonthBegin);
            return ansparung;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetEinmaligeKostenDetail(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var einmaligeKostenDetailInformation = eigenstromnutzung.EinmaligeKostenDetail;
            return einmaligeKostenDetailInformation;
        }
        /// <summary>
        /// Same contract as GetEigenverbrauchInProzent: e must be the energy-split object, not an
        /// Eigenstromnutzung.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetDirektvermarktungInProzent(object e)
        {
            var prozentualeVerteilungDerProduziertenEnergie = (IProzentualeVerteilungDerProduziertenEnergie)e;
            var direktvermarktungInProzent = prozentualeVerteilungDerProduziertenEnergie.DirektvermarktungInProzent;
            return direktvermarktungInProzent;
        }
        /// <summary>
        /// Reads AutoPayment from an Installation, the same type GetInstallationType expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static bool GetAutoPayment(object e)
        {
            var anlage = (Installation)e;
            var autoPayment = anlage.AutoPayment;
            return autoPayment;
        }
        /// <summary>
        /// Returns InitKlasse.Init as object; hand it to GetPfadEinspeiseverguetungsdatei as e.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetInitKlasse()
        {
            var initKlasse = InitKlasse.Init;
            return initKlasse;
        }
        /// <summary>
        /// The path string comes back typed as object and is meant to be passed as the last
        /// argument of GetQuoteDerMaximalGesetzlichGefoerdertenEnergie.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static object GetPfadEinspeiseverguetungsdatei(object e)
        {
            var initKlasse = (InitKlasse)e;
            var pfad = initKlasse.GetPfadEinspeiseverguetungsdatei();
            return pfad;
        }
        /// <summary>
        /// Here e comes last and is cast to string, so a null path passes the cast and is handed to
        /// PaymentEeg unchanged. The size, commissioning year, month and year index are forwarded
        /// as given.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetQuoteDerMaximalGesetzlichGefoerdertenEnergie(double p_Anlagengroesse, int p_InbetriebnahmeJahr, int p_InbetriebnahmeMonat, int p_JahresIndex, object e)
        {
            var pfadEinspeiseverguetungsdatei = (string)e;
            var quoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent = PaymentEeg.GetQuoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent(p_Anlagengroesse, p_InbetriebnahmeJahr, p_InbetriebnahmeMonat, p_JahresIndex, pfadEinspeiseverguetungsdatei);
            return quoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent;
        }
        /// <summary>
        /// Third reader of the energy-split object; together with the other two it yields the
        /// self-consumption, direct-marketing and grid-feed shares.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static double GetNetzeinspeisungInProzent(object e)
        {
            var prozentualeVerteilungDerProduziertenEnergie = (IProzentualeVerteilungDerProduziertenEnergie)e;
            var netzeinspeisungInProzent = prozentualeVerteilungDerProduziertenEnergie.NetzeinspeisungInProzent;
            return netzeinspeisungInProzent;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetDirektvermarktungsPreis(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktvermarktungsPreis = eigenstromnutzung.DirektvermarktungsPreis;
            return direktvermarktungsPreis;
        }
        /// <summary>
        /// Unlike the other Direktvermarktung getters, this calls getDirektvermarktungsMarktPraemie
        /// with the commissioning year and month instead of reading a stored property.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetDirektvermarktungsMarktPraemie(object e, int p_inbetriebnahmeJahr, int p_inbetriebnahmeMonat)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var marktPraemie = eigenstromnutzung.getDirektvermarktungsMarktPraemie(p_inbetriebnahmeJahr, p_inbetriebnahmeMonat);
            return marktPraemie;
        }
        /// <summary>
        /// Returns the stored DirektvermarktungsPreisSteigerung. Applying it to
        /// DirektvermarktungsPreis over the years is left to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]internal static decimal GetDirektvermarktungsPreisSteigerung(object e)
        {
            var eigenstromnutzung = (Eigenstromnutzung)e;
            var direktvermarktungsPreisSteigerung = eigenstromnutzung.DirektvermarktungsPreisSteigerung;
            return direktvermarktungsPreisSteigerung;
        }
    }
}
