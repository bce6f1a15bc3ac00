/*
 * Holds translations keyed by culture. Name and ToString return the translation for the current
 * thread's culture, or an empty string when there is none.
 */
using System.Collections.Generic;
using Galnelio.Contracts.models;
using System.Threading;
using System.Globalization;

namespace Galnelio.Contracts.datacontracts
{
    public class Mehrsprachlichkeit : IMehrsprachlichkeit
    {
        private Dictionary<CultureInfo, string> m_Uebersetzungen;

        public Mehrsprachlichkeit()
        {
            m_Uebersetzungen = new Dictionary<CultureInfo, string>();
        }

        public override string ToString()
        {
            return Name;
        }

        public string Name
        {
            get
            {
                // Only an exact culture match counts: with only "de" stored, a thread running
                // under "de-DE" gets an empty string.
                if (!m_Uebersetzungen.ContainsKey(Thread.CurrentThread.CurrentCulture))
                {
                    return string.Empty;
                }

                return m_Uebersetzungen[Thread.CurrentThread.CurrentCulture];
            }
        }

        public Dictionary<CultureInfo, string> Uebersetzungen
        {
            get { return m_Uebersetzungen; }
            // The setter replaces the whole dictionary, so the instance then shares that
            // dictionary with the caller.
            set { m_Uebersetzungen = value; }
        }
    }
}
