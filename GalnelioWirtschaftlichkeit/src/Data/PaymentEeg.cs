/*
 * Computes feed-in payment rates for an installation from its commissioning year and month, its
 * installation type and its size. Rates come from two sources. One is a Hashtable of
 * PaymentEegYear rows filled by the constructor, with int keys for the years 2001–2012 and string
 * keys for each month from April to October 2012. The other is an XML data file, read once into a
 * static object through EinspeiseverguetungService. GetVerguetungsSatz picks one table rate per
 * AnlagenTyp, and the GetPayment overloads build on it by blending size bands, assembling a
 * PaymentEegYear, or asking the service for dates after 2011. The file path and the loaded data
 * are static and shared by every instance. The static helpers at the end answer three questions:
 * whether paid feed-in is reduced, how many years support is guaranteed, and what share of yield
 * is capped per operating year.
 */
using System;
using System.Collections;
using System.Xml;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.services;

namespace Galnelio.Wirtschaftlichkeit.Data{
	/// <summary>
	/// Holds the rate table in memory and serves rates from it. Write emits nothing and IsModified
	/// is always false, so nothing here is persisted.
	/// </summary>
	public class PaymentEeg:DocData{
		/// <summary>
		/// The table is filled here so that every instance starts with all 2001–2012 rows in place.
		/// </summary>
		public PaymentEeg(DocData parent)
			: base(parent)
		{
			initYears();
		}

		/// <summary>
		/// Mixes key types. Whole years use boxed int keys and the months April–October 2012 use
		/// the string constants below, so a lookup must use the matching key type to find its row.
		/// </summary>
		private Hashtable	years;
        /// <summary>
        /// String keys for the monthly 2012 rows, from April through October. A string key can
        /// never collide with an int year key in the same Hashtable.
        /// </summary>
        private const string Jahr2012April = "2012-04";
        private const string Jahr2012Mai = "2012-05";
        private const string Jahr2012Juni = "2012-06";
        private const string Jahr2012Juli = "2012-07";
        private const string Jahr2012August = "2012-08";
        private const string Jahr2012September = "2012-09";
        private const string Jahr2012Oktober = "2012-10";
        /// <summary>
        /// In 2010 wurde erstmalig unterteilt zwischen Under1100MW und Between1100MWand1700MW und Over1700MW
        /// </summary>
        public static AnlagenZubau Anlagenzubau2010 { get; set; }
        /// <summary>
        /// In 2011 wurde erstmalig unterteilt zwischen Under1200MW , Between1200MWand1900MW und Over1900MW
        /// </summary>
        public static AnlagenZubau Anlagenzubau2011 { get; set; }
        /// <summary>
        /// Shared by all instances. The instance methods set it only while it is still empty and
        /// the given file exists, so the first such path wins. The static helpers below overwrite
        /// it unconditionally.
        /// </summary>
        static string m_EinspeiseVerguetungsDateiPfad;
        /// <summary>
        /// Lazily loaded data from the file at the path above. Once it is non-null it is never
        /// reloaded, so a later change of path has no effect on the loaded content.
        /// </summary>
        static IEinspeiseverguetungsdaten m_MeineEinspeiseverguetungsdatenRev;

        /// <summary>
        /// Both static properties start at bis6500MW until a caller assigns another value.
        /// </summary>
        static PaymentEeg()
        {
            Anlagenzubau2010 = AnlagenZubau.bis6500MW;
            Anlagenzubau2011 = AnlagenZubau.bis6500MW;
        }

        /// <summary>
        /// Loads only when nothing has been loaded yet and a path is set. The object is assigned
        /// before the read, so a failed or partial read still leaves it non-null and no later call
        /// retries.
        /// </summary>
        static void InitMeineEinspeiseverguetungsdaten()
        {
            try
            {
                if (m_MeineEinspeiseverguetungsdatenRev == null && !string.IsNullOrEmpty(m_EinspeiseVerguetungsDateiPfad))
                {
                    m_MeineEinspeiseverguetungsdatenRev = new Galnelio.Wirtschaftlichkeit.datacontracts.Einspeiseverguetungsdaten();
                    // Any exception from reading the file is swallowed here. Callers must handle a
                    // null or incompletely filled data object. The file that ships with the
                    // program is plain XML.
                    EinspeiseverguetungService.Instance.LeseXmlDateiDerEinspeiseverguetungEin(new FileInfo(m_EinspeiseVerguetungsDateiPfad), false, m_MeineEinspeiseverguetungsdatenRev);
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Lazy accessor for the loaded data. It can still return null when no path was set,
        /// because the loader then does nothing.
        /// </summary>
        static IEinspeiseverguetungsdaten MeineEinspeiseverguetungsdatenRev
        {
            get
            {
                if (m_MeineEinspeiseverguetungsdatenRev == null)
                {
                    InitMeineEinspeiseverguetungsdaten();
                }
                return m_MeineEinspeiseverguetungsdatenRev;
            }
        }

        public override bool IsModified
		{
			get{return false;}
		}

		
		
		/// <summary>
		/// Each int-keyed row uses the ten-value constructor and each monthly 2012 row uses the
		/// constructor with a leading true. The column order is fixed by the PaymentEegYear
		/// constructors, so a new row must follow the same positions.
		/// </summary>
		private void initYears(){
			years = new Hashtable();
			years.Add(2001, new PaymentEegYear(0.5060m,	0.5060m,	0.5060m,	0.5060m,	0.5060m,	0m,	0m,		0.5060m,	0.5060m,	0.5060m	));
			years.Add(2002, new PaymentEegYear(0.4810m,	0.4810m,	0.4810m,	0.4810m,	0.4810m,	0m,	0m,		0.4810m,	0.4810m,	0.4810m	));
			years.Add(2003, new PaymentEegYear(0.4570m,	0.4570m,	0.4570m,	0.4570m,	0.4570m,	0m,	0m,		0.4570m,	0.4570m,	0.4570m	));
			years.Add(2004, new PaymentEegYear(0.4570m,	0.5740m,	0.5460m,	0.5400m,	0.5400m,	0m,	0.05m,		0.4570m,	0.4570m,	0.4570m	));
			years.Add(2005, new PaymentEegYear(0.4342m,	0.5453m,	0.5187m,	0.5130m,	0.5130m,	0m,	0.05m,		0.4342m,	0.4342m,	0.4342m	));
			years.Add(2006, new PaymentEegYear(0.4060m,	0.5180m,	0.4928m,	0.4874m,	0.4874m,	0m,	0.05m,		0.4060m,	0.4060m,	0.4060m	));
			years.Add(2007, new PaymentEegYear(0.3796m,	0.4921m,	0.4682m,	0.4630m,	0.4630m,	0m,	0.05m,		0.3796m,	0.3796m,	0.3796m	));
			years.Add(2008, new PaymentEegYear(0.3549m,	0.4675m,	0.4448m,	0.4399m,	0.4399m,	0m,	0.05m,		0.3549m,	0.3549m,	0.3549m	));
			years.Add(2009, new PaymentEegYear(0.3194m,	0.4301m,	0.4091m,	0.3958m,	0.3300m,	0.2501m,	0m,		0.3194m,	0.3194m,	0.3194m	));
			years.Add(2010, new PaymentEegYear(0.2843m,	0.3914m,	0.3723m,	0.3523m,	0.2937m,	0.2276m,	0m,		0.2843m,	0.2843m,	0.2843m	));
			years.Add(2011, new PaymentEegYear(0.2874m,	0.2874m,	0.2733m,	0.2587m,	0.2156m,	0.0m,	0.0m,		0.0m,	0.2207m,	0.2111m	));
			years.Add(2012, new PaymentEegYear(0.2443m,	0.2443m,	0.2323m,	0.2198m,	0.1833m,	0.0m,	0.0m,		0.0m,	0.1876m,	0.1794m	));
			years.Add(Jahr2012April,		new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.135m,	0.195m,	0.185m,	0.165m,	0.135m,	0.0m));
			years.Add(Jahr2012Mai,		new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.1337m,	0.1931m,	0.1831m,	0.1634m,	0.1337m,	0.0m));
			years.Add(Jahr2012Juni,		new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.1323m,	0.1911m,	0.1811m,	0.1617m,	0.1323m,	0.0m));
			years.Add(Jahr2012Juli,		new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.131m,	0.1892m,	0.1792m,	0.1601m,	0.131m,	0.0m));
			years.Add(Jahr2012August,	new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.1297m,	0.1873m,	0.1773m,	0.1585m,	0.1297m,	0.0m));
			years.Add(Jahr2012September,	new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.1284m,	0.1854m,	0.1754m,	0.1569m,	0.1284m,	0.0m));
			years.Add(Jahr2012Oktober,	new PaymentEegYear(true, 0.0m, 0.0m, 0.0m, 0.0m, 0.1271m,	0.1836m,	0.1736m,	0.1553m,	0.1271m,	0.0m));
		}


        /// <summary>
        /// Returns one table rate for a commissioning year, month and type, or 0 for any year
        /// outside 2001–2012. For 2001–2009 and 2011 the month is ignored.
        /// </summary>
        public decimal GetVerguetungsSatz(int p_Jahr, int p_Monat, AnlagenTyp p_Anlagentyp)
        {
            // Rebuilds the table if it was never filled, so a lookup never dereferences a null
            // Hashtable.
            if (years == null) initYears();
            decimal	verguetung = 0m;
            switch (p_Jahr)
            {
                case 2001:
                case 2002:
                case 2003:
                case 2004:
                case 2005:
                case 2006:
                case 2007:
                case 2008:
                case 2009:
                case 2011:
                    // The boxed int key p_Jahr matches the int keys added in initYears, so the
                    // whole-year row is found.
                    verguetung = ((PaymentEegYear) years[p_Jahr]).GetVerguetungsSatz(p_Anlagentyp);
                    break;
                case 2010:
                    verguetung = ((PaymentEegYear)years[2010]).GetVerguetungsSatz(p_Anlagentyp);
                    // From July 2010 the type-specific cut applies. For example, a band rate of
                    // 0.4000 becomes 0.4000 × 0.87 = 0.3480 in July, and 0.3480 × 0.97 = 0.33756
                    // from October.
                    if (p_Monat >= 7)
                    {
                        // A type not listed here, such as bis40kWp_April2012, keeps its unreduced
                        // rate through this switch but still receives the October factor below.
                        switch (p_Anlagentyp)
                        {
                            case AnlagenTyp.Konversionsflaeche:
                                verguetung = verguetung * 0.92m;
                                break;
                            case AnlagenTyp.Sonstiges:
                                verguetung = verguetung * 0.88m;
                                break;
                            case AnlagenTyp.Ackerflaeche:
                                // Ackerflaeche drops to 0 from July 2010, and multiplying 0 by the
                                // October factor keeps it at 0.
                                verguetung = 0m;
                                break;
                            case AnlagenTyp.bis30kWp:
                            case AnlagenTyp.bis100kWp:
                            case AnlagenTyp.bis1000kWp:
                            case AnlagenTyp.Groesser1000kWp:
                            case AnlagenTyp.Mindesverguetung:
                            case AnlagenTyp.Fasade:
                            case AnlagenTyp.bis10kWp_April2012:
                            case AnlagenTyp.bis1000kWp_April2012:
                            case AnlagenTyp.bis10000kWp_April2012:
                            case AnlagenTyp.Groesser10000kWp_April2012:
                                verguetung = verguetung * 0.87m;
                                break;
                        }
                        // Nested inside the July check, so for example October 2010 gets both
                        // cuts, and a Konversionsflaeche rate is multiplied by 0.92 × 0.97 =
                        // 0.8924.
                        if (p_Monat >= 10)
                        {
                            verguetung = verguetung * 0.97m;
                        }
                    }
                    break;
                case 2012:
                    // January to March 2012 read the whole-year 2012 row. From April on, each
                    // month has its own string-keyed row.
                    if (p_Monat < 4)
                    {
                        verguetung = ((PaymentEegYear)years[2012]).GetVerguetungsSatz(p_Anlagentyp);
                    }
                    else
                    {
                        // Months 11 and 12 match no case here, so they return 0.
                        switch (p_Monat)
                        {
                            case 4:
                                verguetung = ((PaymentEegYear)years[Jahr2012April]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 5:
                                verguetung = ((PaymentEegYear)years[Jahr2012Mai]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 6:
                                verguetung = ((PaymentEegYear)years[Jahr2012Juni]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 7:
                                verguetung = ((PaymentEegYear)years[Jahr2012Juli]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 8:
                                verguetung = ((PaymentEegYear)years[Jahr2012August]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 9:
                                verguetung = ((PaymentEegYear)years[Jahr2012September]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                            case 10:
                                verguetung = ((PaymentEegYear)years[Jahr2012Oktober]).GetVerguetungsSatz(p_Anlagentyp);
                                break;
                        }
                    }
                    break;
            }
            return verguetung;
        }



        /// <summary>
        /// Sets the shared path once, and only if it is still empty and the file exists. It then
        /// attempts the load and delegates to the four-argument overload below.
        /// </summary>
        public decimal GetPayment(int month_1_bis_12, int year, InstallationType type, decimal size_kW, string p_EinspeiseVerguetungsDateiPfad)
        {
            if (!string.IsNullOrEmpty(p_EinspeiseVerguetungsDateiPfad) && string.IsNullOrEmpty(m_EinspeiseVerguetungsDateiPfad) && File.Exists(p_EinspeiseVerguetungsDateiPfad))
            {
                m_EinspeiseVerguetungsDateiPfad = p_EinspeiseVerguetungsDateiPfad;
            }
            InitMeineEinspeiseverguetungsdaten();
            return GetPayment(month_1_bis_12, year, type, size_kW);
        }

        /// <summary>
        /// Uses the hard-coded table for commissioning years up to 2011, or whenever no file data
        /// is loaded. Later dates are answered by the service from the file data, and any failure
        /// there yields 0.
        /// </summary>
        public decimal GetPayment(int p_jahrDerInbetriebnahme, int p_monatDerInbetriebnahme, InstallationType type, decimal size)
        {
            var verguetungProKWh = 0d;
            // Reads the field directly rather than the lazy property, so this check itself never
            // triggers a load.
            if (p_jahrDerInbetriebnahme <= 2011 || m_MeineEinspeiseverguetungsdatenRev == null)
            {
                // Copies every table rate for this year and month into a fresh PaymentEegYear, so
                // its own GetPayment can pick the band or the type-specific rate.
                PaymentEegYear pEegYear = new PaymentEegYear();
                pEegYear.PaymentUnder30 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis30kWp);
                pEegYear.Payment30Until100 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis100kWp);
                pEegYear.Payment100Until1000 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis1000kWp);
                pEegYear.PaymentOver1000 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Groesser1000kWp);
                pEegYear.PaymentUnder10_April2012 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis10kWp_April2012);
                pEegYear.Payment10Until40_April2012 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis40kWp_April2012);
                pEegYear.Payment10Until1000_April2012 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis1000kWp_April2012);
                pEegYear.Payment1000Until10000_April2012 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.bis10000kWp_April2012);
                pEegYear.PaymentOver10000_April2012 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Groesser10000kWp_April2012);
                pEegYear.PaymentBase = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Mindesverguetung);
                pEegYear.PaymentKonversionsflaeche = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Konversionsflaeche);
                pEegYear.PaymentSonstigeFlaeche = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Sonstiges);
                pEegYear.PaymentFacade = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Fasade);
                return pEegYear.GetPayment(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, type, size);
            }
            // With data loaded but the file no longer present at the path, this is skipped and 0
            // is returned.
            if (!string.IsNullOrEmpty(m_EinspeiseVerguetungsDateiPfad) && File.Exists(m_EinspeiseVerguetungsDateiPfad))
            {
                try
                {
                    // The month test is true for every valid month, so this flag is effectively
                    // true for all of 2012.
                    bool istEEG2012 = p_jahrDerInbetriebnahme == 2012 && p_monatDerInbetriebnahme >= 0;
                    var g = new Galnelio.Wirtschaftlichkeit.datacontracts.Land() { Key = "BRD" };
                    // Folds the September-2014 roof and non-residential types and
                    // Aufdach_April2012 into RoofInstallation, and Inselanlagen into
                    // FreiflaecheSonstige, before the text key for the service is looked up.
                    InstallationType t = (type == InstallationType.NichtBewohntenFlaechen_September2014 || type == InstallationType.RoofInstallation_September2014 || type == InstallationType.Aufdach_April2012) ? InstallationType.RoofInstallation
                        : (type == InstallationType.Inselanlagen_September2014) ? InstallationType.FreiflaecheSonstige
                        : type;
                    // The second argument is true for 2012 and every later year, which selects the
                    // newer text key.
                    var y = new Galnelio.Wirtschaftlichkeit.datacontracts.Anlagentyp() { Key = Installation.getEinspeiseverguetungsText(t, istEEG2012 || p_jahrDerInbetriebnahme > 2012) };
                    // A month outside 1–12 makes the DateTime constructor throw. The catch below
                    // then leaves the result at 0.
                    verguetungProKWh = EinspeiseverguetungService.Instance.CalcGesetzlicheVerguetungNetzeinspeisungEurocentProkWh(MeineEinspeiseverguetungsdatenRev.Laender,
                        g, new DateTime(p_jahrDerInbetriebnahme,p_monatDerInbetriebnahme, 1), 
                        y,
                        (double)size);
                }
                catch (Exception)
                {
                }
            }
            // Divides the service result by 100, so for example 18.36 becomes 0.1836.
            return (decimal)(verguetungProKWh / 100);
        }

#region Payment
        /// <summary>
        /// Sets the shared path under the same first-existing-path rule, loads if needed, and lists
        /// the names of the types allowed for "BRD" at the given date. It returns an empty list
        /// when no data is loaded or the allowed-values collection is null.
        /// </summary>
        public List<string> GetAnlagentypenVonDatei(string p_EinspeiseVerguetungsDateiPfad, DateTime p_Inbetriebnahmedatum)
        {
            if (!string.IsNullOrEmpty(p_EinspeiseVerguetungsDateiPfad) && string.IsNullOrEmpty(m_EinspeiseVerguetungsDateiPfad))
            {
                if (File.Exists(p_EinspeiseVerguetungsDateiPfad))
                {
                    m_EinspeiseVerguetungsDateiPfad = p_EinspeiseVerguetungsDateiPfad;
                }
            }
            InitMeineEinspeiseverguetungsdaten();

            List<string> anlagentypen=new List<string>();
            if(m_MeineEinspeiseverguetungsdatenRev!=null && m_MeineEinspeiseverguetungsdatenRev.ErlaubteWerteVonAnlagentyp!=null)
            {
                var anlagentypenVonXml = m_MeineEinspeiseverguetungsdatenRev.GetAlleAnlagentypenOhneGruppentypen("BRD", p_Inbetriebnahmedatum);
                anlagentypen.AddRange(anlagentypenVonXml.Select(p_Anlagentyp => p_Anlagentyp.Name.Name));
            }
            return anlagentypen;
        }

		
		/// <summary>
		/// Collects only the int keys, so the string-keyed monthly 2012 rows are left out.
		/// Hashtable enumeration order is not sorted, so callers needing order must sort the
		/// result.
		/// </summary>
		public List<int> GetYears()
		{
			List<int> years_int = new List<int>();
			IDictionaryEnumerator years_enumerator = years.GetEnumerator();
			while(years_enumerator.MoveNext()) {
				if (years_enumerator.Key is int) {
					years_int.Add((int)years_enumerator.Key);
				}
			}//while
			return years_int;
		}

		/// <summary>
		/// Looks up the whole-year row by int key. The type argument does not affect the result,
		/// and a year without a row gives null.
		/// </summary>
		public PaymentEegYear GetPayment(int jahrDerInbetriebnahme, InstallationType type)
		{
			PaymentEegYear tempResult = (PaymentEegYear) years[jahrDerInbetriebnahme];
			if(tempResult == null) {
				return null;
			}//if
			return tempResult;
		}

		/// <summary>
		/// Same lookup for the string-keyed monthly rows, such as Jahr2012April.
		/// </summary>
		public PaymentEegYear GetPayment(string jahrDerInbetriebnahme, InstallationType type)
		{
			PaymentEegYear tempResult = (PaymentEegYear) years[jahrDerInbetriebnahme];
			if(tempResult == null) {
				return null;
			}//if
			return tempResult;
		}

        /// <summary>
        /// Blends the size bands into one average rate for roof and soundproofing installations. It
        /// returns the minimum rate for other types, and routes Facade through the four-argument
        /// overload.
        /// </summary>
        public decimal GetPayment(int p_jahrDerInbetriebnahme, int p_monatDerInbetriebnahme, 
            InstallationType type, 
            PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2009, 
            PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2010, 
            PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2011, 
                   decimal p_plantSize_kWp)
        {
            // For 2010 the band rates are read unreduced, because the cuts are applied to the
            // blended result below.
            int bandMonat = p_jahrDerInbetriebnahme == 2010 ? 1 : p_monatDerInbetriebnahme;
            // Only these four band rates use bandMonat. The minimum rate and the facade bonus
            // below use the real month.
            decimal	grundverguetung = GetVerguetungsSatz(p_jahrDerInbetriebnahme, bandMonat, AnlagenTyp.bis30kWp);
            decimal odp100 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, bandMonat, AnlagenTyp.bis100kWp);
            decimal odp1000 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, bandMonat, AnlagenTyp.bis1000kWp);
            decimal odpGroesser1000 = GetVerguetungsSatz(p_jahrDerInbetriebnahme, bandMonat, AnlagenTyp.Groesser1000kWp);
            decimal mindestverguetung = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Mindesverguetung);
            decimal fassadenbonus = GetVerguetungsSatz(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, AnlagenTyp.Fasade);
            decimal payment;
            switch (type)
            {
                case InstallationType.Facade:
                    // A facade bonus is added only for commissioning years 2004–2008. Other years
                    // get the plain roof rate from the four-argument overload, which for years
                    // after 2011 may come from the file data.
                    if (p_jahrDerInbetriebnahme < 2004 || p_jahrDerInbetriebnahme > 2008)
                    {
                        return GetPayment(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, InstallationType.RoofInstallation, p_plantSize_kWp);
                    }
                    return GetPayment(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, InstallationType.RoofInstallation, p_plantSize_kWp) + fassadenbonus;
                case InstallationType.RoofInstallation:
                case InstallationType.Soundproofing:
                    // A size of 0 or below lands in this first branch, so no division by zero
                    // occurs.
                    if (p_plantSize_kWp <= 30.0m)
                    {
                        payment = grundverguetung;
                    }
                    else if (p_plantSize_kWp <= 100.0m)
                    {
                        // Weighted average across bands. For 50 kWp with grundverguetung 0.40 and
                        // odp100 0.38: (30 × 0.40 + 20 × 0.38) / 50 = 19.6 / 50 = 0.392.
                        payment = (30.0m*grundverguetung + (p_plantSize_kWp-30.0m)*odp100)/p_plantSize_kWp;
                    }
                    else if (p_plantSize_kWp <= 1000.0m)
                    {
                        payment = (30m*grundverguetung + 70m*odp100 + (p_plantSize_kWp-100.0m)*odp1000)/p_plantSize_kWp;
                    }
                    else
                    {
                        payment = (30m*grundverguetung + 70m*odp100 + 900m*odp1000 + (p_plantSize_kWp-1000.0m)*odpGroesser1000)/p_plantSize_kWp;
                    }
                    break;
                default:
                    return mindestverguetung;
            }
            // The July and October 2010 cuts are applied once, to the blended rate. This matches
            // the unreduced band rates read above through bandMonat.
            if (p_jahrDerInbetriebnahme == 2010)
            {
                if (p_monatDerInbetriebnahme >= 7)
                {
                    payment = payment * 0.87m;
                }
                if (p_monatDerInbetriebnahme >= 10)
                {
                    payment = payment * 0.97m;
                }
            }
            return payment;
        }

        /// <summary>
        /// Derives rows for 2010 to 2012 from the 2009 roof row through chained percentage factors
        /// chosen by the restriction arguments. From April 2012 it uses the April 2012 row, and it
        /// falls back to a direct lookup for other years.
        /// </summary>
        public PaymentEegYear GetPayment(int jahrDerInbetriebnahme, InstallationType type, PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2009, PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2010, PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2011, int monatDerInbetriebnahme)
        {
            if (jahrDerInbetriebnahme < 2010)
            {
                return GetPayment(jahrDerInbetriebnahme, type);
            }
            // Every derived year starts from the 2009 row fetched with RoofInstallation, whatever
            // type was passed in.
            var payment2009 = GetPayment(2009, InstallationType.RoofInstallation);

            // If the restriction value matches none of the cases below, the factors stay 0 and
            // every derived rate becomes 0.
            var faktor2010Klein = 0m;
            var faktor2010Gross = 0m;
            if (p_PaymentEegRestrictionAfter2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Under1000MW)
            {
                faktor2010Klein = 0.93m;
                faktor2010Gross = 0.91m;
            }
            else if (p_PaymentEegRestrictionAfter2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Between1000MWand1500MW)
            {
                faktor2010Klein = 0.92m;
                faktor2010Gross = 0.9m;
            }
            else if (p_PaymentEegRestrictionAfter2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW)
            {
                faktor2010Klein = 0.91m;
                faktor2010Gross = 0.89m;
            }

            var faktor2011Klein = 0m;
            var faktor2011Gross = 0m;
            if (p_PaymentEegRestrictionAfter2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Under1100MW
                || p_PaymentEegRestrictionAfter2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Between1100MWand1700MW
                || p_PaymentEegRestrictionAfter2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW)
            {
                faktor2011Klein = 0.87m;
                faktor2011Gross = 0.87m;
            }

            var faktor2012Klein = 0m;
            var faktor2012Gross = 0m;
            if (p_PaymentEegRestrictionAfter2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Under1200MW
                || p_PaymentEegRestrictionAfter2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Between1200MWand1900MW
                || p_PaymentEegRestrictionAfter2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW)
            {
                faktor2012Klein = 0.97m;
                faktor2012Gross = 0.97m;
            }

            var payment2010 = new PaymentEegYear();
            // Each step rounds the previous rate to four decimals before multiplying. For example
            // 0.4301 × 0.93 = 0.399993, which is rounded to 0.4000 and then multiplied by 0.87 =
            // 0.348 for 2011.
            payment2010.PaymentUnder30 = Math.Round(payment2009.PaymentUnder30, 4) * faktor2010Klein;
            payment2010.Payment30Until100 = Math.Round(payment2009.Payment30Until100, 4) * faktor2010Klein;
            payment2010.Payment100Until1000 = Math.Round(payment2009.Payment100Until1000, 4) * faktor2010Gross;
            payment2010.PaymentOver1000 = Math.Round(payment2009.PaymentOver1000, 4) * faktor2010Gross;
            payment2010.PaymentEigenstromverbrauch = Math.Round(payment2009.PaymentEigenstromverbrauch, 4) * faktor2010Klein;
            payment2010.PaymentBase = Math.Round(payment2009.PaymentBase, 4) * faktor2010Gross;
            if (jahrDerInbetriebnahme == 2010)
            {
                return payment2010;
            }

            var payment2011 = new PaymentEegYear();
            payment2011.PaymentUnder30 = Math.Round(payment2010.PaymentUnder30, 4) * faktor2011Klein;
            payment2011.Payment30Until100 = Math.Round(payment2010.Payment30Until100, 4) * faktor2011Klein;
            payment2011.Payment100Until1000 = Math.Round(payment2010.Payment100Until1000, 4) * faktor2011Gross;
            payment2011.PaymentOver1000 = Math.Round(payment2010.PaymentOver1000, 4) * faktor2011Gross;
            // The 2011 self-consumption rate is a fixed value rather than derived from 2010.
            payment2011.PaymentEigenstromverbrauch = 0.1767m;
            payment2011.PaymentBase = Math.Round(payment2010.PaymentBase, 4) * faktor2011Gross;
            if (jahrDerInbetriebnahme == 2011)
            {
                return payment2011;
            }

            var payment2012 = new PaymentEegYear();
            payment2012.PaymentUnder30 = Math.Round(payment2011.PaymentUnder30, 4) * faktor2012Klein;
            payment2012.Payment30Until100 = Math.Round(payment2011.Payment30Until100, 4) * faktor2012Klein;
            payment2012.Payment100Until1000 = Math.Round(payment2011.Payment100Until1000, 4) * faktor2012Gross;
            payment2012.PaymentOver1000 = Math.Round(payment2011.PaymentOver1000, 4) * faktor2012Gross;
            // The 2012 self-consumption rate is likewise fixed.
            payment2012.PaymentEigenstromverbrauch = 0.1665m;
            payment2012.PaymentBase = Math.Round(payment2011.PaymentBase, 4) * faktor2012Gross;
            if (jahrDerInbetriebnahme == 2012 && monatDerInbetriebnahme < 4)
            {
                return payment2012;
            }

            // Every month from April 2012 on gets this April row, rounded to four decimals, rather
            // than its own monthly row.
            var paymentApril2012 = GetPayment(Jahr2012April, InstallationType.RoofInstallation);
            var payment2012AbApril = new PaymentEegYear();
            payment2012AbApril.PaymentUnder10_April2012 = Math.Round(paymentApril2012.PaymentUnder10_April2012, 4);
            payment2012AbApril.Payment10Until40_April2012 = Math.Round(paymentApril2012.Payment10Until40_April2012, 4);
            payment2012AbApril.Payment10Until1000_April2012 = Math.Round(paymentApril2012.Payment10Until1000_April2012, 4);
            payment2012AbApril.Payment1000Until10000_April2012 = Math.Round(paymentApril2012.Payment1000Until10000_April2012, 4);
            payment2012AbApril.PaymentOver10000_April2012 = Math.Round(paymentApril2012.PaymentOver10000_April2012, 4);
            payment2012AbApril.PaymentEigenstromverbrauch = Math.Round(paymentApril2012.PaymentEigenstromverbrauch, 4);
            payment2012AbApril.PaymentBase = Math.Round(paymentApril2012.PaymentBase, 4);
            if (jahrDerInbetriebnahme == 2012 && monatDerInbetriebnahme >= 4)
            {
                return payment2012AbApril;
            }
            // Reached for years after 2012. The int lookup finds no row there and returns null.
            return GetPayment(jahrDerInbetriebnahme, type);
        }
#endregion
		[Obsolete("Hat keinerlei Funktion mehr. Die Payments sind jetzt hart in der dll hinterlegt.")]
		public void ReadFromFile(string dir){
		}

		public override void Write(XmlWriter p_Writer) {
		}

		/// <summary>
		/// Expects repeated year elements, each holding a key and a payment element. Each parsed
		/// row is added under its int year key.
		/// </summary>
		public override void Read(XmlReader reader){
			while(reader.IsStartElement("year")){
				PaymentEegYear po = new PaymentEegYear();
				reader.Read();
				int year = XmlConvert.ToInt32(reader.ReadElementString("key"));
				reader.ReadStartElement("payment");
				po.Read(reader);
				years.Add(year, po);
				reader.ReadEndElement();
				reader.ReadEndElement();
			}//while
		}

        /// <summary>
        /// True from April 2012 through July 2014 inclusive and false otherwise. For example,
        /// 2012-03 gives false, 2013-11 gives true, 2014-07 gives true and 2014-08 gives false.
        /// </summary>
        public static bool VergueteteEinspeisungReduziert(int p_InbetriebnahmeJahr, int p_InbetriebnahmeMonat)
        {
            if (p_InbetriebnahmeJahr < 2012)
            {
                return false;
            }
            if (p_InbetriebnahmeJahr == 2012)
            {
                return p_InbetriebnahmeMonat >= 4;
            }
            if (p_InbetriebnahmeJahr == 2013)
            {
                return true;
            }
            if (p_InbetriebnahmeJahr == 2014)
            {
                return p_InbetriebnahmeMonat <= 7;
            }
            return false;
        }

        #region GesetzlicheDauerDerFoerderung
        /// <param name="p_LandKey">Nur Deutschland sollte hier verwendet werden (BRD in Einspeiseverguetungsdaten.xml)</param>
        /// <returns>Die Anzahl der Jahre, wie laenger die EEG-Vergütung bei Übergabe von Strom ins Netz gesetzlich garantiert ist.</returns>
        public static int GetGesetzlicheDauerDerFoerderungInJahren(string p_LandKey, int p_InbetriebnahmeJahr, string p_EinspeiseVerguetungsDateiPfad)
        {
            // Overwrites the shared path on every call. The lazy property loads only if nothing is
            // loaded yet, so an earlier load keeps being used.
            m_EinspeiseVerguetungsDateiPfad = p_EinspeiseVerguetungsDateiPfad;
            // Needs loaded data, since the query reads Laender from the property result directly.
            // Only the first matching year entry is used.
            var einspeiseverguetungsInbetriebnahmeJahr =
                (from land in MeineEinspeiseverguetungsdatenRev.Laender
                 from jahr in land.Jahre
                 where land.Key == p_LandKey && jahr.Name == p_InbetriebnahmeJahr.ToString()
                 select jahr).GetEnumerator();
            int jahre;
            if (einspeiseverguetungsInbetriebnahmeJahr.MoveNext())
            {
                if (einspeiseverguetungsInbetriebnahmeJahr.Current.GesetzlicheDauer == null)
                {
                    jahre = 0;
                }
                else if (einspeiseverguetungsInbetriebnahmeJahr.Current.GesetzlicheDauer.Startgenauigkeit == enums.Startgenauigkeit.MonatGenau)
                {
                    jahre = einspeiseverguetungsInbetriebnahmeJahr.Current.GesetzlicheDauer.Jahre + 1;
                }
                else
                {
                    jahre = einspeiseverguetungsInbetriebnahmeJahr.Current.GesetzlicheDauer.Jahre;
                }
            }
            else
            {// Da vom Vorjahr (mit architektur-Änderung (eigene xsd-datei)) übernommen wird, sollte das nie eintreten. 

                // If the commissioning year has no entry, the previous year's entry is tried with
                // the same rules. If that is also missing, the result is 0.
                var einspeiseverguetungsInbetriebnahmeJahrMinus1 = (from land in MeineEinspeiseverguetungsdatenRev.Laender
                                                                    from jahr in land.Jahre
                                                                    where land.Key == p_LandKey && jahr.Name == (p_InbetriebnahmeJahr - 1).ToString()
                                                                    select jahr).GetEnumerator();
                if (einspeiseverguetungsInbetriebnahmeJahrMinus1.MoveNext())
                {
                    if (einspeiseverguetungsInbetriebnahmeJahrMinus1.Current.GesetzlicheDauer == null)
                    {
                        jahre = 0;
                    }
                    else if (einspeiseverguetungsInbetriebnahmeJahrMinus1.Current.GesetzlicheDauer.Startgenauigkeit == enums.Startgenauigkeit.MonatGenau)
                    {
                        jahre = einspeiseverguetungsInbetriebnahmeJahrMinus1.Current.GesetzlicheDauer.Jahre + 1;
                    }
                    else
                    {
                        jahre = einspeiseverguetungsInbetriebnahmeJahrMinus1.Current.GesetzlicheDauer.Jahre;
                    }
                }
                else
                {
                    jahre = 0;
                }
            }
            return jahre;
        }
        #endregion
        #region Max Begrenzung des Verguetungsanspruches

        /// <summary>
        /// http://de.wikipedia.org/wiki/Erneuerbare-Energien-Gesetz#Beschluss_im_Bundestag
        /// </summary>
        public static double GetQuoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent(double p_Anlagengroesse, int p_InbetriebnahmeJahr, int p_InbetriebnahmeMonat, int p_JahresIndex, string p_EinspeiseVerguetungsDateiPfad)
        {
            // Returns 100 percent, meaning no cap, for a missing year or month and for any
            // commissioning up to 2010, without touching the file data.
            if (p_InbetriebnahmeJahr <= 0)
            {
                return 100;
            }
            if (p_InbetriebnahmeJahr <= 2010)
            {
                return 100;
            }
            if (p_InbetriebnahmeMonat <= 0)
            {
                return 100;
            }
            //Ab 01,08,2014 gilt für alle Anlagen im EEG2014 einmal: Dachanlage bis 10MWp. Eine Maximierung ist nicht mehr vorgesehen.
            if (p_InbetriebnahmeJahr > 2014 || (p_InbetriebnahmeJahr == 2014 && p_InbetriebnahmeMonat >= 8))
            {
                if (p_Anlagengroesse < 500)
                {
                    return 100;
                }
                return 0;
            }
            // Overwrites the shared path and then reads the thresholds for "BRD" valid at the
            // commissioning date, loading the data if it is not loaded yet.
            m_EinspeiseVerguetungsDateiPfad = p_EinspeiseVerguetungsDateiPfad;
            var inbetriebnahmedatum = new DateTime(p_InbetriebnahmeJahr, p_InbetriebnahmeMonat, 1);
            var schwellen = MeineEinspeiseverguetungsdatenRev.GetSchwellenMaximalerProzentsatzDerFoerderung("BRD", inbetriebnahmedatum);

            // Shifts the commissioning date by the operating-year index. For example,
            // commissioning 2012-06 with index 2 compares 2014-06-01 against the thresholds' date
            // of entry into force.
            var inbetriebnahmedatumDieseslaufendJahres = new DateTime(p_InbetriebnahmeJahr + p_JahresIndex,p_InbetriebnahmeMonat,1);
            if(inbetriebnahmedatumDieseslaufendJahres < schwellen.DatumDesInkrafttretens)
            {
                return 100;
            }

            // Asks for index + 1 yearly quotas, so the element at p_JahresIndex exists, and
            // returns that operating year's percentage.
            var result = MarktintegrationsmodelService.Instance.GetQuotenDerMaximalGesetzlichGefoerdertenEnergieInProzent(null, schwellen, inbetriebnahmedatum, p_Anlagengroesse, p_JahresIndex + 1);
            return result[p_JahresIndex];
        }

        /// <summary>
        /// Returns 0 for a size of 0 or below. Otherwise it scales the yield by the percentage from
        /// the quota method, so a yield of 1000 with a 90 percent quota gives 900.
        /// </summary>
        public static double GetBegrenztenErtrag(double p_Anlagengroesse, double p_Ertrag, int p_InbetriebnahmeJahr, int p_InbetriebnahmeMonat, int p_JahresIndex, string p_EinspeiseVerguetungsDateiPfad)
        {
            if(p_Anlagengroesse<=0)
            {
                return 0;
            }
            return GetQuoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent(p_Anlagengroesse, p_InbetriebnahmeJahr, p_InbetriebnahmeMonat, p_JahresIndex, p_EinspeiseVerguetungsDateiPfad)*p_Ertrag/100;
        }
        #endregion
    }//end class
}
