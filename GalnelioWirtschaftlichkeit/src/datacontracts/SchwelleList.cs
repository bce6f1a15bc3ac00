/*
 * Computes a rate from a list of power-band thresholds for a given generator power and
 * commissioning date. The public static method first looks for a non-proportional threshold whose
 * band contains the power and returns its value. Failing that, it blends the proportional
 * thresholds, each weighted by the share of the power that falls into its band. A threshold's
 * value string is either one number or several '#'-separated date-value entries, from which the
 * entry in effect at commissioning is picked. From 2014 on, the value is lowered by half a percent
 * per month.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Galnelio.Wirtschaftlichkeit.models;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class SchwelleList : List<ISchwelle>, ISchwelleList
    {
        public SchwelleList()
            : base()
        {

            DatumDesInkrafttretens = new DateTime(1990, 1, 1);

        }

        #region Properties

        /// <summary>
        /// Backing field for the effective date, which the constructor sets to 1 January 1990 until
        /// a caller replaces it.
        /// </summary>
        private DateTime _dateNotInitialized;

        public DateTime DatumDesInkrafttretens
        {
            get { return _dateNotInitialized; }
            set { _dateNotInitialized = value; }
        }


        #endregion

     

       

        #region Methods

        /// <summary>
        /// Finds the date in one "value|date" entry. The first '|'-piece with one or two dots is
        /// read as dd.MM in the commissioning year, so "01.07|11.5" gives 1 July. A decimal value
        /// placed before the date would be read as the date. With no dotted piece the result is 1
        /// January.
        /// </summary>
        private static DateTime GetDatumAusValue(object p_WertePaar, DateTime p_Inbetriebnahme)
        {

            // ermittle das Datum für ein übergebenes Wert-Datum-Paar
            string[] arr1 = ((string)p_WertePaar).Split('|');
            string s_Datum = "";
            for (int i = 0; i < arr1.Length; i++)
            {
                s_Datum = arr1[i];
                int anzahlPunkte = 0;
                for (int j = 0; j < s_Datum.Length; j++)
                {
                    if (s_Datum[j] == '.')
                    {
                        anzahlPunkte++;
                    }
                }
                if (anzahlPunkte == 1 || anzahlPunkte == 2)
                {
                    return new DateTime(p_Inbetriebnahme.Year, int.Parse(s_Datum.Substring(3, 2)), int.Parse(s_Datum.Substring(0, 2)));
                }
            }

            return new DateTime(p_Inbetriebnahme.Year, 1, 1);
        }

        /// <summary>
        /// Returns the first piece with exactly one dot that is not the entry's leading piece, read
        /// with XmlConvert so '.' is the decimal separator; "01.07|11.5" yields 11.5. A value with
        /// no dot is not picked, and 0 is returned when nothing matches.
        /// </summary>
        private static float GetWertAusValue(object p_WertePaar)
        {
            // ermittle den wert für ein übergebenen Wert-Datum-Paar
            string[] arr1 = ((string)p_WertePaar).Split('|');
            string s_Datum = "";
            for (int i = 0; i < arr1.Length; i++)
            {
                s_Datum = arr1[i];
                int anzahlPunkte = 0;

                for (int j = 0; j < s_Datum.Length; j++)
                {
                    if (s_Datum[j] == '.')
                    {
                        anzahlPunkte++;
                    }
                }

                if (anzahlPunkte == 1 && !((string)p_WertePaar).StartsWith(s_Datum))
                {
                    return XmlConvert.ToSingle(s_Datum);
                }
            }

            return 0;
        }

        private static double GetWertAusSchwelle(object p_Schwelle, double p_NennleistungSolargenerator_kWp, DateTime p_Inbetriebnahme, bool zusaetzlichesJahr)
        {
            // A threshold whose band does not contain the power contributes 0.
            if (!LiegtNennleistungInnerhalbDerGrenzen(p_Schwelle, p_NennleistungSolargenerator_kWp))
            {
                return 0;
            }

            string s_Wert = ((ISchwelle)p_Schwelle).Value;
            // A value without both '#' and '|' is a single number, either plain or "value|date"
            // with the date ignored; any parse failure yields 0.
            if (!(s_Wert.Split('#').Length > 1 && s_Wert.Split('|').Length > 1))
            {
                try
                {
                    float wert;
                    if (s_Wert.Split('|').Length > 1)
                    {
                        wert = GetWertAusValue(s_Wert);
                    }
                    else
                    {
                        wert = XmlConvert.ToSingle(s_Wert);
                    }
                    // From 2014, values up to 20 lose 0.5 % per month after January: 10
                    // commissioned in April becomes 10 − 10/100 × 1.5 = 9.85.
                    if (p_Inbetriebnahme.Year >= 2014 && !(wert > 20f))
                    {
                        wert -= wert / 100f * ((p_Inbetriebnahme.Month - 1) * 0.5f);
                    }
                    return wert;
                }
                catch
                {
                    return 0;
                }
            }

            // Otherwise each '#'-entry maps its date to its value; Dictionary.Add throws if two
            // entries produce the same date.
            Dictionary<DateTime, double> dictionary = new Dictionary<DateTime, double>();
            string[] array2 = s_Wert.Split('#');
            for (int num3 = 0; num3 < array2.Length; num3++)
            {
                string text = array2[num3];
                dictionary.Add(GetDatumAusValue(text, p_Inbetriebnahme), (double)GetWertAusValue(text));
            }

            // A zero entry at 31 December is added unless one is present, giving the year a
            // closing entry.
            DateTime jahresende = new DateTime(p_Inbetriebnahme.Year, 12, 31);
            if (!dictionary.ContainsKey(jahresende))
            {
                dictionary.Add(jahresende, 0.0);
            }

            double result2 = 0.0;
            int month2 = 0;

            // With the extra year, the last positive entry in enumeration order is used. It is
            // reduced 0.5 % per month counted from its month into the following year: 12 from July
            // with commissioning in March loses (3 + 12 − 7) × 0.5 = 4 %, giving 11.52.
            if (zusaetzlichesJahr)
            {
                foreach (KeyValuePair<DateTime, double> current in dictionary)
                {
                    if (current.Value > 0.0)
                    {
                        result2 = current.Value;
                        month2 = current.Key.Month;
                    }
                }
                result2 -= result2 / 100.0 * ((p_Inbetriebnahme.Month + 12 - month2) * 0.5f);
                return result2;
            }

            // Takes the value of the last entry dated on or before commissioning, stopping at the
            // first entry dated on or after it.
            foreach (KeyValuePair<DateTime, double> current in dictionary)
            {
                if (p_Inbetriebnahme >= current.Key)
                {
                    result2 = current.Value;
                    month2 = current.Key.Month;
                }
                if (current.Key >= p_Inbetriebnahme)
                {
                    break;
                }
            }

            // Example: entries 1 Jan → 12 and 1 Jul → 11 with commissioning on 15 Aug 2015 pick 11
            // from month 7. One month's 0.5 % then gives 10.945.
            if (p_Inbetriebnahme.Year >= 2014 && p_Inbetriebnahme.Month > month2)
            {
                result2 -= result2 / 100.0 * ((p_Inbetriebnahme.Month - month2) * 0.5f);
            }
            return result2;
        }

        /// <summary>
        /// Tests the power against Min and Max as the Grenze keyword prescribes; a null or unknown
        /// keyword gives false.
        /// </summary>
        private static bool LiegtNennleistungInnerhalbDerGrenzen(object p_Schwelle, double p_NennleistungSolargenerator_kWp)
        {
            ISchwelle schwelle = (ISchwelle)p_Schwelle;
            string s_Grenze = schwelle.Grenze;
            if (s_Grenze == null)
            {
                return false;
            }

            // For proportional thresholds, or when Max is 0 (no upper bound), any power at or
            // above Min counts as inside. This overrides the Max test in the four bounded cases
            // and in GRENZE_UNTER_MAX.
            bool b_ImBereich = (schwelle.Anteilig | Math.Abs(schwelle.Max - 0.0) < Single.Epsilon) & p_NennleistungSolargenerator_kWp >= schwelle.Min;

            switch (s_Grenze)
            {
                case "GRENZE_MIN_INKL_MAX_EXKL":
                    return b_ImBereich || (schwelle.Min <= p_NennleistungSolargenerator_kWp && schwelle.Max > p_NennleistungSolargenerator_kWp);
                case "GRENZE_MIN_EXKL_MAX_INKL":
                    return b_ImBereich || (schwelle.Min < p_NennleistungSolargenerator_kWp && schwelle.Max >= p_NennleistungSolargenerator_kWp);
                case "GRENZE_MIN_INKL_MAX_INKL":
                    return b_ImBereich || (schwelle.Min <= p_NennleistungSolargenerator_kWp && schwelle.Max >= p_NennleistungSolargenerator_kWp);
                case "GRENZE_MIN_EXKL_MAX_EXKL":
                    return b_ImBereich || (schwelle.Min < p_NennleistungSolargenerator_kWp && schwelle.Max > p_NennleistungSolargenerator_kWp);
                // The two open-ended cases test only Min and ignore that override.
                case "GRENZE_UEBER_MIN":
                    return p_NennleistungSolargenerator_kWp > schwelle.Min;
                case "GRENZE_AB_MIN":
                    return p_NennleistungSolargenerator_kWp >= schwelle.Min;
                case "GRENZE_UNTER_MAX":
                    return b_ImBereich || schwelle.Max > p_NennleistungSolargenerator_kWp;
                default:
                    return false;
            }
        }

        #endregion

        #region Static

        public static double BerechneWertAusSchwellenListe(IAnlagentyp p_Anlagentyp, List<ISchwelle> p_ListeSchwellen,
                                                           double p_NennleistungSolargenerator_kWp,
                                                           DateTime p_Inbetriebnahme)
        {
            double result;
            // Zero power yields 0, which also keeps the division in the proportional sum from
            // running with a zero divisor.
            if (Math.Abs(p_NennleistungSolargenerator_kWp - 0.0) < Single.Epsilon)
            {
                result = 0.0;
            }
            else
            {
                bool zusaetzlichesJahr = false;
                if (p_Anlagentyp != null)
                {
                    if (p_Anlagentyp.zusatzlichesJahr)
                    {
                        zusaetzlichesJahr = true;
                    }
                }
                // The first non-proportional threshold in list order whose band holds the power
                // decides the result, which is returned unrounded.
                foreach (ISchwelle current in p_ListeSchwellen)
                {
                    if (!current.Anteilig)
                    {
                        if (LiegtNennleistungInnerhalbDerGrenzen(current, p_NennleistungSolargenerator_kWp))
                        {
                            double wertAusSchwelle = GetWertAusSchwelle(current, p_NennleistungSolargenerator_kWp,
                                                                        p_Inbetriebnahme, zusaetzlichesJahr);
                            return wertAusSchwelle;
                        }
                    }
                }
                // Otherwise the proportional thresholds are summed, each weighted by the part of
                // the power between its Min and its Max, or the full power if Max is 0.
                double num = 0.0;
                foreach (ISchwelle current in p_ListeSchwellen)
                {
                    if (current.Anteilig)
                    {
                        double num2 = Math.Abs(current.Max - 0.0) < Double.Epsilon
                                          ? p_NennleistungSolargenerator_kWp
                                          : current.Max;
                        // Example, ignoring monthly reductions: bands 0–10 at 12 and 10–0 at 10
                        // with 30 kWp give 10/30 × 12 + 20/30 × 10 = 10.67 after rounding to two
                        // decimals.
                        num += (Math.Min(num2, p_NennleistungSolargenerator_kWp) - current.Min) /
                               p_NennleistungSolargenerator_kWp *
                               GetWertAusSchwelle(current, p_NennleistungSolargenerator_kWp, p_Inbetriebnahme, zusaetzlichesJahr);
                    }
                }
                result = Math.Round(num, 2);
            }
            return result;
        }

        #endregion
    }
}
