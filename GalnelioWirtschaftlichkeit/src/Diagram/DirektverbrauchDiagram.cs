/*
 * Supplies the values and labels for the diagram of the charge for self-consumption under direct
 * consumption, with one block series, two lines and nothing on a second scale. The block value is
 * the project's payment plus the surcharge for the EEG levy and self-consumption. The two lines
 * are the grid power cost per kWh and the gain or loss from self-use per kWh. All three values are
 * multiplied by 100. Every data method returns 0 when there is no project, when xValue lies
 * outside 0 to Project.LastYear, or when the project's Eigenstromnutzung does not use
 * Direktverbrauch.
 */
using System;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    /// <summary>
    /// Erzeugt das Diagramm zum Entgelt für Eigenverbrauch bei Direktverbrauch
    /// </summary>
    public class DirektverbrauchDiagram : ProjectDiagramData
    {
        /// <summary>
        /// The title and the axis titles are looked up in StringTable, using the German text as the
        /// key.
        /// </summary>
        public override string Title
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Entgelt für Eigenverbrauch"); }
        }

        public override string TitleXAxis
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Abrechnungsjahr"); }
        }

        public override string TitleYAxis
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Entgelt in Euro pro KWH"); }
        }

        /// <summary>
        /// Two lines, matching cases 0 and 1 in GetLineData and GetLineTitle; any other index gives
        /// 0 and an empty title.
        /// </summary>
        public override int LineCount
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return 2; }
        }

        public override bool BloeckeNebeneinanderZeichnen
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return false; }
        }

        /// <summary>
        /// No lines on the second scale, which matches GetLineDataZweiteSkala and
        /// GetLineTitleZweiteSkala returning only 0 and an empty string.
        /// </summary>
        public override int LineCountZweiteSkala
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return 0; }
        }

        /// <summary>
        /// One block, matching the single case 0 in GetBlockData and GetBlockTitle.
        /// </summary>
        public override int BlockCount
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get { return 1; }
        }

        /// <summary>
        /// Liefert die zum xValue gehörige Entgelt für Eigenverbrauch Summe
        /// des angegebenen Blocks.
        /// </summary>
        /// <param name="block">Index des Blocks</param>
        /// <param name="xValue">Nummer des Preisjahres</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override decimal GetBlockData(int block, int xValue)
        {
            // The year is computed before any check, so GetYear runs even when the result will be
            // 0. Unlike in GetLineData, a year of 0 is passed on unchanged to Payment and the
            // surcharge lookup.
            int year = GetYear(xValue);
            if (Project != null)
            {
                if (0 == block)
                {
                    // Values are produced only for xValue from 0 through Project.LastYear
                    // inclusive. For example, with LastYear 20, xValue 20 still yields data and
                    // xValue 21 yields 0.
                    if (0 <= xValue)
                    {
                        if (xValue <= Project.LastYear)
                        {
                            // Without direct consumption the whole block series is 0.
                            if (Project.Eigenstromnutzung.Direktverbrauch)
                            {
                                // The payment and the surcharge for the same year are added before
                                // scaling: a payment of 0.10 and a surcharge of 0.05 give (0.10 +
                                // 0.05) * 100 = 15.
                                decimal zuschlag = Project.get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);
                                return ((Project.Payment(year) + zuschlag) * 100);
                            }
                            else
                            {
                                return 0;
                            }
                        }
                        else
                        {
                            return 0;
                        }
                    }
                    else
                    {
                        return 0;
                    }
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Liefert den zum Index gehörigen Block-Titel
        /// </summary>
        /// <param name="block">Index des Blocks</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override string GetBlockTitle(int block)
        {
            // Only block 0 has a title; every other index returns an empty string rather than
            // null.
            switch (block)
            {
                case 0:
                    {
                        return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Entgelt für Eigenverbrauch");
                    }
                default:
                    {
                        return "";
                    }
            }
        }

        /// <summary>
        /// Liefert den zum xValue gehörige Stromkosten und Eigenverbrauch-Wert
        /// des angegebenen Lines.
        /// </summary>
        /// <param name="line">Index der Linie</param>
        /// <param name="xValue">Nummer der Preisjahres</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override decimal GetLineData(int line, int xValue)
        {
            // A year of 0 from GetYear is raised to 1, so in this method the per-kWh methods below
            // are never called with year 0.
            int year = GetYear(xValue);
            if (0 == year)
            {
                year = 1;
            }
            // The checks mirror GetBlockData, except that the line index is tested last, inside
            // the direct-consumption branch.
            if (null != Project)
            {
                if (0 <= xValue)
                {
                    if (xValue <= Project.LastYear)
                    {
                        if (Project.Eigenstromnutzung.Direktverbrauch)
                        {
                            switch (line)
                            {
                                case 0:
                                    {
                                        // The grid power cost per kWh for the year is scaled by
                                        // 100 like the block value, so 0.30 becomes 30.
                                        return (Project.KostenNetzbezugsStromProKWH(year) * 100);
                                    }
                                case 1:
                                    {
                                        // The gain or loss from self-use per kWh is scaled the
                                        // same way, and a negative value keeps its sign, so -0.02
                                        // becomes -2.
                                        return (Project.GewinnVerlustEigennutzungProKWH(year) * 100);
                                    }
                                default:
                                    {
                                        return 0;
                                    }
                            }
                        }
                        else
                        {
                            return 0;
                        }
                    }
                    else
                    {
                        return 0;
                    }
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Liefert den zum Index gehörigens Linien-Titel
        /// </summary>
        /// <param name="line">Index der Linie</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override string GetLineTitle(int line)
        {
            // The line titles use the same indices as GetLineData; an unknown index gives an empty
            // string rather than null.
            switch (line)
            {
                case 0:
                    {
                        return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Kosten Netzstrombezug für Verbrauch");
                    }
                case 1:
                    {
                        return Galnelio.Wirtschaftlichkeit.StringTable.GetString("Gewinn/Verlust aus Eigenstromnutzung");
                    }
                default:
                    {
                        return "";
                    }
            }
        }

        /// <summary>
        /// Liefert den zum xValue gehörige Wert der 2. Skala
        /// des angegebenen Lines.
        /// </summary>
        /// <param name="line">Index der Linie</param>
        /// <param name="xValue">Nummer des Preisjahres</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override decimal GetLineDataZweiteSkala(int line, int xValue)
        {
            // Always 0, since LineCountZweiteSkala reports no lines on the second scale.
            return 0;
        }

        /// <summary>
        /// Liefert den zum Index gehörigens Titel der 2. Skala
        /// </summary>
        /// <param name="line">Index der Linie</param>
        /// <returns>Ergebnis-Wert</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public override string GetLineTitleZweiteSkala(int line)
        {
            // Always empty, for the same reason.
            return "";
        }
    }
}
