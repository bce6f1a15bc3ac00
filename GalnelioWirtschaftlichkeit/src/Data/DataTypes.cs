/*
 * Declares the shared option enums, a per-year savings-contract record and two callback interfaces
 * for the data layer. None of the enums sets explicit values, so each member's int is its position
 * in the list; inserting or reordering members changes what any stored or compared number means.
 * The two interfaces let a view receive check results and let a listener react when a document's
 * data changes.
 */
namespace Galnelio.Wirtschaftlichkeit.Data {
    public enum AddressType {
        Person,
        Company
    }

    public enum AmortisationMethod {
        Annuity,
        Retainage
    }

    /// <summary>
    /// Because the April2012 members come after Sonstiges, the first nine members keep the ints 0
    /// to 8, and bis40kWp_April2012 ends up as 13, after Groesser10000kWp_April2012 at 12.
    /// </summary>
    public enum AnlagenTyp {
        bis30kWp,
        bis100kWp,
        bis1000kWp,
        Groesser1000kWp,
        Mindesverguetung,
        Fasade,
        Ackerflaeche,
        Konversionsflaeche,
        Sonstiges,
        bis10kWp_April2012,
        bis1000kWp_April2012,
        bis10000kWp_April2012,
        Groesser10000kWp_April2012,
        bis40kWp_April2012
    }

    public enum AnlagenZubau {
        keinZubau,
        bis1500MW,
        bis2000MW,
        bis2500MW,
        bis3500MW,
        bis4500MW,
        bis5500MW,
        bis6500MW
    }

    public enum ArtLeistungsminderungTyp {
        gesamt,
        perAnno,
        keine
    }

    /// <summary>
    /// A value type, so changing a field on an element read from a List&lt;Bausparer&gt; changes
    /// only the copy, not the entry stored in the list.
    /// </summary>
    public struct Bausparer {
        public int Jahr;
        public decimal Ansparrate;
        public decimal Ansparsumme;
        public decimal ZinsGuthaben;
        public decimal ZinsZwFinanz;
        public decimal Kreditsumme;
        public decimal Zins;
        public decimal Tilgung;
    }

    public enum CheckFaultType {
        Error,
        Warning,
        Hint
    }

    public enum CreditConditionTyp {
        Kredit,
        Bausparer,
        Leasing
    }

    public enum CustomerType {
        Person,
        Company
    }

    public enum DepreciationType {
        Linear,
        Declining
    }

    public enum DurationType {
        Years,
        EegDuration
    }

    public enum EnumKosten {
        netto,
        brutto
    }

    public interface ICheckResultView {
        CheckResult CheckResult { get; set; }
        void CheckResultChanged(CheckResult result);
    }

    public interface IDocDataChange {
        bool DocDataChanged(Document doc, DocData data);
    }

    /// <summary>
    /// Seventeen members, numbered 0 for RoofInstallation through 16 for
    /// Inselanlagen_September2014; the members with a date suffix sit after the first seven, which
    /// hold 0 to 6.
    /// </summary>
    public enum InstallationType {
        RoofInstallation,
        ClearanceSurface,
        Facade,
        Soundproofing,
        FreiflaecheAckerflaeche,
        FreiflaecheKonversionsflaeche,
        FreiflaecheSonstige,
        Aufdach_April2012,
        Dachintegriert_April2012,
        Fassade_April2012,
        FreiflaecheFreiflaeche_April2012,
        FreiflaecheAckerflaeche_April2012,
        FreiflaecheKonversionsflaeche_April2012,
        FreiflaecheSonstige_April2012,
        NichtBewohntenFlaechen_September2014,
        RoofInstallation_September2014,
        Inselanlagen_September2014
    }

    public enum InterestType {
        Debit,
        Credit
    }

    public enum InvestmentCostType {
        Detailed,
        Total
    }

    public enum RunningCostsType {
        Detailed,
        Percentage
    }
}
