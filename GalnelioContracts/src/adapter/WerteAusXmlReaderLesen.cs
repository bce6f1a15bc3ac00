/*
 * Reads the attribute at the reader's current position as one translation: the attribute name is
 * parsed as a culture name, and its value is stored under that culture in the given translation
 * set. The method returns messages rather than throwing for bad data. A culture that is already
 * present is overwritten and reported as a warning. An unparseable name is reported as an error
 * and nothing is stored.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Globalization;
using Galnelio.Contracts.models;

namespace Galnelio.Contracts.adapter
{
    public static class WerteAusXmlReaderLesen
    {
        /// <summary>
        /// Message prefixes that let callers tell warnings from errors in the returned list.
        /// </summary>
        public const string c_PreFixWarning = "Warning:";
        public const string c_PreFixError = "Error:";
        public static List<string> ReadMehrsprachlichkeitFromXmlReader(this XmlReader p_XmlReader, IMehrsprachlichkeit p_Mehrsprachlichkeit)
        {
            if (p_XmlReader == null)
            {
                throw new ArgumentNullException("p_XmlReader");
            }

            if (p_Mehrsprachlichkeit == null)
            {
                throw new ArgumentNullException("p_Mehrsprachlichkeit");
            }

            List<string> l_Ereignisse = new List<string>();
            // A node without attributes yields an empty list and leaves the translations
            // unchanged.
            if (!p_XmlReader.HasAttributes)
                return l_Ereignisse;

            try
            {
                // For example, the name "de-DE" becomes the German (Germany) culture, while a name
                // that no culture matches throws into the catch below.
                CultureInfo l_CultureInfo = new CultureInfo(p_XmlReader.Name);
                // The key is the culture object, so an overwrite happens when an equal culture is
                // already present.
                if (p_Mehrsprachlichkeit.Uebersetzungen.ContainsKey(l_CultureInfo))
                {
                    l_Ereignisse.Add(c_PreFixWarning + " CultureInfo" + p_XmlReader.Name + " war bereits vorhanden und wird neu gesetzt.");
                    p_Mehrsprachlichkeit.Uebersetzungen[l_CultureInfo] = p_XmlReader.Value;
                }
                else
                {
                    p_Mehrsprachlichkeit.Uebersetzungen.Add(l_CultureInfo, p_XmlReader.Value);
                }
            }
            catch (Exception)
            {
                l_Ereignisse.Add(c_PreFixError + " Ungültige CultureInfo " + p_XmlReader.Name + " in ReadMehrsprachlichkeitFromXmlReader.");
            }
            return l_Ereignisse;
        }
    }
}
