/*
 * Models one photovoltaic installation as a DocData node. It holds the installation type, size,
 * start month and year, duration, profit and payment settings, plus per-year detail tables and two
 * owned cost objects, InvestmentCosts and RunningCosts, created with this object as their parent.
 * Most property setters store the value, set the private isModified flag and call DataChanged, and
 * IsModified also reports changes in the two cost objects. Write emits one XML element per value
 * and wraps each cost object's output in its own element. Read consumes those elements in any
 * order until the enclosing end tag, assigning fields directly rather than through the notifying
 * setters, and both methods end by clearing isModified.
 */
using System;
using System.Xml;
using System.Collections;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Diese Klasse repräsentiert eine Photovoltaikanlage.
    /// </summary>
    public class Installation : DocData
    {

        #region members

        /// <summary>
        /// Gibt an, ob die Solaranlage geändert wurde.
        /// </summary>
        private bool isModified;

        /// <summary>
        /// Der Typ der Installation.
        /// </summary>
        private InstallationType type;

        /// <summary>
        /// Die Leistung der Anlage in kWp.
        /// </summary>
        private decimal size;

        /// <summary>
        /// Der Starmonat des Anlage.
        /// </summary>
        private int month;

        /// <summary>
        /// Das Startjahr der Anlage.
        /// </summary>
        private int year;

        /// <summary>
        /// Der Gewinn der Solaranlage in €.
        /// </summary>
        private decimal profit;

        /// <summary>
        /// Ein Hashtable mit Key-Value Elementen, die jeden 
        /// vorausberechneten Gewinn jedens Jahres repräsentieren.
        /// (Key = Laufzeit der Solaranlage, Value = Gewinn) 
        /// </summary>
        private Hashtable profitDetail;

        /// <summary>
        /// Der Energieverlust der durch Verschattung hevorgerufen wird in kWh.
        /// </summary>
        private decimal powerLoss;

        /// <summary>
        /// Gibt an ob der gesetzliche Zahlungsanspruch des EEG 
        /// oder der Kundendefinierte Zahlunganspruch verwendet wird.
        /// </summary>
        private bool autoPayment;

        /// <summary>
        /// Gibt an ob der vom Anwender bestimmte Verguetung oder 
        /// und die im Gesetzt angegeben Vergütungssätze verwendet werden.
        /// </summary>
        private bool userPayment;

        /// <summary>
        /// Die individuelle Vergütung (€/kWh).
        /// </summary>
        private decimal payment;

        /// <summary>
        /// Die Degradation von Photovoltaikanlage (%).
        /// </summary>
        private decimal paymentAfterEeg;

        /// <summary>
        /// Ein Hashtable mit Key-Value Elementen, die jede 
        /// vorausberechnete Vergütung jedens Jahres repräsentieren.
        /// (Key = Laufzeit der Solaranlage, Value = Vergütung) 
        /// </summary>
        private Hashtable paymentDetail;

        /// <summary>
        /// Die Art der Laufzeit der Anlage (Jahren oder Monaten).
        /// </summary>
        private DurationType durationType;

        /// <summary>
        /// Die Laufzeit der Anlage.
        /// </summary>
        private int duration;

        /// <summary>
        /// Die Anlagekosten einer Photovoltaikanlage.
        /// </summary>
        private InvestmentCosts investmentCosts;

        /// <summary>
        /// Die Betribskosten einer Photovoltaikanlage.
        /// </summary>
        private RunningCosts runningCosts;

        /// <summary>
        /// Backing field for isDemo. Write does not persist it and Read does not restore it, so it
        /// lasts only as long as the instance.
        /// </summary>
        private bool _isDemo;

        /// <summary>
        /// When true, AutoPayment always reads as true and Year always reads as 2008, and the
        /// setters of both ignore assigned values.
        /// </summary>
        public bool isDemo
        {
            get
            {
                return this._isDemo;
            }
            set
            {
                _isDemo = value;
            }
        }

        #endregion members

        #region constructor

        /// <summary>
        /// Legt eine neue Instanz der Installation-Klasse an.
        /// </summary>
        /// <param name="pType">Typ der Solaranlage</param>
        public Installation( InstallationType pType )
            : this(null)
        {
            // this(null) resolves to the DocData constructor because InstallationType is an enum
            // and cannot take null. The type is then stored straight into the field, so
            // construction neither sets isModified nor calls DataChanged.
            type = pType;
        }

        /// <summary>
        /// Legt eine neue Instanz der Installation-Klasse an.
        /// </summary>
        public Installation()
            : this(null)
        {
        }

        /// <summary>
        /// Overrides the base member with the installation section tag constant.
        /// </summary>
        protected override string SectionTag
        {
            get { return XmlTag.INSTALATION; }
        }

        /// <summary>
        /// Legt eine neue Instanz der Installation-Klasse mit ihren Detailtabellen und Kosten an.
        /// </summary>
        public Installation(DocData parent)
            : base(parent)
        {
            // All four detail tables are created here. This lets the ProfitDetail, PaymentDetail
            // and PowerLossDetail setters call Clear when given null, and lets Write enumerate its
            // tables without a null check.
            profitDetail = new Hashtable();
            paymentDetail = new Hashtable();
            powerlossDetail = new Hashtable();
            paymentAfterEegDetails = new Hashtable();
            // Both cost objects receive this installation as their DocData parent and stay owned
            // by it. No setters replace them, and IsModified folds in their own flags.
            investmentCosts = new InvestmentCosts(this);
            runningCosts = new RunningCosts(this);
        }

        #endregion constructor

        #region properties

        /// <summary>
        /// Die Degradation von Photovoltaikanlage (%).
        /// (Probe in der EEG 2009 §20)
        /// </summary>
        private Hashtable powerlossDetail;

        /// <summary>
        /// Die Degradation von Photovoltaikanlage (%).
        /// (Probe in der EEG 2009 §20)
        /// </summary>
        private Hashtable paymentAfterEegDetails;

        /// <summary>
        /// Write stores this as its int value, and Read casts that int back.
        /// </summary>
        private ArtLeistungsminderungTyp artLeistungsminderung;

        /// <summary>
        /// One of three restriction selections, kept for 2009, 2010 and 2011. Each is written as
        /// one element carrying three boolean attributes, one attribute per matching enum member.
        /// </summary>
        private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2009;
        public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2009
        {
            get { return paymentEegRestrictionAfter2009_2009; }
            set
            {
                paymentEegRestrictionAfter2009_2009 = value;
                // Marks only this object as changed and then notifies through the inherited
                // DataChanged.
                isModified = true;
                DataChanged();
            }
        }

        private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2010;
        public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2010
        {
            get { return paymentEegRestrictionAfter2009_2010; }
            set
            {
                paymentEegRestrictionAfter2009_2010 = value;
                isModified = true;
                DataChanged();
            }
        }

        private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2011;
        public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2011
        {
            get { return paymentEegRestrictionAfter2009_2011; }
            set
            {
                paymentEegRestrictionAfter2009_2011 = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Gibt an ob der Investitionkosten modifiziert worden ist.
        /// </summary>
        public override bool IsModified
        {
            // True if this object or either cost object has changed.
            get { return (isModified || investmentCosts.IsModified || runningCosts.IsModified); }
        }

        /// <summary>
        /// Der Typ der Solaranlage.
        /// </summary>
        public InstallationType Type
        {
            get { return type; }
            set
            {
                type = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Der Gewinn der Solaranlage.
        /// </summary>
        public decimal Profit
        {
            get { return profit; }
            set
            {
                profit = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Stellt die vorausberechnete Gewinns einer Photovoltaikanlage.
        /// </summary>
        public Hashtable ProfitDetail
        {
            get { return profitDetail; }
            set
            {
                // A null value empties the existing table instead of storing null, so profitDetail
                // never becomes null. A non-null table replaces the field by reference, so later
                // changes the caller makes to that table also show here.
                if (value != null)
                    profitDetail = value;
                else
                    profitDetail.Clear();

                // Any assignment counts as a change, even re-assigning the same table or passing
                // null for an already empty one.
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Stellt die vorausberechnete Vergutungssätze einer Photovoltaikanlage.
        /// </summary>
        public Hashtable PaymentDetail
        {
            get { return paymentDetail; }
            set
            {
                // Same null handling as ProfitDetail: null clears the current table, and anything
                // else is adopted by reference.
                if (value != null)
                    paymentDetail = value;
                else
                    paymentDetail.Clear();

                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Die Leistung der Solaranlage in kWp.
        /// </summary>
        public decimal Size
        {
            get { return size; }
            set
            {
                size = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Der Typ der Laufzeit einer Photovoltaikanlage.
        /// </summary>
        public DurationType DurationType
        {
            get { return durationType; }
            set
            {
                durationType = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Die Laufzeit der Photovoltaikanlage.
        /// </summary>
        public int Duration
        {
            get { return duration; }
            set
            {
                duration = value;

                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Gibt an ob der gesetzliche Vergütungssatz angewendet werden soll.
        /// </summary>
        public bool AutoPayment
        {
            get
            {
                // In demo mode the stored flag is bypassed and true is reported. Write still
                // persists the stored autoPayment field, not this result.
                if (isDemo)
                    return true;

                return this.autoPayment;

            }
            set
            {
                // Returns before isModified or DataChanged are touched, so an assignment on a demo
                // instance neither changes nor reports anything.
                if (isDemo)
                    return;

                this.autoPayment = value;

                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// Gibt an ob der benutzerdeffinierte Vergütungssatz angewendet werden soll.
        /// </summary>
        public bool UserPayment
        {
            get { return userPayment; }
            set
            {
                userPayment = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Der benutzerdefinierte Vergütungssatz der Solaranlage in €/kWh.
        /// </summary>
        public decimal Payment
        {
            get { return payment; }
            set
            {
                payment = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Degradationsrate der Solaranlage in %.
        /// </summary>
        public decimal PaymentAfterEeg
        {
            get { return paymentAfterEeg; }
            set
            {
                paymentAfterEeg = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Dertailinformationen über Degradation der Solaranlage in %.
        /// </summary>
        public Hashtable PaymentAfterEegDetails
        {
            get
            {
                return paymentAfterEegDetails;
            }
            set
            {
                // Unlike the other detail-table setters, this one stores null as given rather than
                // clearing the existing table.
                paymentAfterEegDetails = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Die Investitionkosten einer Photovoltaikanlage.
        /// </summary>
        public InvestmentCosts InvestmentCosts
        {
            // Read-only: the instance made in the constructor is the only one, and Read fills it
            // in place.
            get { return investmentCosts; }
        }

        /// <summary>
        /// Die Betribkosten einer Photovoltaikanlage.
        /// </summary>
        public RunningCosts RunningCosts
        {
            // Read-only like InvestmentCosts. Read fills this same instance inside its
            // RunningCosts wrapper element.
            get { return runningCosts; }
        }

        /// <summary>
        /// Gibt den Startmonat einer Photovoltaikanlage.
        /// </summary>
        public int Month
        {
            get
            {
                // A stored -1 is resolved to the current calendar month on every read and never
                // written back to the field. Write therefore persists the raw -1, not the month
                // shown here.
                if (month == -1)
                    return DateTime.Now.Month;

                return month;
            }
            set
            {
                month = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Gibt das Startjahr der Solaranlage.
        /// </summary>
        public int Year
        {
            get
            {
                // Demo instances report a fixed start year regardless of the stored field.
                if (isDemo)
                    return 2008;

                // A stored -1 is replaced by the current year, capped at 2017, and cached in the
                // field. For example, running in 2020 stores and returns 2017, while running in
                // 2015 stores 2015. The cache write skips isModified and DataChanged, and a later
                // Write persists the resolved year instead of -1.
                if (year == -1)
                {
                    DateTime dtNow = DateTime.Now;

                    this.year = dtNow.Year;

                    if (this.year >= 2017)
                        this.year = 2017;
                }

                return year;
            }
            set
            {
                // Demo instances ignore assignments, matching the fixed getter above.
                if (isDemo)
                    return;

                year = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Gibt den Stromverlust der Solaranlage in kWh.
        /// </summary>
        public decimal PowerLoss
        {
            get { return powerLoss; }
            set
            {
                powerLoss = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Gibt den Stromverlust der Solaranlage in kWh.
        /// Die PowerLoss sind Nutzwerten.
        /// </summary>
        public Hashtable PowerLossDetail
        {
            get { return powerlossDetail; }
            set
            {
                // Null clears the table, as in ProfitDetail. Write emits no element for this table
                // and Read adds no entry to it, so its contents exist only in memory.
                if (value != null)
                    powerlossDetail = value;
                else
                    powerlossDetail.Clear();

                isModified = true;
                DataChanged();
            }
        }


        /// <summary>
        /// Auto-property, so assigning it neither sets isModified nor calls DataChanged. Write and
        /// Read persist it as an int in the verguetungsModell element.
        /// </summary>
        public int VerguetungsModell { get; set; }

        /// <summary>
        /// The setter stores the value without setting isModified or calling DataChanged, so a
        /// change here alone leaves IsModified unchanged.
        /// </summary>
        public ArtLeistungsminderungTyp ArtLeistungsminderung
        {
            get { return artLeistungsminderung; }
            set { artLeistungsminderung = value; }
        }

        /// <summary>
        /// Persisted through EnterZuErsatzZeichenfolge on write and ErsatzZeichenfolgeZuEnter on
        /// read. As an auto-property, changing it raises no DataChanged.
        /// </summary>
        public string Projektnotiz { get; set; }

        #endregion

        /// <summary>
        /// Maps an installation type to a German text; the returned texts are the same strings that
        /// getInstallationsType passes to StringTable.GetString. Several types share a text, so the
        /// mapping cannot be inverted uniquely.
        /// </summary>
        public static string getEinspeiseverguetungsText( InstallationType p_Type, bool p_eeg2012 )
        {
            // Returned for any type that has no case in the switch.
            string _zwischenResult = string.Empty;

            InstallationType _type = p_Type;

            // Each case returns at once. The regions only group the cases for reading and have no
            // effect on matching.
            switch (_type)
            {
                #region Inbetriebnahmezeitpunkt 2012
                case InstallationType.Aufdach_April2012:
                    return "Aufdach";

                case InstallationType.RoofInstallation:
                    return "Gebäude";

                case InstallationType.RoofInstallation_September2014:
                    return "Gebäude bis 10kWp";

                case InstallationType.FreiflaecheSonstige:
                    return "Freiflächeanlage";

                case InstallationType.NichtBewohntenFlaechen_September2014:
                    return "Nicht bewohnten Flächen";

                case InstallationType.Inselanlagen_September2014:
                    return "Inselanlagen";

                // Shares its text with FreiflaecheSonstige. Fed back through getInstallationsType,
                // that text yields FreiflaecheSonstige when p_eeg2012 is true and ClearanceSurface
                // when it is false.
                case InstallationType.ClearanceSurface:
                    return "Freiflächeanlage";

                // Shares the Aufdach text with Aufdach_April2012, so the reverse lookup gives
                // Aufdach_April2012 or RoofInstallation depending on p_eeg2012, never Facade.
                case InstallationType.Facade:
                    return "Aufdach";

                case InstallationType.Soundproofing:
                    return "Lärmschutzwand";

                case InstallationType.FreiflaecheAckerflaeche:
                    return "Freiflächeanlage (Ackerland)";

                case InstallationType.FreiflaecheKonversionsflaeche:
                    return "Konversionsflächen";

                #endregion

                #region Inbetriebnahmezeitpunkt 2012 (April 2012)

                case InstallationType.Dachintegriert_April2012:
                    return "Dachintegriert";

                case InstallationType.Fassade_April2012:
                    return "Fassade";

                case InstallationType.FreiflaecheSonstige_April2012:
                    return "Freiflächeanlage (sonstige)";

                case InstallationType.FreiflaecheAckerflaeche_April2012:
                    return "Ackerland";

                case InstallationType.FreiflaecheKonversionsflaeche_April2012:
                    return "Freiflächeanlage (Konversionsflächen)";

                case InstallationType.FreiflaecheFreiflaeche_April2012:
                    return "Freifläche (sonstige)";

                #endregion

            }

            return _zwischenResult;

        }

        /// <summary>
        /// Gibt den Photovoltaikanlage-Typ.
        /// </summary>
        public static InstallationType getInstallationsType( string p_Type, bool p_eeg2012 )
        {
            // p_Type is compared for string equality with the StringTable text for each key, and
            // the first match wins. With p_eeg2012 true, for example, the texts for Aufdach and
            // Gebäude both give Aufdach_April2012; with false they give RoofInstallation.
            if (p_eeg2012)
            {
                if (p_Type == StringTable.GetString("Gebäude bis 10kWp"))
                    return InstallationType.RoofInstallation_September2014;
                else if (p_Type == StringTable.GetString("Freiflächeanlage"))
                    return InstallationType.FreiflaecheSonstige;
                else if (p_Type == StringTable.GetString("Nicht bewohnten Flächen"))
                    return InstallationType.NichtBewohntenFlaechen_September2014;
                else if (p_Type == StringTable.GetString("Inselanlagen"))
                    return InstallationType.Inselanlagen_September2014;
                else if (p_Type == StringTable.GetString("Dachintegriert"))
                    return InstallationType.Dachintegriert_April2012;
                else if (p_Type == StringTable.GetString("Aufdach") || p_Type == StringTable.GetString("Gebäude"))
                    return InstallationType.Aufdach_April2012;
                else if (p_Type == StringTable.GetString("Fassade"))
                    return InstallationType.Fassade_April2012;
                else if (p_Type == StringTable.GetString("Freiflächeanlage (sonstige)"))
                    return InstallationType.FreiflaecheSonstige_April2012;
                else if (p_Type == StringTable.GetString("Ackerland"))
                    return InstallationType.FreiflaecheAckerflaeche_April2012;
                else if (p_Type == StringTable.GetString("Freiflächeanlage (Konversionsflächen)"))
                    return InstallationType.FreiflaecheKonversionsflaeche_April2012;
                else if (p_Type == StringTable.GetString("Freifläche (sonstige)"))
                    return InstallationType.FreiflaecheFreiflaeche_April2012;
                else if (p_Type == StringTable.GetString("Nicht bewohnten Flächen"))
                    return InstallationType.ClearanceSurface;
            }
            else
            {
                // In this branch, Lärmschutzwand and Lärmschutz both map to Soundproofing. The
                // Freiflächeanlage text gives ClearanceSurface here but FreiflaecheSonstige in the
                // branch above.
                if (p_Type == StringTable.GetString("Aufdach") || p_Type == StringTable.GetString("Gebäude"))
                    return InstallationType.RoofInstallation;
                else if (p_Type == StringTable.GetString("Lärmschutzwand") || p_Type == StringTable.GetString("Lärmschutz"))
                    return InstallationType.Soundproofing;
                else if (p_Type == StringTable.GetString("Freiflächeanlage (Ackerland)"))
                    return InstallationType.FreiflaecheAckerflaeche;
                else if (p_Type == StringTable.GetString("Konversionsflächen"))
                    return InstallationType.FreiflaecheKonversionsflaeche;
                else if (p_Type == StringTable.GetString("Freifläche"))
                    return InstallationType.FreiflaecheSonstige;
                else if (p_Type == StringTable.GetString("Freiflächeanlage"))
                    return InstallationType.ClearanceSurface;
            }

            // Fallback for any text that matches no comparison, including texts known only to the
            // other branch. For example, Fassade with p_eeg2012 false ends here as
            // RoofInstallation.
            return InstallationType.RoofInstallation;
        }

        /// <summary>
        /// Schreibt eine Solaranlage in eine XML-Datei.
        /// </summary>
		public override void Write( System.Xml.XmlWriter p_Writer )
        {
            // Elements are written as flat siblings inside whatever element the caller has opened.
            // Numbers and booleans go through XmlConvert, giving culture-invariant text that
            // matches the XmlConvert parsing in Read, and enums are written by name.
            p_Writer.WriteStartElement("type");
            p_Writer.WriteString(type.ToString());
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("size");
            p_Writer.WriteString(XmlConvert.ToString(size));
            p_Writer.WriteEndElement();

            // The raw month and year fields are written, not the Month and Year properties. A -1
            // month therefore survives a save and load unchanged.
            p_Writer.WriteStartElement("month");
            p_Writer.WriteString(XmlConvert.ToString(month));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("year");
            p_Writer.WriteString(XmlConvert.ToString(year));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("profit");
            p_Writer.WriteString(XmlConvert.ToString(profit));
            p_Writer.WriteEndElement();

            // Writes one profitdetail element per table entry, in the Hashtable's enumeration
            // order, which is not defined. Each value must be a boxed decimal or the cast throws
            // InvalidCastException, and each key's text must parse as an Int32 for Read to accept
            // it.
            IDictionaryEnumerator info = profitDetail.GetEnumerator();

            while (info.MoveNext())
            {
                p_Writer.WriteStartElement("profitdetail");
                p_Writer.WriteAttributeString("year", info.Key.ToString());
                p_Writer.WriteString(XmlConvert.ToString((decimal)info.Value));
                p_Writer.WriteEndElement();
            }

            p_Writer.WriteStartElement("powerloss");
            p_Writer.WriteString(XmlConvert.ToString(powerLoss));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("durationtype");
            p_Writer.WriteString(durationType.ToString());
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("duration");
            p_Writer.WriteString(XmlConvert.ToString(duration));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("payment");
            p_Writer.WriteString(XmlConvert.ToString(payment));
            p_Writer.WriteEndElement();

            // Goes through the PaymentDetail property, which returns the same paymentDetail field.
            info = PaymentDetail.GetEnumerator();

            while (info.MoveNext())
            {
                p_Writer.WriteStartElement("paymentdetail");
                p_Writer.WriteAttributeString("year", info.Key.ToString());
                p_Writer.WriteString(XmlConvert.ToString((decimal)info.Value));
                p_Writer.WriteEndElement();
            }

            p_Writer.WriteStartElement("paymentAfterEeg");
            p_Writer.WriteString(XmlConvert.ToString(paymentAfterEeg));
            p_Writer.WriteEndElement();

            // These entries are written under the powerlossDetail element name, and Read maps that
            // name back into paymentAfterEegDetails. The PowerLossDetail table itself gets no
            // element.
            info = paymentAfterEegDetails.GetEnumerator();

            while (info.MoveNext())
            {
                p_Writer.WriteStartElement("powerlossDetail");
                p_Writer.WriteAttributeString("year", info.Key.ToString());
                p_Writer.WriteString(XmlConvert.ToString((decimal)info.Value));
                p_Writer.WriteEndElement();
            }

            // The cost object's output is placed inside a wrapper element, which Read unwraps with
            // ReadStartElement and ReadEndElement around InvestmentCosts.Read.
            p_Writer.WriteStartElement("InvestmentCosts");
            investmentCosts.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("RunningCosts");
            runningCosts.Write(p_Writer);
            p_Writer.WriteEndElement();

            // The stored field is written, not the AutoPayment property, so the true that demo
            // mode forces is not persisted.
            p_Writer.WriteStartElement("isautopayment");
            p_Writer.WriteString(XmlConvert.ToString(autoPayment));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("isuserpayment");
            p_Writer.WriteString(XmlConvert.ToString(userPayment));
            p_Writer.WriteEndElement();

            // A null or empty note is written as an empty element.
            p_Writer.WriteStartElement("Projektnotiz");
            p_Writer.WriteString(this.EnterZuErsatzZeichenfolge( this.Projektnotiz ));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("artLeistungsminderung");
            p_Writer.WriteString(XmlConvert.ToString((int)this.artLeistungsminderung));
            p_Writer.WriteEndElement();

            // Each attribute is true only when the field equals that member. If the field holds
            // any other value, all three are false and Read leaves its field untouched.
            p_Writer.WriteStartElement("paymentEeg2009");
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009_Under1000MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Under1000MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Between1000MWand1500MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Between1000MWand1500MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Overl1500MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("paymentEeg2010");
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Under1100MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Under1100MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Between1100MWand1700MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Between1100MWand1700MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Over1700MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("paymentEeg2011");
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Under1200MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Under1200MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Between1200MWand1900MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Between1200MWand1900MW));
            p_Writer.WriteAttributeString("paymentEegRestrictionAfter2009Over1900MW", XmlConvert.ToString(paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("verguetungsModell");
            p_Writer.WriteString(XmlConvert.ToString(this.VerguetungsModell));
            p_Writer.WriteEndElement();

            //Photovoltaik-Anlage hat sich (vermutlich) nicht geändert.
            this.isModified = false;

        }

        /// <summary>
        /// Replaces every occurrence of the literal word Enter with TextIstDatei before saving, and
        /// turns null or empty into an empty string. For example, Enter here becomes TextIstDatei
        /// here.
        /// </summary>
        private string EnterZuErsatzZeichenfolge( string p_Text )
        {

            if( string.IsNullOrEmpty( p_Text ) )
                return string.Empty;

            return p_Text.Replace( "Enter", "TextIstDatei" );

        }

        /// <summary>
        /// Inverse of EnterZuErsatzZeichenfolge, used by Read. A note that already contained
        /// TextIstDatei before saving comes back with Enter in its place, so the round trip is
        /// exact only for notes without that text.
        /// </summary>
        private string ErsatzZeichenfolgeZuEnter( string p_Text )
        {

            if( string.IsNullOrEmpty( p_Text ) )
                return string.Empty;

            return p_Text.Replace( "TextIstDatei", "Enter" );

        }

        /// <summary>
        /// Lädt eine Photovoltaikanlage aus einer XML-Datei.
        /// </summary>
		public override void Read(XmlReader reader)
        {
            // Scratch values shared by the three detail element kinds; monthIndex receives each
            // element's year attribute.
            int monthIndex;
            decimal detailValue;

            // Only profitDetail is emptied before reading. Entries already in paymentDetail or
            // paymentAfterEegDetails stay, and Hashtable.Add throws ArgumentException if a year
            // key read from the file is already present.
            profitDetail.Clear();

            // The reader must be positioned on the first child element, and every branch consumes
            // its whole element. The loop stops at the enclosing end tag and leaves it for the
            // caller to consume. Elements may come in any order, and a field whose element is
            // absent keeps its current value.
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement("type"))
                {
                    // Enum names are parsed case-insensitively, and an unknown name makes
                    // Enum.Parse throw ArgumentException.
                    type = (InstallationType)Enum.Parse(typeof(InstallationType), reader.ReadElementString("type"), true);
                }

                else if (reader.IsStartElement("size"))
                {
                    size = XmlConvert.ToDecimal(reader.ReadElementString("size"));
                }

                else if (reader.IsStartElement("month"))
                {
                    month = XmlConvert.ToInt32(reader.ReadElementString("month"));
                }

                else if (reader.IsStartElement("year"))
                {
                    year = XmlConvert.ToInt32(reader.ReadElementString("year"));
                }

                else if (reader.IsStartElement("profit"))
                {
                    profit = XmlConvert.ToDecimal(reader.ReadElementString("profit"));
                }

                else if (reader.IsStartElement("profitdetail"))
                {
                    // The year attribute must be read before ReadElementString, because that call
                    // moves the reader past the element and its attributes.
                    monthIndex = XmlConvert.ToInt32(reader.GetAttribute("year"));
                    detailValue = XmlConvert.ToDecimal(reader.ReadElementString("profitdetail"));
                    profitDetail.Add(monthIndex, detailValue);
                }

                else if (reader.IsStartElement("paymentdetail"))
                {
                    monthIndex = XmlConvert.ToInt32(reader.GetAttribute("year"));
                    detailValue = XmlConvert.ToDecimal(reader.ReadElementString("paymentdetail"));
                    paymentDetail.Add(monthIndex, detailValue);
                }

                else if (reader.IsStartElement("powerlossDetail"))
                {
                    // The "powerlossDetail" elements written from paymentAfterEegDetails are read
                    // back into paymentAfterEegDetails.
                    monthIndex = XmlConvert.ToInt32(reader.GetAttribute("year"));
                    detailValue = XmlConvert.ToDecimal(reader.ReadElementString("powerlossDetail"));
                    paymentAfterEegDetails.Add(monthIndex, detailValue);
                }

                else if (reader.IsStartElement("powerloss"))
                {
                    powerLoss = XmlConvert.ToDecimal(reader.ReadElementString("powerloss"));
                }

                else if (reader.IsStartElement("durationtype"))
                {
                    durationType = (DurationType)Enum.Parse(typeof(DurationType), reader.ReadElementString("durationtype"), true);
                }

                else if (reader.IsStartElement("duration"))
                {
                    duration = XmlConvert.ToInt32(reader.ReadElementString("duration"));
                }

                else if (reader.IsStartElement("payment"))
                {
                    payment = XmlConvert.ToDecimal(reader.ReadElementString("payment"));
                }

                else if (reader.IsStartElement("paymentAfterEeg"))
                {
                    paymentAfterEeg = XmlConvert.ToDecimal(reader.ReadElementString("paymentAfterEeg"));
                }

                else if (reader.IsStartElement("InvestmentCosts"))
                {
                    // Unwraps the element that Write created. InvestmentCosts.Read works on the
                    // inner content, and the wrapper's end tag is consumed here.
                    reader.ReadStartElement("InvestmentCosts");
                    this.InvestmentCosts.Read(reader);
                    reader.ReadEndElement();
                }

                else if (reader.IsStartElement("RunningCosts"))
                {
                    reader.ReadStartElement("RunningCosts");
                    this.RunningCosts.Read(reader);
                    reader.ReadEndElement();
                }

                else if (reader.IsStartElement("artLeistungsminderung"))
                {
                    artLeistungsminderung = (ArtLeistungsminderungTyp)XmlConvert.ToInt32(reader.ReadElementString("artLeistungsminderung"));
                }

                else if (reader.IsStartElement("paymentEeg2009"))
                {
                    // A later true attribute overrides an earlier one. If all three are false, the
                    // field keeps its previous value.
                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009_Under1000MW")))
                        paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Under1000MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Between1000MWand1500MW")))
                        paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Between1000MWand1500MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Overl1500MW")))
                        paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW;

                    // Read only steps past this element, which works because Write emits these
                    // elements with attributes and no content.
                    reader.Read();
                }

                else if (reader.IsStartElement("paymentEeg2010"))
                {
                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Under1100MW")))
                        paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Under1100MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Between1100MWand1700MW")))
                        paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Between1100MWand1700MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Over1700MW")))
                        paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW;

                    reader.Read();
                }

                else if (reader.IsStartElement("paymentEeg2011"))
                {
                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Under1200MW")))
                        paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Under1200MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Between1200MWand1900MW")))
                        paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Between1200MWand1900MW;

                    if (XmlConvert.ToBoolean(reader.GetAttribute("paymentEegRestrictionAfter2009Over1900MW")))
                        paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW;

                    reader.Read();
                }

                else if (reader.IsStartElement("isautopayment"))
                {
                    // Assigns the field directly, bypassing the demo guard in the AutoPayment
                    // setter.
                    autoPayment = XmlConvert.ToBoolean(reader.ReadElementString("isautopayment"));
                }

                else if (reader.IsStartElement("isuserpayment"))
                {
                    userPayment = XmlConvert.ToBoolean(reader.ReadElementString("isuserpayment"));
                }

                else if (reader.IsStartElement("Projektnotiz"))
                {
                    // Turns TextIstDatei back into the Enter words that Write replaced.
                    Projektnotiz = ErsatzZeichenfolgeZuEnter(reader.ReadElementString("Projektnotiz"));
                }

                else if (reader.IsStartElement("verguetungsModell"))
                {
                    // Assigned through the auto-property, which raises no change notification.
                    VerguetungsModell = XmlConvert.ToInt32(reader.ReadElementString("verguetungsModell"));
                }

                else
                    throw new XmlException(string.Format(StringTable.GetString("UnerwartetesXmlElement"), reader.Name));
            }

            //Photovoltaik-Anlage hat sich (vermutlich) nicht geändert.
            this.isModified = false;
        }

    }
}
