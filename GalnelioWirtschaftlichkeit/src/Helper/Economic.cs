using System;
using System.Linq;

namespace Galnelio.Wirtschaftlichkeit.Helper
{
    /// <summary>
    /// Für Berechnungen hilfreiche Funktionen;
    /// 
    /// 'Zahlungen' : beinhaltet in den ersten Zeilen negative Beträge und eine positive Verzinzung am Ende
    /// 
    /// </summary>
    public class Economic
    {
        /// <summary>
        /// Stop threshold for the Newton step in the overloads below: iteration ends once the
        /// growth factor q moves by less than this between two steps.
        /// </summary>
        public const decimal c_Epsilon = 0.000000000001m;

        /// <summary>
        /// Berechnet den IKV
        /// </summary>
        /// <param name="p_Eigenkapital">Investition in Einstelliger Zahl-> -1*Investition</param>
        /// <param name="p_ArrZahlungen">Array mit den Zahlungen.</param>
        /// <param name="p_Epsilon">Genauigkeit, bei der die Iteration abbricht.</param>
        /// <remarks>Version ab 9.3.2014</remarks>
        public static decimal ikv_prozent(decimal p_Eigenkapital, decimal[] p_ArrZahlungen, decimal p_Epsilon)
        {
            decimal ergebnis = 0;
            // anzahl is the number of yearly payments. The first payment is at the end of year 1.
            int anzahl = p_ArrZahlungen.GetLength(0);
            decimal q = 0, qNeu = 0, f = 0, f1 = 0, f2 = 0;
            decimal kw1 = 0, kw2 = 0, zinsNeu = 0, zins1 = 0, zins2 = 0, zinsAlt = 0;
            bool fertig;
            int schritte = 0;

            // Kapitalwert beim Startzins von 3 %
            zins1 = 0.03m;
            // Net present value at 3 %: payment i is discounted by (1+zins)^i, then the capital
            // outlay is subtracted. Math.Pow runs in double, so each discount factor carries only
            // double precision.
            for (int i = 1; i <= anzahl; i++)
                kw1 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins1 + 1), i);
            kw1 = -1 * p_Eigenkapital + kw1;

            // Zins suchen, bei dem der Kapitalwert das Vorzeichen wechselt
            zins2 = zins1;
            // Steps the rate by one point toward the sign change of the net present value; a value
            // of exactly 0 at the start rate ends the search at the next step. If no rate changes
            // the sign, the search down ends at -100 % (division by zero) and the search up after
            // as many steps as the Newton loop takes at most, counted over all the searches below
            // (OverflowException).
            do
            {
                if (++schritte > 21474)
                    throw new OverflowException();
                if (kw1 > 0)
                    zins2 += 0.01m;
                else
                    zins2 -= 0.01m;
                kw2 = 0;
                for (int i = 1; i <= anzahl; i++)
                    kw2 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins2 + 1), i);
                kw2 = -1 * p_Eigenkapital + kw2;
            } while (!((kw1 >= 0 && kw2 < 0) || (kw1 <= 0 && kw2 > 0)));

            // Sekantenschritt
            zinsAlt = zins2;
            // Keeps whichever of the two rates has the larger |kw| as zins2, so the secant step
            // below starts from the other point.
            if (Math.Abs(kw1) <= Math.Abs(kw2))
                zins2 = zins1;
            zins1 = zinsAlt - ((zins1 - zinsAlt) / (kw1 - kw2)) * kw2;

            kw1 = 0;
            kw2 = 0;
            for (int i = 1; i <= anzahl; i++)
                kw1 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins1 + 1), i);
            kw1 = -1 * p_Eigenkapital + kw1;

            do
            {
                if (++schritte > 21474)
                    throw new OverflowException();
                // Unlike the other bracketing loops, this one steps upward by 0.1 instead of 0.01.
                if (kw1 > 0)
                    zins2 += 0.1m;
                else
                    zins2 -= 0.01m;
                kw2 = 0;
                for (int i = 1; i <= anzahl; i++)
                    kw2 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins2 + 1), i);
                kw2 = -1 * p_Eigenkapital + kw2;
            } while (!((kw1 >= 0 && kw2 < 0) || (kw1 <= 0 && kw2 > 0)));

            // Secant interpolation between zins1 and zins2. The loop above only exits once kw2 is
            // not 0 and kw1 is 0 or of the other sign, so kw1 - kw2 is never zero here.
            zinsNeu = zins2 - ((zins1 - zins2) / (kw1 - kw2)) * kw2;
            q = 1 + zinsNeu;

            // Startwert verbessern, bis das Newton-Verfahren sicher konvergiert
            for (int runde = 0; runde <= 10; runde++)
            {
                f = 0;
                f1 = 0;
                f2 = 0;
                // f is the net present value multiplied by q^anzahl, giving a polynomial in q:
                // f(q) = Σ z_i·q^(anzahl-i) − E·q^anzahl. f1 and f2 are its first and second
                // derivatives.
                for (int i = 1; i <= anzahl; i++)
                    f += p_ArrZahlungen[i - 1] * (decimal)Math.Pow((double)q, anzahl - i);
                f -= p_Eigenkapital * (decimal)Math.Pow((double)q, anzahl);
                for (int i = 1; i <= anzahl - 1; i++)
                    f1 += (anzahl - i) * p_ArrZahlungen[i - 1] * (decimal)Math.Pow((double)q, anzahl - i - 1);
                f1 -= anzahl * p_Eigenkapital * (decimal)Math.Pow((double)q, anzahl - 1);
                for (int i = 1; i <= anzahl - 2; i++)
                    f2 += (anzahl - i) * (anzahl - (i + 1)) * p_ArrZahlungen[i - 1] * (decimal)Math.Pow((double)q, anzahl - i - 2);
                f2 -= anzahl * (anzahl - 1) * p_Eigenkapital * (decimal)Math.Pow((double)q, anzahl - 2);

                // Newton is only started once |f·f''| < f'², a common sufficient condition for
                // Newton convergence near a root. Otherwise the start rate is raised by one point
                // and the bracketing is repeated, for at most 11 rounds.
                if (Math.Abs(f * f2) < Math.Abs(f1 * f1))
                    break;

                zins1 += 0.01m;
                kw1 = 0;
                for (int i = 1; i <= anzahl; i++)
                    kw1 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins1 + 1), i);
                kw1 = -1 * p_Eigenkapital + kw1;

                zins2 = zins1;
                do
                {
                    if (++schritte > 21474)
                        throw new OverflowException();
                    if (kw1 > 0)
                        zins2 += 0.01m;
                    else
                        zins2 -= 0.01m;
                    kw2 = 0;
                    for (int i = 1; i <= anzahl; i++)
                        kw2 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins2 + 1), i);
                    kw2 = -1 * p_Eigenkapital + kw2;
                } while (!((kw1 >= 0 && kw2 < 0) || (kw1 <= 0 && kw2 > 0)));

                zinsAlt = zins2;
                if (Math.Abs(kw1) <= Math.Abs(kw2))
                    zins2 = zins1;
                zins1 = zinsAlt - ((zins1 - zinsAlt) / (kw1 - kw2)) * kw2;

                kw1 = 0;
                kw2 = 0;
                for (int i = 1; i <= anzahl; i++)
                    kw1 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins1 + 1), i);
                kw1 = -1 * p_Eigenkapital + kw1;

                do
                {
                    if (++schritte > 21474)
                        throw new OverflowException();
                    if (kw1 > 0)
                        zins2 += 0.01m;
                    else
                        zins2 -= 0.01m;
                    kw2 = 0;
                    for (int i = 1; i <= anzahl; i++)
                        kw2 += p_ArrZahlungen[i - 1] / (decimal)Math.Pow((double)(zins2 + 1), i);
                    kw2 = -1 * p_Eigenkapital + kw2;
                } while (!((kw1 >= 0 && kw2 < 0) || (kw1 <= 0 && kw2 > 0)));

                zinsNeu = zins2 - ((zins1 - zins2) / (kw1 - kw2)) * kw2;
                q = 1 + zinsNeu;
            }

            // Newton-Verfahren
            f = 0;
            f1 = 0;
            f2 = 0;
            fertig = false;
            schritte = 0;
            do
            {
                f = 0;
                f1 = 0;
                f2 = 0;
                for (int i = 1; i <= anzahl; i++)
                    f += p_ArrZahlungen[i - 1] * (decimal)Math.Pow((double)q, anzahl - i);
                f -= p_Eigenkapital * (decimal)Math.Pow((double)q, anzahl);
                for (int i = 1; i <= anzahl - 1; i++)
                    f1 += (anzahl - i) * p_ArrZahlungen[i - 1] * (decimal)Math.Pow((double)q, anzahl - i - 1);
                f1 -= anzahl * p_Eigenkapital * (decimal)Math.Pow((double)q, anzahl - 1);

                // Newton step on q = 1 + rate. If f1 becomes zero, decimal division throws
                // DivideByZeroException.
                qNeu = q - f / f1;
                // After more than 21474 steps the current value is returned even without
                // convergence, so the result may then be inaccurate.
                if (Math.Abs(qNeu - q) < p_Epsilon || schritte > 21474)
                {
                    // Converts q to a percentage, e.g. q = 1.0523 gives 5.23.
                    ergebnis = 100 * (qNeu - 1);
                    fertig = true;
                }
                else
                {
                    q = qNeu;
                }
                schritte++;
            } while (!fertig);

            return ergebnis;
        }

        /// <summary>
        /// Converts to decimal and uses c_Epsilon. Values outside the decimal range throw
        /// OverflowException.
        /// </summary>
        public static double ikv_prozent(double p_Eigenkapital, double[] p_ArrZahlungen)
        {
            return (double)ikv_prozent((decimal)p_Eigenkapital, p_ArrZahlungen.Select(p_Zahlung => (decimal)p_Zahlung).ToArray(), c_Epsilon);
        }

        public static float ikv_prozent(float p_Eigenkapital, float[] p_ArrZahlungen)
        {
            return (float)ikv_prozent((decimal)p_Eigenkapital, p_ArrZahlungen.Select(p_Zahlung => (decimal)p_Zahlung).ToArray(), c_Epsilon);
        }

        /// <summary>
        /// The cast to int truncates the percentage toward zero, e.g. 5.9 gives 5.
        /// </summary>
        public static int ikv_prozent(int p_Eigenkapital, int[] p_ArrZahlungen)
        {
            return (int)ikv_prozent(p_Eigenkapital, p_ArrZahlungen.Select(p_Zahlung => (decimal)p_Zahlung).ToArray(), c_Epsilon);
        }
    }
}
