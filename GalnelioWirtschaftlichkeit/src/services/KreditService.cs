using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using Galnelio.Wirtschaftlichkeit.models;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Galnelio.Wirtschaftlichkeit.services
{
    /// <summary>
    /// Dieser Service dient der Berechnung von Werten zu einem bestimmten Kredit.
    /// </summary>
    public class KreditService
    {
        #region Felder

        /// <summary>
        /// Die statische Instanz dieses Services.
        /// </summary>
        private static KreditService s_Instance;

        #endregion Felder

        #region Konstruktoren

        /// <summary>
        /// Ein privater Konstruktor um das Singleton-Pattern dieser Klasse sicherzustellen.
        /// </summary>
        private KreditService()
        {
        }

        #endregion Konstruktoren

        #region Eigenschaften

        /// <summary>
        /// Liefert die einzige Instanz auf diesen KreditService.
        /// Es handelt sich also um einen Singleton-Service.
        /// </summary>
        public static KreditService Instance
        {
            get
            {
                // Created on first access and then reused for all later calls.
                if (s_Instance == null)
                {
                    s_Instance = new KreditService();
                }
                return s_Instance;
            }
        }

        #endregion Eigenschaften

        #region Methoden

        /// <summary>
        /// Konvertiert ein Array mit Monatswerten in ein Array mit Jahreswerten.
        /// </summary>
        /// <param name="p_Monatswerte">Die Monatswerte des Kredits.</param>
        /// <param name="p_BetrachtungszeitsraumInJahren">Der Betrachtungszeitraum in Jahren.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_Inbetriebnahmemonat">Das Jahr und der Monat der Inbetriebnahme.</param>
        /// <returns>Die Jahreswerte.</returns>
        public double[] KonvertiereMonatswerteInJahreswerte(double[] p_Monatswerte, int p_BetrachtungszeitsraumInJahren, int p_KreditLaufzeitInJahren, int p_Inbetriebnahmemonat)
        {
            var l_Jahreswerte = new List<double>();
            // One value per year of the observation period, even for years after the loan has
            // ended. Those years come out as 0.
            for (int l_Jahr = 0; l_Jahr < p_BetrachtungszeitsraumInJahren; l_Jahr++)
            {
                double l_Wert = 0;
                // First and last loan month of this calendar year. Example: start month 4 gives
                // loan months -3 to 8 for year 0, so only indices 0 to 8 count (April to
                // December). Year 1 then covers indices 9 to 20.
                var l_Monat = l_Jahr * 12 - p_Inbetriebnahmemonat + 1;
                while (l_Monat <= (l_Jahr + 1) * 12 - p_Inbetriebnahmemonat)
                {
                    // Skips months before the loan starts and after its term, so they add 0
                    // instead of reading outside the month array. Both comparisons are always
                    // evaluated.
                    if (l_Monat >= 0 & l_Monat < p_KreditLaufzeitInJahren * 12)
                    {
                        l_Wert += p_Monatswerte[l_Monat];
                    }
                    l_Monat++;
                }
                l_Jahreswerte.Add(l_Wert);
            }
            return l_Jahreswerte.ToArray();
        }

        /// <summary>
        /// Berechnet die Annuität.
        /// </summary>
        /// <param name="p_Restschuld">Der Kreditstand.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Der Kreditzinssatz in Prozent.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Anzahl der tilgungsfreien Jahre.</param>
        /// <returns>Die Annuität.</returns>
        public double BerechneAnnuitaetBeiMonatlicherTilgung(double p_Restschuld, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditTilgungsfreieJahre)
        {
            // The payments-per-year value passed here sets both the rate per period and the number
            // of periods. 12 means monthly payments.
            return BerechneAnnuitaet(p_Restschuld, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditTilgungsfreieJahre, p_Zeitabschnitt: 12);
        }

        /// <summary>
        /// Berechnet die Annuität.
        /// </summary>
        /// <param name="p_Restschuld">Der Kreditstand.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Der Kreditzinssatz in Prozent.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Anzahl der tilgungsfreien Jahre.</param>
        /// <returns>Die Annuität.</returns>
        public double BerechneAnnuitaetBeiQuartalsweiserTilgung(double p_Restschuld, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditTilgungsfreieJahre)
        {
            return BerechneAnnuitaet(p_Restschuld, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditTilgungsfreieJahre, p_Zeitabschnitt: 4);
        }

        /// <summary>
        /// Berechnet die Annuität.
        /// </summary>
        /// <param name="p_Restschuld">Der Kreditstand.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Der Kreditzinssatz in Prozent.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Anzahl der tilgungsfreien Jahre.</param>
        /// <returns>Die Annuität.</returns>
        public double BerechneAnnuitaetBeiHalbjaehrlicherTilgung(double p_Restschuld, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditTilgungsfreieJahre)
        {
            return BerechneAnnuitaet(p_Restschuld, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditTilgungsfreieJahre, p_Zeitabschnitt: 2);
        }

        /// <summary>
        /// Berechnet die Annuität.
        /// </summary>
        /// <param name="p_Restschuld">Der Kreditstand.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Der Kreditzinssatz in Prozent.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Anzahl der tilgungsfreien Jahre.</param>
        /// <returns>Die Annuität.</returns>
        public double BerechneAnnuitaetBeiJaehrlicherTilgung(double p_Restschuld, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditTilgungsfreieJahre)
        {
            return BerechneAnnuitaet(p_Restschuld, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditTilgungsfreieJahre, p_Zeitabschnitt: 1);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Annuitätendarlehens.
        /// </summary>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneAnnuitaetendarlehen(IKreditDefinition p_KreditDefinition)
        {
            if (p_KreditDefinition == null)
            {
                throw new ArgumentNullException("p_KreditDefinition");
            }

            return BerechneKredit(Kreditart.Annuitaetendarlehen, p_KreditDefinition.Kredithoehe, p_KreditDefinition.LaufzeitInJahren, p_KreditDefinition.ZinssatzInProzent, p_KreditDefinition.ZinsbindungInJahre, p_KreditDefinition.ZinssatzNachZinsbindungInProzent, p_KreditDefinition.TilgungsfreieJahre, p_KreditDefinition.Tilgungsfrequenz, p_KreditDefinition.Startmonat);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Ratenkredits.
        /// </summary>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneRatenkredit(IKreditDefinition p_KreditDefinition)
        {
            if (p_KreditDefinition == null)
            {
                throw new ArgumentNullException("p_KreditDefinition");
            }

            return BerechneKredit(Kreditart.Ratenkredit, p_KreditDefinition.Kredithoehe, p_KreditDefinition.LaufzeitInJahren, p_KreditDefinition.ZinssatzInProzent, p_KreditDefinition.ZinsbindungInJahre, p_KreditDefinition.ZinssatzNachZinsbindungInProzent, p_KreditDefinition.TilgungsfreieJahre, p_KreditDefinition.Tilgungsfrequenz, p_KreditDefinition.Startmonat);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Annuitätendarlehens.
        /// </summary>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_KreditLaufzeitInJahren">Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Zinssatz in Prozent vor Zinsbindung.</param>
        /// <param name="p_KreditZinsbindungInJahre">Zinsbindung in Jahren.</param>
        /// <param name="p_KreditZinssatzNachZinsbindungInProzent">Zinssatz in Prozent nach Zinsbindung.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Tilgungsfreie Jahre vom Beginn an.</param>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneAnnuitaetendarlehen(double p_Kredithoehe, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditZinsbindungInJahre, double p_KreditZinssatzNachZinsbindungInProzent, int p_KreditTilgungsfreieJahre)
        {
            // This overload always uses monthly payments and a start in month 1.
            return BerechneKredit(Kreditart.Annuitaetendarlehen, p_Kredithoehe, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditZinsbindungInJahre, p_KreditZinssatzNachZinsbindungInProzent, p_KreditTilgungsfreieJahre, Konverter.Typ.Tilgungsfrequenz.Monatlich, 1);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Ratenkredits.
        /// </summary>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_KreditLaufzeitInJahren">Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Zinssatz in Prozent vor Zinsbindung.</param>
        /// <param name="p_KreditZinsbindungInJahre">Zinsbindung in Jahren.</param>
        /// <param name="p_KreditZinssatzNachZinsbindungInProzent">Zinssatz in Prozent nach Zinsbindung.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Tilgungsfreie Jahre vom Beginn an.</param>
        /// <param name="p_Tilgungsfrequenz">Die Tilgungsfrequenz.</param>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneRatenkredit(double p_Kredithoehe, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditZinsbindungInJahre, double p_KreditZinssatzNachZinsbindungInProzent, int p_KreditTilgungsfreieJahre, Konverter.Typ.Tilgungsfrequenz p_Tilgungsfrequenz)
        {
            // This overload always starts in month 1.
            return BerechneKredit(Kreditart.Ratenkredit, p_Kredithoehe, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditZinsbindungInJahre, p_KreditZinssatzNachZinsbindungInProzent, p_KreditTilgungsfreieJahre, p_Tilgungsfrequenz, 1);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Annuitätendarlehens.
        /// </summary>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_KreditLaufzeitInJahren">Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Zinssatz in Prozent vor Zinsbindung.</param>
        /// <param name="p_KreditZinsbindungInJahre">Zinsbindung in Jahren.</param>
        /// <param name="p_KreditZinssatzNachZinsbindungInProzent">Zinssatz in Prozent nach Zinsbindung.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Tilgungsfreie Jahre vom Beginn an.</param>
        /// <param name="p_Tilgungsfrequenz">Die Tilgungsfrequenz.</param>
        /// <param name="p_Startmonat">Der erste Monat im Kreditbetrachtungszeitraum.</param>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneAnnuitaetendarlehen(double p_Kredithoehe, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditZinsbindungInJahre, double p_KreditZinssatzNachZinsbindungInProzent, int p_KreditTilgungsfreieJahre, Konverter.Typ.Tilgungsfrequenz p_Tilgungsfrequenz, int p_Startmonat)
        {
            return BerechneKredit(Kreditart.Annuitaetendarlehen, p_Kredithoehe, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditZinsbindungInJahre, p_KreditZinssatzNachZinsbindungInProzent, p_KreditTilgungsfreieJahre, p_Tilgungsfrequenz, p_Startmonat);
        }

        /// <summary>
        /// Berechnet die Kredit-Monatsraten eines Ratenkredits.
        /// </summary>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_KreditLaufzeitInJahren">Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Zinssatz in Prozent vor Zinsbindung.</param>
        /// <param name="p_KreditZinsbindungInJahre">Zinsbindung in Jahren.</param>
        /// <param name="p_KreditZinssatzNachZinsbindungInProzent">Zinssatz in Prozent nach Zinsbindung.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Tilgungsfreie Jahre vom Beginn an.</param>
        /// <param name="p_Tilgungsfrequenz">Die Tilgungsfrequenz.</param>
        /// <param name="p_Startmonat">Der erste Monat im Kreditbetrachtungszeitraum.</param>
        /// <returns>Die Monatsraten.</returns>
        public IKreditMonatswerte BerechneRatenkredit(double p_Kredithoehe, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditZinsbindungInJahre, double p_KreditZinssatzNachZinsbindungInProzent, int p_KreditTilgungsfreieJahre, Konverter.Typ.Tilgungsfrequenz p_Tilgungsfrequenz, int p_Startmonat)
        {
            return BerechneKredit(Kreditart.Ratenkredit, p_Kredithoehe, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditZinsbindungInJahre, p_KreditZinssatzNachZinsbindungInProzent, p_KreditTilgungsfreieJahre, p_Tilgungsfrequenz, p_Startmonat);
        }

        /// <summary>
        /// Erstellt ein leeres neues Objekt vom Typ IKreditMonatswerte entsprechend der angegebenen Kreditart.
        /// </summary>
        /// <param name="p_Kreditart">Die Kreditart.</param>
        /// <returns>Das erstellte Kreditobjekt.</returns>
        private static IKreditMonatswerte CreateEmptyKredit(Kreditart p_Kreditart)
        {
            switch (p_Kreditart)
            {
                case Kreditart.Annuitaetendarlehen:
                    // Only the object is created here. Its month arrays are not allocated, which
                    // fits a loan with no term.
                    return new Annuitaetendarlehen();

                case Kreditart.Ratenkredit:
                    return new Ratenkredit();

                default:
                    return null;
            }
        }

        /// <summary>
        /// Erstellt ein leeres neues Objekt vom Typ IKreditMonatswerte entsprechend der angegebenen Kreditart.
        /// Und das in betracht liegende Array wird bereits alloziert vorgehalten.
        /// </summary>
        /// <param name="p_Kreditart">Die Kreditart.</param>
        /// <param name="p_AnzahlMonatsraten">Die Anzahl an Monatsraten.</param>
        /// <returns>Das erstellte Kreditobjekt.</returns>
        private static IKreditMonatswerte CreateEmptyKredit(Kreditart p_Kreditart, int p_AnzahlMonatsraten)
        {
            switch (p_Kreditart)
            {
                case Kreditart.Annuitaetendarlehen:
                    // Allocates the month arrays with the given length. All later indexing up to
                    // that count depends on this.
                    return new Annuitaetendarlehen(p_AnzahlMonatsraten);

                case Kreditart.Ratenkredit:
                    return new Ratenkredit(p_AnzahlMonatsraten);

                default:
                    return null;
            }
        }

        /// <summary>
        /// Berechnet die Anzahl der Monatsraten anhand der Laufzeit in Jahren.
        /// </summary>
        /// <param name="p_LaufzeitInJahren">Die Laufzeit in Jahren</param>
        /// <returns>Die berechnete Anzahl der Monatsraten.</returns>
        public static int BerechneAnzahlMonatsraten(int p_LaufzeitInJahren)
        {
            // Example: 25 years gives 300 monthly entries. Every per-month array of a loan has
            // this length.
            return 12 * p_LaufzeitInJahren;
        }

        /// <summary>
        /// Liefert true wenn der monatsindex ein Tilgungsmonat ist.
        /// </summary>
        /// <param name="p_MonatsIndex">Der Index des Monats.</param>
        /// <param name="p_Tilgungsfrequenz">Die Tilgungsfrequenz des Kredits.</param>
        /// <param name="p_Startmonat">Der Startmonat.</param>
        /// <returns>True wenn der Monat ein Tilgungsmonat ist, ansonsten false.</returns>
        internal static bool IstMonatEinTilgungsMonat(int p_MonatsIndex, Tilgungsfrequenz p_Tilgungsfrequenz, int p_Startmonat)
        {
            // A missing frequency means the loan has no payment months at all.
            if (p_Tilgungsfrequenz == null)
            {
                return false;
            }

            // Monthly loans pay every month, so no start-month lookup is needed.
            if (p_Tilgungsfrequenz == Tilgungsfrequenz.Monatlich)
            {
                return true;
            }

            // Position of the month within a loan year, counted from the start month (0 = start
            // month). The cases below map the start month so that payments fall on fixed calendar
            // months.
            var l_RelativerMonatsIndex = p_MonatsIndex % 12;

            if (p_Tilgungsfrequenz == Tilgungsfrequenz.Vierteljaehrlich)
            {
                switch (p_Startmonat)
                {
                    case 1:
                    case 4:
                    case 7:
                    case 10:
                        // Start in the first month of a calendar quarter: payments fall on every
                        // third month, beginning with the third loan month (index 2).
                        return l_RelativerMonatsIndex == 2 || l_RelativerMonatsIndex == 5 || l_RelativerMonatsIndex == 8 || l_RelativerMonatsIndex == 11;

                    case 2:
                    case 5:
                    case 8:
                    case 11:
                        // Start in the second month of a quarter: the pattern shifts by one, so
                        // the first loan month (index 0) is already a payment month.
                        return l_RelativerMonatsIndex == 3 || l_RelativerMonatsIndex == 6 || l_RelativerMonatsIndex == 9 || l_RelativerMonatsIndex == 0;

                    case 3:
                    case 6:
                    case 9:
                    case 12:
                        return l_RelativerMonatsIndex == 4 || l_RelativerMonatsIndex == 7 || l_RelativerMonatsIndex == 10 || l_RelativerMonatsIndex == 1;
                }

                return false;
            }

            if (p_Tilgungsfrequenz == Tilgungsfrequenz.Halbjaehrlich)
            {
                switch (p_Startmonat)
                {
                    case 1:
                    case 7:
                        // Half-yearly patterns follow the same rule. The first payment falls in
                        // the sixth month counted from the start month, then every six months,
                        // wrapping around with the modulo.
                        return l_RelativerMonatsIndex == 5 || l_RelativerMonatsIndex == 11;

                    case 2:
                    case 8:
                        return l_RelativerMonatsIndex == 6 || l_RelativerMonatsIndex == 0;

                    case 3:
                    case 9:
                        return l_RelativerMonatsIndex == 7 || l_RelativerMonatsIndex == 1;

                    case 4:
                    case 10:
                        return l_RelativerMonatsIndex == 8 || l_RelativerMonatsIndex == 2;

                    case 5:
                    case 11:
                        return l_RelativerMonatsIndex == 9 || l_RelativerMonatsIndex == 3;

                    case 6:
                    case 12:
                        return l_RelativerMonatsIndex == 10 || l_RelativerMonatsIndex == 4;
                }

                return false;
            }

            if (p_Tilgungsfrequenz == Tilgungsfrequenz.Jaehrlich)
            {
                var l_StartmonatIndex = p_Startmonat;
                switch (l_StartmonatIndex)
                {
                    case 1:
                        // Yearly: a start in month 1 pays in loan month 12 (index 11). Any later
                        // start month m pays at index m - 2, the same calendar month each year.
                        return l_RelativerMonatsIndex == 12 - 1;

                    case 2:
                        return l_RelativerMonatsIndex == 1 - 1;

                    case 3:
                        return l_RelativerMonatsIndex == 2 - 1;

                    case 4:
                        return l_RelativerMonatsIndex == 3 - 1;

                    case 5:
                        return l_RelativerMonatsIndex == 4 - 1;

                    case 6:
                        return l_RelativerMonatsIndex == 5 - 1;

                    case 7:
                        return l_RelativerMonatsIndex == 6 - 1;

                    case 8:
                        return l_RelativerMonatsIndex == 7 - 1;

                    case 9:
                        return l_RelativerMonatsIndex == 8 - 1;

                    case 10:
                        return l_RelativerMonatsIndex == 9 - 1;

                    case 11:
                        return l_RelativerMonatsIndex == 10 - 1;

                    case 12:
                        return l_RelativerMonatsIndex == 11 - 1;
                }
            }

            return false;
        }

        /// <summary>
        /// Berechnet den Kredit. Kredit kümmert sich um das gesamte Kredit-Handling.
        /// </summary>
        /// <param name="p_Kreditart">Die Kreditart.</param>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_KreditLaufzeitInJahren">Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Zinssatz in Prozent vor Zinsbindung.</param>
        /// <param name="p_KreditZinsbindungInJahre">Zinsbindung in Jahren.</param>
        /// <param name="p_KreditZinssatzNachZinsbindungInProzent">Zinssatz in Prozent nach Zinsbindung.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Tilgungsfreie Jahre vom Beginn an.</param>
        /// <param name="p_Tilgungsfrequenz">Die Tilgungsfrequenz.</param>
        /// <param name="p_Startmonat">Der erste Monat im Kreditbetrachtungszeitraum.</param>
        /// <returns>Die Monatsraten.</returns>
        internal static IKreditMonatswerte BerechneKredit(Kreditart p_Kreditart, double p_Kredithoehe, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditZinsbindungInJahre, double p_KreditZinssatzNachZinsbindungInProzent, int p_KreditTilgungsfreieJahre, Konverter.Typ.Tilgungsfrequenz p_Tilgungsfrequenz, int p_Startmonat)
        {
            var l_AnzahlMonatsraten = 0;
            IKreditMonatswerte l_KreditMonatswerte;

            var l_AnzahlMonateTilgungsfrei = 0;
            var l_AnzahlMonateZinsbindung = 0;
            var l_Zeitabschnitt = 0;
            var l_ZinsrateTilgungsfrei = 0.0;
            var l_Annuitaet = 0.0;
            var l_AnnuitaetNachZinsbindung = 0.0;

            // Rejects a start month outside 1 to 12 before anything else. Every payment-month
            // lookup below maps the start month through fixed cases, so any other value would
            // match no payment month at all.
            if (p_Startmonat < 1 | p_Startmonat > 12)
            {
                throw new ArgumentOutOfRangeException("p_Startmonat", p_Startmonat, string.Format("Der Startmonat muss zwischen {0} und {1} sein.", 1, 12));
            }

            // With no term, the result is built without allocated month arrays. With a term but no
            // principal (next check), the arrays are allocated but none are filled in.
            if (p_KreditLaufzeitInJahren <= 0)
            {
                return CreateEmptyKredit(p_Kreditart);
            }

            l_AnzahlMonatsraten = BerechneAnzahlMonatsraten(p_KreditLaufzeitInJahren);

            if (p_Kredithoehe <= 0)
            {
                return CreateEmptyKredit(p_Kreditart, l_AnzahlMonatsraten);
            }

            l_KreditMonatswerte = CreateEmptyKredit(p_Kreditart, l_AnzahlMonatsraten);

            l_AnzahlMonateTilgungsfrei = BerechneAnzahlMonatsraten(p_KreditTilgungsfreieJahre);
            l_AnzahlMonateZinsbindung = BerechneAnzahlMonatsraten(p_KreditZinsbindungInJahre);

            // Number of payments per year. It stays 1 for yearly and for any frequency not listed.
            // It divides every rate and scales the annuity term.
            l_Zeitabschnitt = 1;
            if (p_Tilgungsfrequenz == Tilgungsfrequenz.Monatlich)
            {
                l_Zeitabschnitt = 12;
            }
            else if (p_Tilgungsfrequenz == Tilgungsfrequenz.Vierteljaehrlich)
            {
                l_Zeitabschnitt = 4;
            }
            else if (p_Tilgungsfrequenz == Tilgungsfrequenz.Halbjaehrlich)
            {
                l_Zeitabschnitt = 2;
            }

            // Interest-only payment during the repayment-free period. It is based on the full
            // principal because nothing is repaid before that period ends. Example: 120000 at 3 %
            // quarterly gives 120000 * 0.03 / 4 = 900 per payment.
            l_ZinsrateTilgungsfrei = p_Kredithoehe * (p_KreditZinssatzInProzent / 100) / l_Zeitabschnitt;
            // This annuity covers only the years after the repayment-free period, so repayment
            // starts when that period ends. It is used only up to the end of the fixed-rate
            // period.
            l_Annuitaet = BerechneAnnuitaet(p_Kredithoehe, p_KreditLaufzeitInJahren, p_KreditZinssatzInProzent, p_KreditTilgungsfreieJahre, l_Zeitabschnitt);
            // A negative value marks the follow-up annuity as not yet computed. It is filled in
            // lazily at the first payment month after the fixed-rate period, once that month's
            // balance is known.
            l_AnnuitaetNachZinsbindung = -1;

            for (int l_MonatsIndex = 0; l_MonatsIndex < l_AnzahlMonatsraten; l_MonatsIndex++)
            {
                // Balance at the start of the month. It is the previous balance minus the previous
                // month's repayment, so months without a payment carry the balance forward
                // unchanged.
                l_KreditMonatswerte.Darlehensstand[l_MonatsIndex] = l_MonatsIndex != 0 ? l_KreditMonatswerte.Darlehensstand[l_MonatsIndex - 1] - l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex - 1] : p_Kredithoehe;

                // Non-payment months get all zeros but keep their balance. This is why yearly
                // values summed later contain only the actual payment months.
                if (!IstMonatEinTilgungsMonat(l_MonatsIndex, p_Tilgungsfrequenz, p_Startmonat))
                {
                    l_KreditMonatswerte.Annuitaet[l_MonatsIndex] = 0;
                    l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex] = 0;
                    l_KreditMonatswerte.Zinszahlung[l_MonatsIndex] = 0;
                    continue;
                }

                switch (p_Kreditart)
                {
                    case Kreditart.Annuitaetendarlehen:
                        // The three phases are tested in this order: repayment-free, then
                        // fixed-rate, then follow-up rate. If the repayment-free period reaches
                        // past the fixed-rate period, the repayment-free branch wins.
                        if (l_MonatsIndex < l_AnzahlMonateTilgungsfrei)
                        {
                            l_KreditMonatswerte.Annuitaet[l_MonatsIndex] = l_ZinsrateTilgungsfrei;
                            l_KreditMonatswerte.Zinszahlung[l_MonatsIndex] = l_KreditMonatswerte.Annuitaet[l_MonatsIndex];
                        }
                        else if (l_MonatsIndex < l_AnzahlMonateZinsbindung)
                        {
                            l_KreditMonatswerte.Annuitaet[l_MonatsIndex] = l_Annuitaet;
                            // Interest on the current balance for one payment period. The
                            // repayment is whatever is left of the annuity after this interest, so
                            // it grows as the balance falls.
                            l_KreditMonatswerte.Zinszahlung[l_MonatsIndex] = l_KreditMonatswerte.Darlehensstand[l_MonatsIndex] * p_KreditZinssatzInProzent / 100 / l_Zeitabschnitt;
                        }
                        else
                        {
                            if (l_AnnuitaetNachZinsbindung < 0)
                            {
                                // Recomputed only once from the balance on the first payment month
                                // of the follow-up phase. It uses the remaining years, the
                                // follow-up rate and no repayment-free years, so the follow-up
                                // payments stay constant.
                                l_AnnuitaetNachZinsbindung = BerechneAnnuitaet(l_KreditMonatswerte.Darlehensstand[l_MonatsIndex], p_KreditLaufzeitInJahren - p_KreditZinsbindungInJahre, p_KreditZinssatzNachZinsbindungInProzent, 0, l_Zeitabschnitt);
                            }

                            l_KreditMonatswerte.Annuitaet[l_MonatsIndex] = l_AnnuitaetNachZinsbindung;
                            l_KreditMonatswerte.Zinszahlung[l_MonatsIndex] = l_KreditMonatswerte.Darlehensstand[l_MonatsIndex] * p_KreditZinssatzNachZinsbindungInProzent / 100 / l_Zeitabschnitt;
                        }

                        // For an annuity loan the repayment is derived from payment minus
                        // interest. The Ratenkredit branch derives it the other way round.
                        l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex] = l_KreditMonatswerte.Annuitaet[l_MonatsIndex] - l_KreditMonatswerte.Zinszahlung[l_MonatsIndex];
                        break;

                    case Kreditart.Ratenkredit:
                        // No repayment during the repayment-free months. The second condition
                        // avoids a division by zero or a negative count when the free period
                        // covers the whole term.
                        if (l_MonatsIndex < l_AnzahlMonateTilgungsfrei || l_AnzahlMonatsraten - l_AnzahlMonateTilgungsfrei <= 0)
                        {
                            l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex] = 0;
                        }
                        else
                        {
                            // Equal repayments spread over the months after the free period,
                            // scaled to the months one payment covers. Example: 120000 over 10
                            // years with 2 free years gives 96 months and 1250 per month. A
                            // frequency covering 3 months gives 3750 per payment.
                            l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex] = p_Kredithoehe / (l_AnzahlMonatsraten - l_AnzahlMonateTilgungsfrei) * p_Tilgungsfrequenz.MonateBisNaechsteZahlung;
                        }

                        // The first rate is used up to, but not including, the month whose index
                        // equals the fixed-rate month count. This is the same boundary as in the
                        // annuity branch, which switches at that index.
                        l_KreditMonatswerte.Zinszahlung[l_MonatsIndex] = l_KreditMonatswerte.Darlehensstand[l_MonatsIndex] * ((l_MonatsIndex < l_AnzahlMonateZinsbindung ? p_KreditZinssatzInProzent : p_KreditZinssatzNachZinsbindungInProzent) / 100) / l_Zeitabschnitt;
                        // For an installment loan the payment is the fixed repayment plus falling
                        // interest, so it decreases over time.
                        l_KreditMonatswerte.Annuitaet[l_MonatsIndex] = l_KreditMonatswerte.TilgungsRaten[l_MonatsIndex] + l_KreditMonatswerte.Zinszahlung[l_MonatsIndex];
                        break;
                }
            }

            // Needs the repayments of every month, so it must run after the loop has finished.
            BerechneKummulierteWerteUndRestschuld(p_Kredithoehe, l_AnzahlMonatsraten, l_KreditMonatswerte);

            return l_KreditMonatswerte;
        }

        /// <summary>
        /// Berechnet die kumulierten und die Restschuld-Werte.
        /// </summary>
        /// <param name="p_Kredithoehe">Die Kredithöhe.</param>
        /// <param name="p_AnzahlMonatsraten">Die Anzahl an Monatsraten.</param>
        /// <param name="p_KreditMonatswerte">Der Kredit dessen Werte berechnet werden.</param>
        private static void BerechneKummulierteWerteUndRestschuld(double p_Kredithoehe, int p_AnzahlMonatsraten, IKreditMonatswerte p_KreditMonatswerte)
        {
            for (int l_MonatsIndex = 0; l_MonatsIndex < p_AnzahlMonatsraten; l_MonatsIndex++)
            {
                if (l_MonatsIndex != 0)
                {
                    // Remaining debt after this month's repayment. It is therefore one step ahead
                    // of Darlehensstand for the same index.
                    p_KreditMonatswerte.Restschuld[l_MonatsIndex] = p_KreditMonatswerte.Restschuld[l_MonatsIndex - 1] - p_KreditMonatswerte.TilgungsRaten[l_MonatsIndex];
                    p_KreditMonatswerte.ZinsenUndTilgung[l_MonatsIndex] = p_KreditMonatswerte.Zinszahlung[l_MonatsIndex] + p_KreditMonatswerte.TilgungsRaten[l_MonatsIndex];
                    continue;
                }

                // Month 0 seeds the running totals from the principal. The second loop relies on
                // these seeds being set first.
                p_KreditMonatswerte.ZinszahlungKumuliert[0] = p_KreditMonatswerte.Zinszahlung[0];
                p_KreditMonatswerte.Restschuld[0] = p_Kredithoehe - p_KreditMonatswerte.TilgungsRaten[0];
                p_KreditMonatswerte.TilgungsRatenKumuliert[0] = p_KreditMonatswerte.TilgungsRaten[0];
                p_KreditMonatswerte.ZinsenUndTilgung[0] = p_KreditMonatswerte.Zinszahlung[0] + p_KreditMonatswerte.TilgungsRaten[0];
            }

            // Running sums start at 1 because index 0 was seeded above. Each total therefore
            // includes the current month.
            for (int l_MonatsIndex = 1; l_MonatsIndex < p_AnzahlMonatsraten; l_MonatsIndex++)
            {
                p_KreditMonatswerte.ZinszahlungKumuliert[l_MonatsIndex] = p_KreditMonatswerte.ZinszahlungKumuliert[l_MonatsIndex - 1] + p_KreditMonatswerte.Zinszahlung[l_MonatsIndex];
                p_KreditMonatswerte.TilgungsRatenKumuliert[l_MonatsIndex] = p_KreditMonatswerte.TilgungsRatenKumuliert[l_MonatsIndex - 1] + p_KreditMonatswerte.TilgungsRaten[l_MonatsIndex];
            }
        }

        /// <summary>
        /// Berechnet die Annuität.
        /// </summary>
        /// <param name="p_Restschuld">Der Kreditstand.</param>
        /// <param name="p_KreditLaufzeitInJahren">Die Laufzeit des Kredits in Jahren.</param>
        /// <param name="p_KreditZinssatzInProzent">Der Kreditzinssatz in Prozent.</param>
        /// <param name="p_KreditTilgungsfreieJahre">Anzahl der tilgungsfreien Jahre.</param>
        /// <param name="p_Zeitabschnitt">Abschnitt im Zeitverlauf.</param>
        /// <returns>Die Annuität.</returns>
        private static double BerechneAnnuitaet(double p_Restschuld, int p_KreditLaufzeitInJahren, double p_KreditZinssatzInProzent, int p_KreditTilgungsfreieJahre, int p_Zeitabschnitt = 1)
        {
            int n;
            double annuitaet;

            // Number of payments over which the debt is repaid. Example: 10 years, 2 free years,
            // quarterly gives (10 - 2) * 4 = 32. If this is zero, the double divisions below yield
            // infinity or NaN rather than an exception.
            n = (p_KreditLaufzeitInJahren - p_KreditTilgungsfreieJahre) * p_Zeitabschnitt;

            // At a rate of zero the annuity formula divides zero by zero, so the debt is simply
            // split evenly across the payments.
            if (Math.Abs(p_KreditZinssatzInProzent - 0) < double.Epsilon)
            {
                return p_Restschuld / n;
            }

            double q;
            q = p_KreditZinssatzInProzent / 100 / p_Zeitabschnitt;
            var qN = Math.Pow(1 + q, n);
            // Annuity formula A = K * q * (1+q)^n / ((1+q)^n - 1), with q as the rate per payment
            // period. Example: 120000 at 3 %, monthly, 10 years gives q = 0.0025, n = 120, (1+q)^n
            // ≈ 1.3494, A ≈ 1158.6.
            annuitaet = p_Restschuld * (q * qN) / (qN - 1);

            return annuitaet;
        }

        #endregion Methoden
    }
}
