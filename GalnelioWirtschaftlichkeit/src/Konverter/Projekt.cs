/*
 * Converts an economic-viability project between XML and the calculation engine's data model, and
 * computes the project's headline money figures. ReadXMLSelect is called once per element and
 * fills up to four component sections (operating costs, financing, project data, own-power use).
 * WriteXml writes the sections back under the same element names. The Get… methods derive
 * investment total, subsidies, VAT, financing need and equity from the financing and project data
 * sections. GetDataProject copies every section that is present into a new Data.Project for the
 * engine.
 */
#region Using
using System;
using System.Collections;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using Galnelio.Wirtschaftlichkeit.Data;

#endregion
 
namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    /// <summary>
    /// Summary description for Projekt.
    /// </summary>
    public partial class Projekt:BasisKlasse
	{
		//Private Eigenschaften
		private bool m_MarktintegrationsmodelBeruecksichtigen = false;
		
            /// <summary>
            /// Each section stays null until an XML element or a setter supplies it. WriteXml and
            /// GetDataProject skip null sections, but the Get… cost methods read m_WirtFinanzierung
            /// (and m_WirtProjektdaten for specific pricing) without a null check, so those
            /// sections must be loaded first.
            /// </summary>
            private Betriebskosten m_WirtBetriebskosten = null;
            private Finanzierung m_WirtFinanzierung = null;
            private Projektdaten m_WirtProjektdaten = null;
            private Eigenstromnutzung m_WirtEigenstromnutzung = null;
		
            #region Lesen XML
            /// <summary>
            /// Liest die Informationen zu einem Projekt aus eine XML-Datei
            /// </summary>
            /// <returns>Erfolgreich/Nicht erfolgreich</returns>
            public override bool ReadXMLSelect(XmlReader p_reader)
            {
                // The element name picks the branch. Each matched branch consumes its whole
                // element and returns true; anything unmatched falls through to the base class.
                string elementName = p_reader.LocalName;

                // This element holds several kinds of sections at once. Financing, operating costs
                // and project data are replaced with fresh objects before its children are read,
                // so values from earlier elements are discarded. Own-power use is left as it was.
                if (elementName == Strings.Einspeisevergütung)
                {
                    WirtFinanzierung = new Finanzierung();
                    WirtBetriebskosten = new Betriebskosten();
                    WirtProjektdaten = new Projektdaten();

                    // An empty element has no end tag, so it is consumed in one call. The method
                    // returns true with the three fresh default sections.
                    if (p_reader.IsEmptyElement)
                    {
                        p_reader.ReadElementString();
                        return true;
                    }

                    // The start tag's name is kept so the loop can recognise the matching end tag.
                    string typeOfName = p_reader.LocalName;
                    p_reader.ReadStartElement(typeOfName);

                    // The loop ends only at the matching end element (true) or at the end of the
                    // stream (false). Every pass either hands a child element to a section reader
                    // or advances the reader, so it cannot stall on one node.
                    while (true)
                    {
                        // This end tag closes the element, so it is consumed and reading stops
                        // successfully.
                        if (p_reader.LocalName == typeOfName && p_reader.NodeType == XmlNodeType.EndElement)
                        {
                            p_reader.ReadEndElement();
                            return true;
                        }
                        // Text, whitespace and other non-element nodes are stepped over one at a
                        // time. If Read reports no more nodes, the document ended before the
                        // closing tag and the method returns false.
                        if (p_reader.NodeType != XmlNodeType.Element)
                        {
                            if (!p_reader.Read())
                            {
                                return false;
                            }
                            continue;
                        }

                        string childName = p_reader.LocalName;

                        // Children are routed by name: Autoabschreibung goes to the financing
                        // reader, Degressiv to the operating-cost reader. The four names below go
                        // to the project data's selective reader. Each reader is expected to
                        // consume its element.
                        if (childName == Strings.Autoabschreibung)
                        {
                            WirtFinanzierung.ReadXml(p_reader);
                        }
                        else if (childName == Strings.Degressiv)
                        {
                            WirtBetriebskosten.ReadXml(p_reader);
                        }
                        else if (childName == Strings.Keine ||
                                 childName == Strings.Linear ||
                                 childName == Strings.SofortigeAbschreibung ||
                                 childName == Strings.Sonderabschreibung)
                        {
                            // Unlike the other branches, this calls ReadXmlSelect rather than
                            // ReadXml, handing one child at a time to the project data's
                            // per-element dispatcher.
                            WirtProjektdaten.ReadXmlSelect(p_reader);
                        }
                        else
                        {
                            // Unrecognised children are consumed and ignored, so new child
                            // elements do not break reading.
                            p_reader.ReadElementString();
                        }
                    }
                }

                // This writes into the tax part of the existing financing section without creating
                // one. A financing section must therefore already have been read.
                if (elementName == Strings.KaufeigenstromCent)
                {
                    WirtFinanzierung.Steuer.ReadXml(p_reader);
                    return true;
                }

                // This also reads into the existing financing object rather than a new one, so
                // earlier financing values that this element does not contain are kept.
                if (elementName == Strings.KaufeigenstromEUR)
                {
                    WirtFinanzierung.ReadXml(p_reader);
                    return true;
                }

                // These four branches match the element names WriteXml emits. Each replaces its
                // section with a new object before reading, so reading a file twice does not mix
                // old and new values.
                if (elementName == Strings.Betriebskosten)
                {
                    WirtBetriebskosten = new Betriebskosten();
                    WirtBetriebskosten.ReadXml(p_reader);
                    return true;
                }

                if (elementName == Strings.Finanzierung)
                {
                    WirtFinanzierung = new Finanzierung();
                    WirtFinanzierung.ReadXml(p_reader);
                    return true;
                }

                if (elementName == Strings.Projektdaten)
                {
                    WirtProjektdaten = new Projektdaten();
                    WirtProjektdaten.ReadXml(p_reader);
                    return true;
                }

                if (elementName == Strings.Eigenstromnutzung)
                {
                    WirtEigenstromnutzung = new Eigenstromnutzung();
                    WirtEigenstromnutzung.ReadXml(p_reader);
                    return true;
                }

                // Elements not known here, such as common project fields, are left to the base
                // class, and its result is returned.
                return base.ReadXMLSelect(p_reader);
            }

            #endregion

        #region Schreiben in das XML-Format
        /// <summary>
        /// Schreibt die Informationen zu einem Projekt in das XML-Format
        /// </summary>
        /// <param name="writer"></param>
        public override void WriteXml(XmlWriter writer)
        {
            // The base fields are written first. The four sections follow in a fixed order, each
            // wrapped in its own element whose name ReadXMLSelect recognises.
            base.WriteXml(writer);

            // A missing section is left out entirely rather than written as an empty element.
            // Reading the file back therefore leaves that section null.
            if (WirtBetriebskosten != null)
            {
                writer.WriteStartElement(Strings.Betriebskosten);
                WirtBetriebskosten.WriteXml(writer);
                writer.WriteEndElement();
            }

            if (WirtFinanzierung != null)
            {
                writer.WriteStartElement(Strings.Finanzierung);
                WirtFinanzierung.WriteXml(writer);
                writer.WriteEndElement();
            }

            if (WirtProjektdaten != null)
            {
                writer.WriteStartElement(Strings.Projektdaten);
                WirtProjektdaten.WriteXml(writer);
                writer.WriteEndElement();
            }

            if (WirtEigenstromnutzung != null)
            {
                writer.WriteStartElement(Strings.Eigenstromnutzung);
                WirtEigenstromnutzung.WriteXml(writer);
                writer.WriteEndElement();
            }
        }

        #endregion

        #region Methoden der Klasse
        #region Gleichheit

        /// <summary>
        /// Gleiche ein Projekt mit einem anderen Projekt ab
        /// </summary>
        /// <param name="p_obj">Projekt, welches zum Vergleich dient</param>
        /// <returns>true=gleich ; false=ungleich</returns>
        public bool Equals(Projekt p_obj)
        {
            // Delegates to the static comparison, so a null argument yields false rather than an
            // exception.
            return Projekt.Equals(this, p_obj);
        }

        /// <summary>
        /// Gleiche zwei Projekte miteinander ab
        /// </summary>
        /// <param name="p_objA">Projekt 1</param>
        /// <param name="p_objB">Projekt 2, welches mit dem ersten Projekt verglichen wird</param>
        /// <returns>true=gleich ; false=ungleich</returns>
        public static bool Equals(Projekt p_objA, Projekt p_objB)
        {
            // Two nulls are equal, and exactly one null is unequal. Otherwise the base part and
            // all four sections must match, using the inequality operators of each type (reference
            // inequality where a type declares none). Any single difference makes the result
            // false.
            return (object)p_objA == null ? (object)p_objB == null :
                ((object)p_objB == null ? false :
                    !(((BasisKlasse)p_objA != (BasisKlasse)p_objB) ||
                    (p_objA.WirtBetriebskosten != p_objB.WirtBetriebskosten) ||
                    (p_objA.WirtFinanzierung != p_objB.WirtFinanzierung) ||
                    (p_objA.WirtProjektdaten != p_objB.WirtProjektdaten) ||
                    (p_objA.WirtEigenstromnutzung != p_objB.WirtEigenstromnutzung)));
        }

        #endregion
        #region Kopieren einer Instanz
        /// <summary>
        /// Kopiert eine Instanz vom Typ Project
        /// </summary>
        public object Copy()
        {
            // Builds the copy through the constructor that takes a Projekt. Clone returns this
            // same result.
            return new Projekt(this);
        }
        #endregion
        #endregion

        #region Operatoren
        #region Equal
        /// <summary>
        /// Gleiche zwei Projekte miteinander ab
        /// </summary>
        /// <param name="p_objA">Projekt 1</param>
        /// <param name="p_objB">Projekt 2, welches mit den ersten Projekt verglichen wird</param>
        /// <returns>true=gleich ; false=ungleich</returns>
        public static bool operator ==(Projekt p_objA, Projekt p_objB)
        {
            // Routing == through the static Equals keeps the null handling there. Comparing a
            // Projekt with null does not dereference it.
            return Projekt.Equals(p_objA, p_objB);
        }
        #endregion
        #region Not Equal
        /// <summary>
        /// Gleiche zwei Projekte miteinander ab
        /// </summary>
        /// <param name="p_objA">Projekt 1</param>
        /// <param name="p_objB">Projekt 2, welches mit den ersten Projekt verglichen wird</param>
        /// <returns>true=ungleich ; false=gleich</returns>
        public static bool operator !=(Projekt p_objA, Projekt p_objB)
        {
            return !Projekt.Equals(p_objA, p_objB);
        }
        #endregion
        #endregion

        #region Eigenschaften der Properties

        /// <summary>
        /// Verarbeitet die Eigenschaft MarktintegrationsmodelBeruecksichtigen
        /// </summary>
        public bool MarktintegrationsmodelBeruecksichtigen
        {
            // This flag is stored and exposed but not consulted here. GetDataProject takes its own
            // argument instead.
            get { return this.m_MarktintegrationsmodelBeruecksichtigen; }
            set { this.m_MarktintegrationsmodelBeruecksichtigen = value; }
        }

        /// <summary>
        /// Verarbeitet die Eigenschaft Betriebskosten
        /// </summary>
        public Betriebskosten WirtBetriebskosten
        {
            get { return this.m_WirtBetriebskosten; }
            set { this.m_WirtBetriebskosten = value; }
        }

        /// <summary>
        /// Verarbeitet die Eigenschaft Finanzierung
        /// </summary>
        public Finanzierung WirtFinanzierung
        {
            get { return this.m_WirtFinanzierung; }
            set { this.m_WirtFinanzierung = value; }
        }

        /// <summary>
        /// Verarbeitet die Eigenschaft Projektdaten
        /// </summary>
        public Projektdaten WirtProjektdaten
        {
            get { return this.m_WirtProjektdaten; }
            set { this.m_WirtProjektdaten = value; }
        }

        /// <summary>
        /// Verarbeitet die Eigenschaft Eigenstromnutzung
        /// </summary>
        public Eigenstromnutzung WirtEigenstromnutzung
        {
            get { return this.m_WirtEigenstromnutzung; }
            set { this.m_WirtEigenstromnutzung = value; }
        }
        #endregion

        #region Methoden des Projektes
        /// <summary>
        /// Liefert die gesamten Kosten
        /// </summary>
        /// <returns></returns>
        public decimal GetGesamtbetragOhneZuschuesse()
        {
            // Prüft ob der Generator spezifisch berechnet wird
            // oder... 
            decimal decGesamtpreis;
            // The investment total depends on how the costs were entered. The choice is read from
            // the financing section, which must not be null.
            switch (m_WirtFinanzierung.Investitionskosten.Berechnungsart)
            {
                // For example, a specific price of 1500 per size unit and a system size of 10 give
                // 15000.
                case BerechnungInvestitionskosten.Spezifisch:
                    //...spezifisch, dann werden die Kosten wie folgt berechnet...
                    decGesamtpreis = (this.m_WirtFinanzierung.Investitionskosten.GesamtsummeSpezifisch) * (m_WirtProjektdaten.Anlagengroesse);
                    break;
                case BerechnungInvestitionskosten.Pauschal:
                    //...pauschaler Betrag wie angegeben wird verwendet.
                    decGesamtpreis = this.m_WirtFinanzierung.Investitionskosten.GesamtsummePauschal;
                    break;
                case BerechnungInvestitionskosten.Detailliert:
                    //... oder es werden die detaillierten Angaben summiert.
                    decGesamtpreis =
                        this.m_WirtFinanzierung.Investitionskosten.Generator +
                        this.m_WirtFinanzierung.Investitionskosten.Wechselrichter +
                        this.m_WirtFinanzierung.Investitionskosten.InstallateurMaterial +
                        this.m_WirtFinanzierung.Investitionskosten.Netzanschluss +
                        this.m_WirtFinanzierung.Investitionskosten.Ueberwachungssysteme +
                        this.m_WirtFinanzierung.Investitionskosten.Sonstiges +
                        this.m_WirtFinanzierung.Investitionskosten.MaterialkostenElektro +
                        this.m_WirtFinanzierung.Investitionskosten.MaterialkostenGestell;
                    break;
                // An unrecognised calculation type yields 0 instead of throwing, and every figure
                // derived from this total becomes 0 too.
                default:
                    decGesamtpreis = new decimal(0);
                    break;
            }

            return decGesamtpreis;

        }

        /// <summary>
        /// Lifert die Gesamtkosten abzüglich der Zuschüsse
        /// </summary>
        /// <returns></returns>
        public decimal GetGesamtbetragMitZuschuessen()
        {
            decimal decGesamtpreis;
            // Subsidies are only subtracted for detailed costs. For specific and flat-rate entry
            // the result equals GetGesamtbetragOhneZuschuesse.
            switch (this.m_WirtFinanzierung.Investitionskosten.Berechnungsart)
            {
                case BerechnungInvestitionskosten.Spezifisch:
                    decGesamtpreis = GetGesamtbetragOhneZuschuesse();
                    break;
                case BerechnungInvestitionskosten.Pauschal:
                    decGesamtpreis = GetGesamtbetragOhneZuschuesse();
                    break;
                // For example, detailed items summing to 12000 with subsidies of 2000 give 10000.
                case BerechnungInvestitionskosten.Detailliert:
                    //...bei detaillierten Angaben werden die Zuschüsse abgezogen.
                    decGesamtpreis = GetGesamtbetragOhneZuschuesse() - WirtFinanzierung.Investitionskosten.Zuschuesse;
                    break;
                default:
                    decGesamtpreis = new decimal(0);
                    break;
            }

            return decGesamtpreis;

        }

        /// <summary>
        /// Liefert die Umsatzsteuer auf die Gesamtkosten einer PV-Anlage.
        /// </summary>
        /// <returns></returns>
        public decimal GetUmsatzsteuer()
        {
            // VAT is only charged when the deduction flag is set. Otherwise the tax share is 0.
            if ( WirtFinanzierung.Steuer.UmsatzsteuerAbzug == true )
            {
                // The rate is a percentage, so it is divided by 100. For example, 10000 net at a
                // rate of 19 gives 10000 / 100 × 19 = 1900.
                return ( GetGesamtbetragMitZuschuessen() / ( new decimal(100) ) ) * ( WirtFinanzierung.Steuer.Steuersatz );
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Ruft die Einspeisevergütung einer Aufdachanlage abhängig vom Inbetriebnahmejahr ab.
        /// </summary>
        public decimal GetEinspeiseverguetungAufdach_ct_pro_kWh()
        { // Calculate tarif depending on the building year
            // The payment stays 0 unless a lookup succeeds. No project data, or any exception in
            // the lookup, both yield 0.
            Galnelio.Wirtschaftlichkeit.Data.PaymentEeg paymentObj = null;
            decimal decPayment = 0;
        
            try 
        	{
                // Without project data there is no commissioning date or size to look up, so the
                // method returns 0.
                if ( WirtProjektdaten != null ) 
	            {
                    paymentObj = new Galnelio.Wirtschaftlichkeit.Data.PaymentEeg(
                            null);

            	    // The tariff is looked up for a roof installation by commissioning year, month
            	    // and system size, using the tariff file path from the init class. It is then
            	    // multiplied by 100, so a lookup result of 0.25 is returned as 25.
            	    decPayment = paymentObj.GetPayment(WirtProjektdaten.InbetriebnahmeJahr, WirtProjektdaten.InbetriebnahmeMonat, 
                            Galnelio.Wirtschaftlichkeit.Data.InstallationType.RoofInstallation,
                            WirtProjektdaten.Anlagengroesse,
                            InitKlasse.Init.GetPfadEinspeiseverguetungsdatei()
                            ) * new decimal(100);
                }
            }
        	catch (Exception exp) 
        	{
                // Exceptions are written to the console and not rethrown. Callers get 0 and cannot
                // tell a failed lookup from a zero tariff.
                Console.WriteLine( exp.Message + 
                        "\r" + "StackTrace : " +  exp.StackTrace);
        	}

            return decPayment;
        }

        /// <summary>
        /// Liefert den Finanzierungsbedarf
        /// </summary>
        /// <returns></returns>
        public decimal GetFinanzierungsbedarf()
        {
            // The financing need is the cost after subsidies plus VAT on that amount. For example,
            // 10000 + 1900 = 11900.
            return GetGesamtbetragMitZuschuessen() + GetUmsatzsteuer();
        }

        /// <summary>
        /// Liefert den benötigten Eigenkapitalbetrag in Euro            
        /// </summary>
        /// <returns></returns>
        public decimal GetBenoetigtesEigenkapitalInEuro()
        {
            decimal result;
            decimal amountofCredit=0;

            // Without a credit list no credit is counted, and the whole financing need has to be
            // met by equity.
            if (this.WirtFinanzierung.KreditListe != null)
            {
                for (int i = 0; i < this.WirtFinanzierung.KreditListe.Count; i++)
                {
                    amountofCredit += this.WirtFinanzierung.GetAuszahlungsbetragByIndex(i);
                }                
            }
            // For example, a financing need of 11900 and payouts of 8000 leave 3900 of equity.
            // Payouts larger than the need make the result negative.
            result = (GetGesamtbetragMitZuschuessen() + GetUmsatzsteuer()) - amountofCredit;
            return result ;
        }

        /// <summary>
        /// Liefert den benötigten Eigenkapitalbetrag in Prozent
        /// </summary>
        /// <returns></returns>
        public decimal GetBenoetigtesEigenkapitalInProzent()
        {
            decimal decResult = new decimal(0);
            // For example, 3900 × 100 / 11900 gives about 32.77. A financing need of 0 makes the
            // decimal division throw DivideByZeroException.
            decResult = (this.GetBenoetigtesEigenkapitalInEuro() * 100) / this.GetFinanzierungsbedarf();

            // The share is capped at 100, which applies when the equity exceeds the financing
            // need. A negative share is not raised to 0.
            return Math.Min(decResult, new decimal(100));
        }

        /// <summary>
        /// Gibt die projektabhängigen Daten
        /// </summary>
        /// <returns></returns>
        public Galnelio.Wirtschaftlichkeit.Data.Project GetDataProject()
        {
            // The parameterless overload always passes true, independent of the
            // MarktintegrationsmodelBeruecksichtigen property.
            return this.GetDataProject(true); 
        }
        
        /// <summary>
        /// Gibt die projektabhängigen Daten
        /// </summary>
        public Galnelio.Wirtschaftlichkeit.Data.Project GetDataProject(bool p_MarktintegrationsmodelBeruecksichtigen)
        {
            #region Lokale Variablen
            //Allgemeine Einstellungen
            Galnelio.Wirtschaftlichkeit.Data.AppSettings dataAppSettings;

            //Projekt
            Galnelio.Wirtschaftlichkeit.Data.Project dataProject;

            //Variablen für Kredite
            Galnelio.Wirtschaftlichkeit.Data.CreditVariant dataCredVar;
            Galnelio.Wirtschaftlichkeit.Data.CreditCondition CreditCond;
            Galnelio.Wirtschaftlichkeit.Data.Credit credit;

            Int32 iJahr = 0;
            #endregion
            #region Einstellungen

            // A new settings object and a new, empty Data.Project are created on each call. The
            // result shares no engine objects with earlier calls.
            dataAppSettings = new Galnelio.Wirtschaftlichkeit.Data.AppSettings(false);

            #endregion
            #region Projekt

            //Neues Projekt wird erstellt
            dataProject = new Galnelio.Wirtschaftlichkeit.Data.Project(false, string.Empty, dataAppSettings);

            
            #endregion
            #region Anlage
                if (WirtProjektdaten != null)
                {
                    // Size, commissioning date, yield and power loss are copied as they are. A
                    // missing installation type defaults to roof installation.
                    dataProject.Installation.Size = WirtProjektdaten.Anlagengroesse;
                    dataProject.Installation.Month = WirtProjektdaten.InbetriebnahmeMonat;
                    dataProject.Installation.Year = WirtProjektdaten.InbetriebnahmeJahr;
                    dataProject.Installation.ProfitDetail = new Hashtable(0);

                    if (WirtProjektdaten.Anlagentyp != null)
                    {
                        dataProject.Installation.Type = WirtProjektdaten.Anlagentyp.Typ;
                    }
                    else
                    {
                        dataProject.Installation.Type = Galnelio.Wirtschaftlichkeit.Data.InstallationType.RoofInstallation;
                    }

                    dataProject.Installation.Profit = WirtProjektdaten.SpezJahresertrag;
                    dataProject.Installation.ProfitDetail = new Hashtable(0);

                    dataProject.Installation.PowerLoss = WirtProjektdaten.LeistungsminderungGesamt;
                    dataProject.Installation.DurationType = Data.DurationType.EegDuration;
                    // A useful life of exactly 20 years keeps the EEG-based duration type and
                    // leaves Duration unset. Any other value switches to an explicit number of
                    // years, such as 25.
                    if (WirtProjektdaten.Nutzungsdauer != 20)
                    {
                        dataProject.Installation.DurationType = Data.DurationType.Years;
                        dataProject.Installation.Duration = WirtProjektdaten.Nutzungsdauer;
                    }

                    // This writes back into this object's project data, so calling GetDataProject
                    // changes VerguetungBerechnenAus. Because it is set just before, the following
                    // check always takes one of its two branches.
                    if (p_MarktintegrationsmodelBeruecksichtigen)
                    {
                        WirtProjektdaten.VerguetungBerechnenAus = EinspeiseverguetungBerechnenAus.Voreinstellungen;
                    }
                    else
                    {
                        WirtProjektdaten.VerguetungBerechnenAus = EinspeiseverguetungBerechnenAus.ManuelleEingabe;
                    }

                    //Prüfung, ob Einspeisevergütung manuell eingegeben oder durch Projektdaten ermitelt wird
                    if (WirtProjektdaten.VerguetungBerechnenAus == EinspeiseverguetungBerechnenAus.ManuelleEingabe)
                    {
                        // Manual entry and presets differ only in which stored tariff is used and
                        // in AutoPayment. UserPayment is false in both cases.
                        dataProject.Installation.Payment = WirtProjektdaten.EinspeiseverguetungManuell;
                        dataProject.Installation.AutoPayment = false;
                        dataProject.Installation.UserPayment = false;
                    }
                    else if (WirtProjektdaten.VerguetungBerechnenAus == EinspeiseverguetungBerechnenAus.Voreinstellungen)
                    {
                        dataProject.Installation.Payment = WirtProjektdaten.EinspeiseverguetungVoreinstellungen;
                        dataProject.Installation.AutoPayment = true;
                        dataProject.Installation.UserPayment = false;
                    }

                    dataProject.Installation.PaymentAfterEeg = WirtProjektdaten.EinspeiseverguetungNachEEGZeitraum;

                    //Zusammensetzung / Aufgliederung der Einspeisevergütung
                    dataProject.Installation.PaymentDetail = new Hashtable();

                    // An explicit detail list is copied in order, with entry i keyed by i, and the
                    // generated year table below is then skipped.
                    if (WirtProjektdaten.Verguetungsdetail != null && WirtProjektdaten.Verguetungsdetail.Count != 0)
                    {
                        for (Int32 i = 0; i < WirtProjektdaten.Verguetungsdetail.Count; i++)
                        {
                            dataProject.Installation.PaymentDetail.Add(i, WirtProjektdaten.Verguetungsdetail[i]);
                        }
                    }
                    else
                    {
                        // With no explicit detail, this builds a year-keyed table for years 1 to
                        // Nutzungsdauer + 1. For a 20-year life that is at most 21 entries. Each
                        // year takes the first band whose bound it fits: the manual tariff up to
                        // EinspeiseverguetungManuellCombo, then the preset tariff up to
                        // VoreinstellungenCombo + 1, then the post-EEG tariff up to
                        // NachEEGZeitraumCombo. A year beyond all three bounds gets no entry. Year
                        // iJahr is keyed iJahr - 1, as the engine reads the payment of a year and as
                        // the explicit-detail branch above keys its entries.
                        for (iJahr = 1; iJahr <= WirtProjektdaten.Nutzungsdauer + 1; iJahr++)
                        {
                            if (iJahr <= WirtProjektdaten.EinspeiseverguetungManuellCombo)
                            {
                                dataProject.Installation.PaymentDetail.Add(iJahr - 1, WirtProjektdaten.EinspeiseverguetungManuell);
                            }
                            else if (iJahr <= WirtProjektdaten.EinspeiseverguetungVoreinstellungenCombo + 1)
                            {
                                dataProject.Installation.PaymentDetail.Add(iJahr - 1, WirtProjektdaten.EinspeiseverguetungVoreinstellungen);
                            }
                            else if (iJahr <= WirtProjektdaten.EinspeiseverguetungNachEEGZeitraumCombo)
                            {
                                dataProject.Installation.PaymentDetail.Add(iJahr - 1, WirtProjektdaten.EinspeiseverguetungNachEEGZeitraum);
                            }
                        }
                    }

                    // The three EEG restriction settings are fixed values here and do not come
                    // from the project data.
                    dataProject.Installation.PaymentEegRestrictionAfter2009_2009 = Galnelio.Wirtschaftlichkeit.Data.PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW;
                    dataProject.Installation.PaymentEegRestrictionAfter2009_2010 = Galnelio.Wirtschaftlichkeit.Data.PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW;
                    dataProject.Installation.PaymentEegRestrictionAfter2009_2011 = Galnelio.Wirtschaftlichkeit.Data.PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW;
                }
            #endregion

                if (WirtFinanzierung != null)
                {
                #region Investitionskosten
                    // Detailed entry maps to the engine's detailed type, while flat-rate and
                    // specific entry both map to a single total. Any other value leaves the type
                    // as the new project set it.
                    switch (WirtFinanzierung.Investitionskosten.Berechnungsart)
                    {
                        case BerechnungInvestitionskosten.Detailliert:
                            dataProject.Installation.InvestmentCosts.Type = Galnelio.Wirtschaftlichkeit.Data.InvestmentCostType.Detailed;
                            break;
                        case BerechnungInvestitionskosten.Pauschal:
                            dataProject.Installation.InvestmentCosts.Type = Galnelio.Wirtschaftlichkeit.Data.InvestmentCostType.Total;
                            break;
                        case BerechnungInvestitionskosten.Spezifisch:
                            dataProject.Installation.InvestmentCosts.Type = Galnelio.Wirtschaftlichkeit.Data.InvestmentCostType.Total;
                            break;
                    }

                    // The individual items are copied whatever the calculation type. The two
                    // material-cost items that GetGesamtbetragOhneZuschuesse adds have no field
                    // here and reach the engine only through Total.
                    dataProject.Installation.InvestmentCosts.Generator = WirtFinanzierung.Investitionskosten.Generator;
                    dataProject.Installation.InvestmentCosts.Inverter = WirtFinanzierung.Investitionskosten.Wechselrichter;
                    dataProject.Installation.InvestmentCosts.Counter = WirtFinanzierung.Investitionskosten.Ueberwachungssysteme;
                    dataProject.Installation.InvestmentCosts.Connection = WirtFinanzierung.Investitionskosten.Netzanschluss;
                    dataProject.Installation.InvestmentCosts.Installation = WirtFinanzierung.Investitionskosten.InstallateurMaterial;
                    dataProject.Installation.InvestmentCosts.Misc = WirtFinanzierung.Investitionskosten.Sonstiges;

                    // Total is the amount after subsidies, and the subsidy is still passed
                    // separately in the next block.
                    dataProject.Installation.InvestmentCosts.Total = GetGesamtbetragMitZuschuessen();
                #endregion
                #region Restwert, Rückstellungen
                    //Berechnung, inkl Restwert
                    dataProject.Installation.InvestmentCosts.Subsidy = WirtFinanzierung.Investitionskosten.Zuschuesse;
                    dataProject.Installation.InvestmentCosts.Residual = WirtFinanzierung.Investitionskosten.Restwert;
                    dataProject.Installation.InvestmentCosts.WithReserve = WirtFinanzierung.Investitionskosten.MitRuecklagen;
                    dataProject.Installation.InvestmentCosts.Deconstruction = WirtFinanzierung.Investitionskosten.RueckstellungEinmalbetrag;
                    dataProject.Installation.InvestmentCosts.DeconstrReserve = WirtFinanzierung.Investitionskosten.RueckstellungRueckbau;
                    dataProject.Installation.InvestmentCosts.Years = WirtFinanzierung.Investitionskosten.JahreRueckstellung;
                #endregion

                #region Umsatzsteuer und Ertragssteuer
                    // Without a tax section all tax fields keep the engine's defaults. A missing
                    // depreciation method falls back to linear, and a missing taxpayer type falls
                    // back to a private person.
                    if (WirtFinanzierung.Steuer != null)
                    {
                        dataProject.Tax.HasVAT = WirtFinanzierung.Steuer.UmsatzsteuerAbzug;
                        dataProject.Tax.VAT = WirtFinanzierung.Steuer.Steuersatz;

                        dataProject.Tax.HasTax = WirtFinanzierung.Steuer.Ertragssteuer;
            
                        //Abschreibung
                        if (WirtFinanzierung.Steuer.Abschreibungsmethode != null)
                        {
                            dataProject.Tax.DepreciationType = WirtFinanzierung.Steuer.Abschreibungsmethode.Typ;
                        }
                        else
                        {
                            dataProject.Tax.DepreciationType = Galnelio.Wirtschaftlichkeit.Data.DepreciationType.Linear;
                        }
                        dataProject.Tax.DepreciationDuration = WirtFinanzierung.Steuer.Abschreibungsdauer;
                        dataProject.Tax.Depreciation = WirtFinanzierung.Steuer.AbschreibungssatzDegressiv;

                        dataProject.Tax.SpecialDepreciation = WirtFinanzierung.Steuer.Sonderabschreibung;
                        dataProject.Tax.SpecDeprPer = WirtFinanzierung.Steuer.SonderAbschreibungssatz;
                        if (WirtFinanzierung.Steuer.AufteilungJahre != null)
                        {
                            // The special depreciation split is copied only when there are exactly
                            // five yearly shares. Lists of any other length are ignored and the
                            // engine values stay untouched.
                            if (WirtFinanzierung.Steuer.AufteilungJahre.Count == 5)
                            {
                                dataProject.Tax.SetSpecDeprDivision(0, WirtFinanzierung.Steuer.AufteilungJahre[0]);
                                dataProject.Tax.SetSpecDeprDivision(1, WirtFinanzierung.Steuer.AufteilungJahre[1]);
                                dataProject.Tax.SetSpecDeprDivision(2, WirtFinanzierung.Steuer.AufteilungJahre[2]);
                                dataProject.Tax.SetSpecDeprDivision(3, WirtFinanzierung.Steuer.AufteilungJahre[3]);
                                dataProject.Tax.SetSpecDeprDivision(4, WirtFinanzierung.Steuer.AufteilungJahre[4]);
                            }
                        }

                        //Steuerzahler
                        if (WirtFinanzierung.Steuer.Steuerzahler != null)
                        {
                            dataProject.Tax.CustomerType = WirtFinanzierung.Steuer.Steuerzahler.Typ;
                        }
                        else
                        {
                            dataProject.Tax.CustomerType = Galnelio.Wirtschaftlichkeit.Data.CustomerType.Person;
                        }
                        dataProject.Tax.IncomeTax = WirtFinanzierung.Steuer.EinkommenSteuersatz;
                        dataProject.Tax.BusinessTax = WirtFinanzierung.Steuer.KoerperschaftenMesszahl;
                        dataProject.Tax.BusinessTax2 = WirtFinanzierung.Steuer.HebesatzGemeinde;
                        dataProject.Tax.TaxAllowance = WirtFinanzierung.Steuer.PersonengesellschaftenFreibetrag;
                    }
                #endregion
                #region Finanzierung
                #region Kredit

                    // Each credit gets its own condition and its own variant, so the conditions of
                    // two credits never affect each other.
                    if (WirtFinanzierung.KreditListe != null)
                    {
                        foreach (Kredit curkredit in WirtFinanzierung.KreditListe)
                        {
                            //Kredit-Variante
                            dataCredVar = new Data.CreditVariant(dataProject);

                            // If a credit has no variant, the variant keeps its constructor
                            // defaults but is still attached to the condition.
                            Variante variante = curkredit.GetVariante();
                            if (variante != null)
                            {
                                dataCredVar.Name = variante.Name;
                                dataCredVar.Period = variante.Laufzeit;
                                dataCredVar.PeriodAmortisationFree = variante.Anlaufjahre;
                                dataCredVar.InterestBinding = variante.Zinsbindungsfrist;
                                dataCredVar.Interest = variante.Nominalzins;
                            }

                            //Kredit Konditionen
                            CreditCond = new Data.CreditCondition(dataProject);
                            // A null or empty name or description is passed on as an empty string,
                            // never as null.
                            CreditCond.Name = string.IsNullOrEmpty(curkredit.KreditKonditionen.Bezeichnung) ? string.Empty : curkredit.KreditKonditionen.Bezeichnung;
                            CreditCond.Payout = curkredit.KreditKonditionen.Auszahlungskurs;
                            CreditCond.AmortisationMethod = curkredit.KreditKonditionen.Tilgungsart != null ? curkredit.KreditKonditionen.Tilgungsart.Methode : Data.AmortisationMethod.Annuity;
                            // The payment interval in months is turned into a fraction of a year.
                            // Three months give 1 / (12 / 3) = 0.25, and a missing frequency gives
                            // 1. A value of 0 months would make the division throw.
                            CreditCond.AmortisationFreq = curkredit.KreditKonditionen.Tilgungsfrequenz != null ? new decimal(1) / (new decimal(12) / curkredit.KreditKonditionen.Tilgungsfrequenz.MonateBisNaechsteZahlung) : new decimal(1);
                            CreditCond.PreAmort = false;
                            CreditCond.HasInterestInc = curkredit.KreditKonditionen.Zinssteigerung;
                            CreditCond.InterestInc = curkredit.KreditKonditionen.ZinssteigerungsRate;
                            CreditCond.Description = string.IsNullOrEmpty(curkredit.KreditKonditionen.Beschreibung) ? string.Empty : curkredit.KreditKonditionen.Beschreibung;
                            CreditCond.AddVariant(dataCredVar);

                            credit = new Data.Credit(dataProject);

                            // Only credits with a positive payout rate reach the engine; others
                            // are built and then dropped. Each credit that is added resets
                            // Solvency to 0.
                            if (CreditCond.Payout > 0)
                            {
                                credit.Year = curkredit.Jahr;
                                credit.Amount = curkredit.Auszahlunsbetrag;

                                //Asigning condition
                                credit.Condition = CreditCond;
                                //asigning Variant
                                credit.Variant = CreditCond.GetVariant(0);
                                //Adds the Credit
                                dataProject.Financing.AddCredit(credit);

                                dataProject.Financing.Solvency = 0;
                            }
                        }

                    #endregion

                        dataProject.Financing.InterestDetail = new Hashtable();
                        dataProject.Financing.Interest = WirtFinanzierung.Kalkulationszinsfuss;
                        // The credit-interest flag is derived from the rate, so a credit interest
                        // rate of 0 or less counts as none.
                        dataProject.Financing.HasCreditInterest = WirtFinanzierung.Habenzinsfuss > 0;
                        dataProject.Financing.CreditInterest = WirtFinanzierung.Habenzinsfuss;
                        dataProject.Financing.CreditInterestDetail = new Hashtable();
                    }
                #endregion
                }
                #region Eigenstromnutzung

                // Own-power use is copied field by field. KostenArtNetzbezug, VStAbzugsberechtigt
                // and PersonenIdentitaet are dereferenced without checks, so they must be set
                // whenever this section is present.
                if (WirtEigenstromnutzung != null)
                {

                    dataProject.Eigenstromnutzung.Direktverbrauch = WirtEigenstromnutzung.Direktverbrauch;
                    dataProject.Eigenstromnutzung.DirektverbrauchDetail = WirtEigenstromnutzung.DirektverbrauchDetail;
                    dataProject.Eigenstromnutzung.DirektverbrauchJahr = WirtEigenstromnutzung.DirektverbrauchJahr;
                    dataProject.Eigenstromnutzung.DirektverbrauchsQuote = WirtEigenstromnutzung.DirektverbrauchsQuote;
                    dataProject.Eigenstromnutzung.EinmaligeKosten = WirtEigenstromnutzung.EinmaligeKosten;
                    dataProject.Eigenstromnutzung.EinmaligeKostenDetail = WirtEigenstromnutzung.EinmaligeKostenDetail;
                    dataProject.Eigenstromnutzung.KostenArtNetzbezug = WirtEigenstromnutzung.KostenArtNetzbezug.Art;
                    dataProject.Eigenstromnutzung.KostenNetzbezugsstrom = WirtEigenstromnutzung.KostenNetzbezugsstrom;
                    dataProject.Eigenstromnutzung.PreissteigerungDetail = WirtEigenstromnutzung.PreissteigerungDetail;
                    dataProject.Eigenstromnutzung.EEGUmlage_CtProkWhDetail = WirtEigenstromnutzung.EEGUmlage_CtProkWhDetail;

                    dataProject.Eigenstromnutzung.EEGUmlage_CtProkWh = WirtEigenstromnutzung.EEGUmlage_CtProkWh;
                    dataProject.Eigenstromnutzung.PreissteigerungNetzbezugsstrom = WirtEigenstromnutzung.PreissteigerungNetzbezugsstrom;
                    dataProject.Eigenstromnutzung.RegelmaessigeKosten = WirtEigenstromnutzung.RegelmaessigeKosten;
                    dataProject.Eigenstromnutzung.RegelmaessigeKostenDetail = WirtEigenstromnutzung.RegelmaessigeKostenDetail;
                    dataProject.Eigenstromnutzung.VerguetungEigennutzung = WirtEigenstromnutzung.VerguetungDirektverbrauch;
                    dataProject.Eigenstromnutzung.VStAbzugsberechtigt = WirtEigenstromnutzung.VStAbzugsberechtigt.Anwort;
                    dataProject.Eigenstromnutzung.PersonenIdentitaet = WirtEigenstromnutzung.PersonenIdentitaet.Anwort;
                    dataProject.Eigenstromnutzung.DirektvermarktungsPreis = WirtEigenstromnutzung.VerguetungDirektvermarktung;
                    if (WirtProjektdaten != null)
                    {
                        // The market premium depends on the commissioning year and month, so it is
                        // only set when project data exists.
                        dataProject.Eigenstromnutzung.setDirektvermarktungsMarktPraemie(WirtEigenstromnutzung.getDirektvermarktungsMarktPraemie(WirtProjektdaten.InbetriebnahmeJahr, WirtProjektdaten.InbetriebnahmeMonat));
                    }

                    dataProject.Eigenstromnutzung.DirektvermarktungsPreisSteigerung = WirtEigenstromnutzung.PreissteigerungDirektvermarktung;
                    dataProject.Eigenstromnutzung.DirektvermarktungsQuote = WirtEigenstromnutzung.DirektvermarktungsQuote;

                    // The refresh runs after every own-power field has been assigned, so it sees
                    // the complete section.
                    dataProject.Doc.RefreshLock(false, dataProject.Eigenstromnutzung);
                }
                #endregion
                #region Betriebskosten
                //Betriebskosten / Laufende Kosten 
                if (WirtBetriebskosten != null)
                {
                    // A flat rate sends only a percentage. Every other cost type sends the seven
                    // individual items as detailed running costs.
                    if (WirtBetriebskosten.Betrieskostenart == BetriebskostenAngabe.Pauschal)
                    {
                        dataProject.Installation.RunningCosts.Type = Data.RunningCostsType.Percentage;
                        dataProject.Installation.RunningCosts.Percentage = WirtBetriebskosten.PauschalKosten;
                    }
                    else
                    {
                        dataProject.Installation.RunningCosts.Type = Data.RunningCostsType.Detailed;
                        dataProject.Installation.RunningCosts.Insurance = WirtBetriebskosten.Versicherung;
                        dataProject.Installation.RunningCosts.Rent = WirtBetriebskosten.Pacht;
                        dataProject.Installation.RunningCosts.Repair = WirtBetriebskosten.Wartung;
                        dataProject.Installation.RunningCosts.Service = WirtBetriebskosten.Ueberwachung;
                        dataProject.Installation.RunningCosts.Counter = WirtBetriebskosten.AbrechnungUndZaehlergebuehr;
                        dataProject.Installation.RunningCosts.Administration = WirtBetriebskosten.Verwaltungsaufwand;
                        dataProject.Installation.RunningCosts.Misc = WirtBetriebskosten.Sonstiges;
                    }

                    // The yearly increase and repair reserve apply to both the flat-rate and the
                    // detailed form.
                    dataProject.Installation.RunningCosts.AnnualIncrease = WirtBetriebskosten.Betiebskostensteigerung;
                    dataProject.Installation.RunningCosts.RepairReserve = WirtBetriebskosten.Reparaturrueckstellung;

                    dataProject.Doc.RefreshLock(false, dataProject.Installation.RunningCosts);
                }
                #endregion
            
            return dataProject;
        }

        #endregion

        #region Methoden VisualStudio.net
        #region Für Operator überschrieben
        /// <summary>
        /// Kopiert eine Instanz der Klasse.
        /// </summary>
        public override object Clone()
        {
            // Clone returns the same new instance that Copy builds.
            return Copy();
        }

        /// <summary>
        /// Vergleiche eine Instanz des (this) Objektes mit einem Obekt
        /// </summary>
        /// <param name="obj">Instanz, welches mit der Instanz in (this) verglichen wird</param>
        public override bool Equals(object obj)
        {
            // This delegates to the base class, so comparing through object does not include the
            // four sections that the static Equals compares.
            return base.Equals(obj);
        }

        /// <summary>
        /// Berechnung eines Hashcodes einer Instanz
        /// </summary>
        /// <returns>Hashcode</returns>
        public override int GetHashCode()
        {
            // The hash comes from the base class only, consistent with Equals(object), which also
            // ignores the sections.
            return base.GetHashCode();
        }

        /// <summary>
        /// Ruft eine vom Benutzer lesbare Schreibweise des aktuellen Objekts ab.
        /// </summary>
        public override string ToString()
        {
            return base.ToString();
        }
        #endregion
        #endregion
    }
}
