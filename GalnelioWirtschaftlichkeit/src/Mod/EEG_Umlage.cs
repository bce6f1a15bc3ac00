/*
 * Computes the EEG levy terms for self-consumed solar power: the share of the levy owed, the levy
 * rate in euros per kWh for a year, and a fixed surcharge on remuneration. The share comes from
 * ordered checks where the first match wins. The surcharge method reuses that share and applies
 * 0.003 €/kWh only when some levy is owed and the plant has at most 1000 kWp.
 */
namespace Galnelio.Wirtschaftlichkeit.Mod
{
    public class EEG_Umlage
    {
        public static double get_EEG_Umlage_Faktor(double p_Size_kWp,
            int p_indebetriebname_Jahr,
            int p_inbetriebname_Monat,
            int p_aktuelles_Jahr,
            bool p_bestehtPersonenidentitaet,
            double p_SpezifischerErtag_kWhProkWp,
            double p_EigenstromNutzung_Faktor)
        {
            // Ohne Eigenstromnutzung -> 0% Umlage
            if (p_EigenstromNutzung_Faktor <= 0)
            {
                return 0;
            }

            //1) < 10kWp
            if (p_Size_kWp < 10)
            {
                // Wenn der jährliche um den Eigenstromnutzungsfaktor bereinigte Ertrag unter 10 MWh beträgt -> 0% Umlage
                if (p_SpezifischerErtag_kWhProkWp * p_Size_kWp * p_EigenstromNutzung_Faktor / 1000 < 10)
                {
                    return 0;
                }
            }

            //2) System in Betrieb genommen vor 2014 oder in 2014 bis einschließlich Monat 7 -> 0% Umlage
            if (p_indebetriebname_Jahr < 2014 || (p_indebetriebname_Jahr == 2014 && p_inbetriebname_Monat <= 7))
            {
                return 0;
            }

            //3) Keine Personenidentität -> 100% Umlage
            if (!p_bestehtPersonenidentitaet)
            {
                return 1;
            }

            //4) Personenidentität -> Umlage nach aktuellem Jahr
            if (p_aktuelles_Jahr == 2014)
            {
                return 0.30;
            }
            else if (p_aktuelles_Jahr == 2015)
            {
                return 0.30;
            }
            else if (p_aktuelles_Jahr == 2016)
            {
                return 0.35;
            }
            else if (p_aktuelles_Jahr >= 2017)
            {
                return 0.40;
            }

            return 0;

        }

        public static decimal get_EEG_Umlage_EuroProkWh(int p_aktuelles_Jahr)
        {
            // Years before 2014 and after 2017 both fall through to the 2017 rate of 0.06880.
            if (p_aktuelles_Jahr == 2014)
            {
                return 0.06170M;
            }
            else if (p_aktuelles_Jahr == 2015)
            {
                return 0.06170M;
            }
            else if (p_aktuelles_Jahr == 2016)
            {
                return 0.06354M;
            }
            else if (p_aktuelles_Jahr == 2017)
            {
                return 0.06880M;
            }
            return 0.06880M;

        }

        public static double get_EEG_Umlage_ZuschlagAufVerguertung_EuroProkWh(double p_Size_kWp,
            int p_indebetriebname_Jahr,
            int p_inbetriebname_Monat,
            int p_aktuelles_Jahr,
            bool p_bestehtPersonenidentitaet,
            double p_SpezifischerErtag_kWhProkWp,
            double p_EigenstromNutzungs_Faktor)
        {
            if ((get_EEG_Umlage_Faktor(p_Size_kWp, p_indebetriebname_Jahr, p_inbetriebname_Monat, p_aktuelles_Jahr, p_bestehtPersonenidentitaet, p_SpezifischerErtag_kWhProkWp, p_EigenstromNutzungs_Faktor)> 0)
           && p_Size_kWp <= 1000)

            {
                return 0.003;
            }
            
            else
            {
                return 0;
            }


        }
    }
}
