/*
 * Tests Mehrsprachlichkeit, a text held per culture. Name gives the text of the thread's current
 * culture, and the XmlReader extension ReadMehrsprachlichkeitFromXmlReader fills Uebersetzungen
 * from the attributes of an element. Lesen walks the attributes of the root element and collects
 * the messages the extension returns. NameIn reads Name under a chosen culture and then restores
 * the old one. The tests expect an empty message list when all goes well, a warning for a culture
 * already present, an error for one that is not known, and an ArgumentNullException for a null
 * target.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Threading;
using System.Xml;
using Galnelio.Contracts.adapter;
using Galnelio.Contracts.datacontracts;
using Xunit;

namespace Galnelio.Contracts.Tests
{
    public class MehrsprachlichkeitTests
    {
        /// <summary>
        /// Reads every attribute of the first element the way EinspeiseverguetungFromXml reads an ErlaubterWert.
        /// </summary>
        private static List<string> Lesen(string p_Xml, Mehrsprachlichkeit p_Name)
        {
            // Each call of the extension reads the attribute the reader stands on.
            // MoveToNextAttribute moves from the element to its first attribute and then on, and
            // returns false after the last, so an element without attributes gives an empty list.
            var log = new List<string>();
            using (XmlReader reader = XmlReader.Create(new StringReader(p_Xml)))
            {
                // A fresh reader stands before the document, so this puts it on the root element.
                // Without it, MoveToNextAttribute finds no attributes.
                reader.MoveToContent();
                while (reader.MoveToNextAttribute())
                {
                    log.AddRange(reader.ReadMehrsprachlichkeitFromXmlReader(p_Name));
                }
            }
            return log;
        }

        private static string NameIn(Mehrsprachlichkeit p_Name, string p_Kultur)
        {
            // The culture is restored in finally, so a Name getter that throws does not leave the
            // thread under the test culture.
            CultureInfo vorher = Thread.CurrentThread.CurrentCulture;
            try
            {
                Thread.CurrentThread.CurrentCulture = new CultureInfo(p_Kultur);
                return p_Name.Name;
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = vorher;
            }
        }

        [Fact]
        public void Name_GivesTheTextOfTheCurrentCulture_OrEmpty()
        {
            var name = new Mehrsprachlichkeit();
            name.Uebersetzungen.Add(new CultureInfo("de-DE"), "Dach");
            name.Uebersetzungen.Add(new CultureInfo("fr-FR"), "Toit");

            Assert.Equal("Dach", NameIn(name, "de-DE"));
            Assert.Equal("Toit", NameIn(name, "fr-FR"));
            // de-CH has no entry of its own, and the expected empty string shows that Name does
            // not fall back to de-DE.
            Assert.Equal(string.Empty, NameIn(name, "de-CH"));
        }

        [Fact]
        public void Reader_TakesEachCultureAttribute()
        {
            var name = new Mehrsprachlichkeit();

            List<string> log = Lesen("<ErlaubterWert de-DE=\"Freifläche\" en-GB=\"Open space\" />", name);

            Assert.Empty(log);
            Assert.Equal(2, name.Uebersetzungen.Count);
            Assert.Equal("Freifläche", NameIn(name, "de-DE"));
            Assert.Equal("Open space", NameIn(name, "en-GB"));
        }

        [Fact]
        public void Reader_WarnsOnARepeatedCulture_AndReportsAnUnknownOne()
        {
            var name = new Mehrsprachlichkeit();
            name.Uebersetzungen.Add(new CultureInfo("de-DE"), "alt");

            // The test expects the repeated de-DE to replace "alt" with "neu" and give a warning
            // first. The unknown name comes second as an error and is not added, so one entry
            // remains.
            List<string> log = Lesen("<Wert de-DE=\"neu\" xx-Unbekannt=\"?\" />", name);

            Assert.Equal(2, log.Count);
            Assert.StartsWith(WerteAusXmlReaderLesen.c_PreFixWarning, log[0]);
            Assert.StartsWith(WerteAusXmlReaderLesen.c_PreFixError, log[1]);
            Assert.Equal("neu", NameIn(name, "de-DE"));
            Assert.Single(name.Uebersetzungen);
        }

        [Fact]
        public void Reader_WithoutAttributes_ReadsNothing()
        {
            var name = new Mehrsprachlichkeit();
            using (XmlReader reader = XmlReader.Create(new StringReader("<ErlaubterWert />")))
            {
                reader.MoveToContent();

                Assert.Empty(reader.ReadMehrsprachlichkeitFromXmlReader(name));
                Assert.Empty(name.Uebersetzungen);
                // The null check is expected even when the reader stands on an element without
                // attributes.
                Assert.Throws<ArgumentNullException>(() => reader.ReadMehrsprachlichkeitFromXmlReader(null));
            }
        }
    }
}
