/*
 * Splits a plant's produced energy, in percent, between self-consumption, grid feed-in and direct
 * marketing. The feed-in cap comes from threshold lists keyed by plant type, rated power and
 * commissioning date, and applies only from the list's effective date on. The array overload links
 * the two steps: it gets one cap per year and then splits each year with the two-argument
 * overload. One lazily created shared instance serves all callers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.services
{
    public class MarktintegrationsmodelService : IMarktintegrationsmodelService
    {
        /// <summary>
        /// Holds the shared instance; it stays null until Instance is first read.
        /// </summary>
        private static MarktintegrationsmodelService s_Instance;

        #region Constructor / Singleton
            private MarktintegrationsmodelService() { }

            public static MarktintegrationsmodelService Instance
            {
                get { return s_Instance ?? (s_Instance = new MarktintegrationsmodelService()); }
            }

        #endregion

        /// <summary>
        /// Returns 100, meaning no cap, when the list is null or empty or the rated power is zero
        /// or negative; otherwise the value comes from SchwelleList.BerechneWertAusSchwellenListe.
        /// </summary>
        public double GetQuoteDerMaximalGesetzlichGefoerdertenEnergieInProzent(IAnlagentyp p_anlagentyp, List<ISchwelle> p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp) {
            if(p_ListeSchwelleMaximaleFoerderquote == null) {
                return 100;
            }
            if(p_ListeSchwelleMaximaleFoerderquote.Count <= 0) {
                return 100;
            }
            if(p_NennleistungSolargenerator_kWp <= 0) {
                return 100;
            }
            return SchwelleList.BerechneWertAusSchwellenListe(p_anlagentyp, p_ListeSchwelleMaximaleFoerderquote, p_NennleistungSolargenerator_kWp, p_Inbetriebnahme);
        }

        /// <summary>
        /// Gives one entry per year, numbered from 0, so a period of zero or less gives an empty
        /// array.
        /// </summary>
        public double[] GetQuotenDerMaximalGesetzlichGefoerdertenEnergieInProzent(IAnlagentyp p_anlagentyp, ISchwelleList p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp, int p_BetrachtungszeitsraumInJahren) {
            List<double> l_Quoten = new List<double>();
            for(int l_Zeitraum = 0; l_Zeitraum < p_BetrachtungszeitsraumInJahren; l_Zeitraum++) {
                // A year whose start, the commissioning date shifted by the year index, lies
                // before the list's effective date gets 100. Later years call the single-value
                // method with the unshifted date, so all of them get the same quota. The cast
                // requires the ISchwelleList object to actually be a List<ISchwelle>.
                l_Quoten.Add(p_Inbetriebnahme.Date.AddYears(l_Zeitraum) < p_ListeSchwelleMaximaleFoerderquote.DatumDesInkrafttretens ? 100 : this.GetQuoteDerMaximalGesetzlichGefoerdertenEnergieInProzent(p_anlagentyp, (List<ISchwelle>)p_ListeSchwelleMaximaleFoerderquote, p_Inbetriebnahme, p_NennleistungSolargenerator_kWp));
            }

            return l_Quoten.ToArray();
        }

        /// <summary>
        /// Negative self-consumption becomes 0 and the feed-in cap is clamped to 0..100 before one
        /// of the branches below is chosen.
        /// </summary>
        public IProzentualeVerteilungDerProduziertenEnergie CalcProzentualeVerteilungDerProduziertenEnergie(double p_MaximalquoteFuerNetzeinspeisungInProzent, double p_EigenverbrauchsAnteilInProzent) {
            if(p_EigenverbrauchsAnteilInProzent < 0) {
                p_EigenverbrauchsAnteilInProzent = 0;
            }
            if(p_MaximalquoteFuerNetzeinspeisungInProzent < 0) {
                p_MaximalquoteFuerNetzeinspeisungInProzent = 0;
            }
            if(p_MaximalquoteFuerNetzeinspeisungInProzent > 100) {
                p_MaximalquoteFuerNetzeinspeisungInProzent = 100;
            }

            IProzentualeVerteilungDerProduziertenEnergie l_Result = new ProzentualeVerteilungDerProduziertenEnergie();

            //Die gesamte Energie wird selbst verbraucht
            if(p_EigenverbrauchsAnteilInProzent >= 100) {
                l_Result.EigenverbrauchInProzent = 100;
            }

            //Keine Netzeinspeisung möglich: Rest der Direktvermarktung zuführen
            else if(p_MaximalquoteFuerNetzeinspeisungInProzent <= 0) {
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent;
                l_Result.DirektvermarktungInProzent = 100 - p_EigenverbrauchsAnteilInProzent;
            }

            //Netzeinspeisung ist der begrenzende Faktor
            else if(p_EigenverbrauchsAnteilInProzent <= 0) {
                l_Result.NetzeinspeisungInProzent = p_MaximalquoteFuerNetzeinspeisungInProzent;
                l_Result.DirektvermarktungInProzent = 100 - p_MaximalquoteFuerNetzeinspeisungInProzent;
            }

            else if(p_EigenverbrauchsAnteilInProzent >= 100 - p_MaximalquoteFuerNetzeinspeisungInProzent) {
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent;
                l_Result.NetzeinspeisungInProzent = 100 - p_EigenverbrauchsAnteilInProzent;
            }

            else {
                // Example: self-consumption 30, cap 50 gives 30 self-consumption, 50 feed-in and
                // 20 direct marketing.
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent;
                l_Result.NetzeinspeisungInProzent = p_MaximalquoteFuerNetzeinspeisungInProzent;
                l_Result.DirektvermarktungInProzent = 100 - p_MaximalquoteFuerNetzeinspeisungInProzent - p_EigenverbrauchsAnteilInProzent;
            }

            return l_Result;
        }

        /// <summary>
        /// Unlike the two-argument overload, this one clamps no input.
        /// </summary>
        public IProzentualeVerteilungDerProduziertenEnergie CalcProzentualeVerteilungDerProduziertenEnergie(double p_MaximalquoteFuerNetzeinspeisungInProzent, double p_EigenverbrauchsAnteilInProzent, double p_DirektvermarktungsAnteilInProzent) {
            IProzentualeVerteilungDerProduziertenEnergie l_Result = new ProzentualeVerteilungDerProduziertenEnergie();
            double l_Resterzeugung;
            double l_TmpRest;

            //Anspruch noch nicht vollständig verteilt
            if((p_MaximalquoteFuerNetzeinspeisungInProzent + p_DirektvermarktungsAnteilInProzent + p_EigenverbrauchsAnteilInProzent) < 100) {
                // The passed direct-marketing share is ignored here and replaced by whatever is
                // left. Example: cap 40, self-consumption 20, direct 10 gives direct marketing 40.
                l_Resterzeugung = 100 - p_MaximalquoteFuerNetzeinspeisungInProzent - p_EigenverbrauchsAnteilInProzent;

                l_Result.NetzeinspeisungInProzent = p_MaximalquoteFuerNetzeinspeisungInProzent;
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent;

                //Rest der bisher nicht abgenommenen Energie der Direktvermarktung zuführen
                l_Result.DirektvermarktungInProzent = l_Resterzeugung;

                return l_Result;
            }

            //Netzeinspeisung erhält den Rest nach Direktvermarktung und Eigenverbrauch
            l_Resterzeugung = 100 - p_DirektvermarktungsAnteilInProzent - p_EigenverbrauchsAnteilInProzent;
            if(l_Resterzeugung >= 0) {
                l_Result.NetzeinspeisungInProzent = l_Resterzeugung;
                l_Result.DirektvermarktungInProzent = p_DirektvermarktungsAnteilInProzent;
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent;
            }
            else {
                //Überhang je zur Hälfte von Direktvermarktung und Eigenverbrauch abziehen
                l_TmpRest = Math.Abs(l_Resterzeugung / 2d);
                l_Result.NetzeinspeisungInProzent = 0;
                l_Result.DirektvermarktungInProzent = p_DirektvermarktungsAnteilInProzent - l_TmpRest;
                l_Result.EigenverbrauchInProzent = p_EigenverbrauchsAnteilInProzent - l_TmpRest;
            }

            return l_Result;
        }


        /// <summary>
        /// Each year's cap from GetQuotenDerMaximalGesetzlichGefoerdertenEnergieInProzent is split
        /// with the same self-consumption share, so the result has one entry per year.
        /// </summary>
        public IProzentualeVerteilungDerProduziertenEnergie[] CalcProzentualeVerteilungDerProduziertenEnergie(IAnlagentyp p_anlagentyp, ISchwelleList p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahmedatum, double p_NennleistungSolargenerator_kWp, int p_BetrachtungszeitsraumInJahren, double p_EigenverbrauchsAnteilInProzent) {
            return GetQuotenDerMaximalGesetzlichGefoerdertenEnergieInProzent(p_anlagentyp, p_ListeSchwelleMaximaleFoerderquote, p_Inbetriebnahmedatum, p_NennleistungSolargenerator_kWp, p_BetrachtungszeitsraumInJahren)
                .Select(p_MaxQuote => CalcProzentualeVerteilungDerProduziertenEnergie(p_MaxQuote, p_EigenverbrauchsAnteilInProzent))
                .ToArray();
        }
    }
}
