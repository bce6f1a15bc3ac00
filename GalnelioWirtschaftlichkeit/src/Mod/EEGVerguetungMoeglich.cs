/*
 * Decides whether a plant qualifies for EEG feed-in payment from its size in kWp and its
 * commissioning date: up to July 2014 at any size, from August 2014 through 2015 up to 500 kWp,
 * and from 2016 on up to 100 kWp.
 */
namespace Galnelio.Wirtschaftlichkeit.Mod
{
    public class EEGVerguetungMoeglich
    {
        public static bool get_EEG_VerguetungMoeglich(double p_Size_kWp, int p_indebetriebname_Jahr, int p_inbetriebname_Monat)
        {
            if ((p_indebetriebname_Jahr == 2014 && p_inbetriebname_Monat > 7) || p_indebetriebname_Jahr > 2014)
            {
                if (p_indebetriebname_Jahr < 2016)
                {
                    if (p_Size_kWp > 500)
                    {
                        return false;
                    }
                }
                else if (p_Size_kWp > 100)
                {
                    return false;
                }
            }
            return true;
        }
    }
}
