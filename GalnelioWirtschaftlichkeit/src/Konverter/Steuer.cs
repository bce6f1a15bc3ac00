/*
 * Holds a set of tax parameters (turnover-tax deduction, rates, depreciation method, term and
 * special depreciation with its yearly split, taxpayer kind and municipal factors) and moves them
 * to and from XML. ReadXml walks the children of one wrapper element and hands each to
 * ReadXmlSelect. ReadXmlSelect sets the matching property and reports whether it recognised the
 * element. WriteXml emits the child elements without a wrapper, so the caller must open and close
 * it. The copy constructor, Copy, the value comparison and AendereSonderabschreibungVerteilung all
 * work through the public properties.
 */
using System.Collections.Generic;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    /// <summary>
    /// Klasse Steuer. Parameterobjekt mit Steuerinformationen.
    /// </summary> 
    public class Steuer
    {
        #region Felder

        private bool m_UmsatzsteuerAbzug;
        private decimal m_Steuersatz;
        private bool m_Ertragssteuer;
        private Abschreibungsmethode m_Abschreibungsmethode;
        private int m_Abschreibungsdauer;
        private decimal m_AbschreibungssatzDegressiv;
        private bool m_Sonderabschreibung;
        private decimal m_SonderAbschreibungssatz;
        private decimal m_SonderAbschrBetrag;
        /// <summary>
        /// Shares of the special depreciation per year, in year order;
        /// AendereSonderabschreibungVerteilung fills five entries that sum to 100, and a caller may
        /// set the list to null, which WriteXml and Equals both handle.
        /// </summary>
        private List<int> m_AufteilungJahre;
        /// <summary>
        /// Starts as Steuerzahler.Einzelperson in every constructor; ReadXmlSelect replaces it with
        /// a fresh instance built from the XML.
        /// </summary>
        private Steuerzahler m_Steuerzahler;
        private decimal m_EinkommenSteuersatz;
        private decimal m_KoerperschaftenMesszahl;
        private decimal m_HebesatzGemeinde;
        private decimal m_PersonengesellschaftenFreibetrag;
        #endregion

        #region Konstruktor

        /// <summary>
        /// Numbers stay zero and flags false, with an empty year list and Einzelperson as taxpayer;
        /// ReadXml keeps these values for elements that are absent from the input.
        /// </summary>
        public Steuer()
        {
            // Capacity 5 matches the five yearly entries that AendereSonderabschreibungVerteilung
            // writes; the list itself starts empty.
            m_AufteilungJahre = new List<int>(5);
            m_Steuerzahler = Steuerzahler.Einzelperson;
        }

        /// <summary>
        /// Kopierkonstruktor.
        /// </summary>
        /// <param name="p_Steuer">Das zu kopierende Objekt.</param>
        public Steuer(Steuer p_Steuer)
        {
            // Same defaults as the parameterless constructor; the property copies below then
            // overwrite them.
            m_AufteilungJahre = new List<int>(5);
            m_Steuerzahler = Steuerzahler.Einzelperson;
            UmsatzsteuerAbzug = p_Steuer.UmsatzsteuerAbzug;
            Steuersatz = p_Steuer.Steuersatz;
            Ertragssteuer = p_Steuer.Ertragssteuer;
            Abschreibungsmethode = p_Steuer.Abschreibungsmethode;
            Abschreibungsdauer = p_Steuer.Abschreibungsdauer;
            AbschreibungssatzDegressiv = p_Steuer.AbschreibungssatzDegressiv;
            Sonderabschreibung = p_Steuer.Sonderabschreibung;
            SonderAbschreibungssatz = p_Steuer.SonderAbschreibungssatz;
            SonderAbschrBetrag = p_Steuer.SonderAbschrBetrag;
            // Only the list reference is assigned, so copy and source share one List<int>:
            // changing entries in one shows in the other, while assigning a new list to either
            // does not.
            AufteilungJahre = p_Steuer.AufteilungJahre;
            Steuerzahler = p_Steuer.Steuerzahler;
            EinkommenSteuersatz = p_Steuer.EinkommenSteuersatz;
            KoerperschaftenMesszahl = p_Steuer.KoerperschaftenMesszahl;
            HebesatzGemeinde = p_Steuer.HebesatzGemeinde;
            PersonengesellschaftenFreibetrag = p_Steuer.PersonengesellschaftenFreibetrag;
        }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        /// <param name="p_UmsatzsteuerAbzug">bool true, wenn die Umsatzsteuer abgezogen werden soll.</param>
        /// <param name="p_Steuersatz">Steuersatz in Prozent als decimal.</param>
        /// <param name="p_Ertragssteuer">bool true, wenn die Ertragsteuer auf die Kosten angewendet werden soll.</param>
        /// <param name="p_Abschreibungsmethode">Die Abschreibungsmethode.</param>
        /// <param name="p_Abschreibungsdauer">Int mit der Abschreibungsdauer in Jahren.</param>
        /// <param name="p_AbschreibungssatzDegressiv">Abschreibungssatz für die degressive Abschreibung.</param>
        /// <param name="p_Sonderabschreibung">bool ob wenn Sonderabschreibung.</param>
        /// <param name="p_SonderAbschreibungssatz">Sonderabschreibungssatz in Prozent.</param>
        /// <param name="p_SonderAbschrBetrag">Wert der Sonderabschreibung.</param>
        /// <param name="p_AufteilungJahre">List&lt;int&gt; der Anteile der Sonderabschreibung für jedes Jahr.</param>
        /// <param name="p_Steuerzahler">Der Steuerzahler.</param>
        /// <param name="p_EinkommenSteuersatz">ESt-Steuersatz.</param>
        /// <param name="p_KoerperschaftenMesszahl">Koerperschaft Messzahl.</param>
        /// <param name="p_HebesatzGemeinde">Hebesatz Gemeinde.</param>
        /// <param name="p_PersonengesellschaftenFreibetrag">Personengesellschaftsbetrag.</param>
        public Steuer(bool p_UmsatzsteuerAbzug, decimal p_Steuersatz, bool p_Ertragssteuer,
            Abschreibungsmethode p_Abschreibungsmethode, int p_Abschreibungsdauer,
            decimal p_AbschreibungssatzDegressiv, bool p_Sonderabschreibung,
            decimal p_SonderAbschreibungssatz, decimal p_SonderAbschrBetrag,
            List<int> p_AufteilungJahre, Steuerzahler p_Steuerzahler,
            decimal p_EinkommenSteuersatz, decimal p_KoerperschaftenMesszahl, decimal p_HebesatzGemeinde, decimal p_PersonengesellschaftenFreibetrag)
        {
            // Defaults come first, exactly as in the other constructors, and every one is then
            // replaced by a parameter.
            m_AufteilungJahre = new List<int>(5);
            m_Steuerzahler = Steuerzahler.Einzelperson;
            UmsatzsteuerAbzug = p_UmsatzsteuerAbzug;
            Steuersatz = p_Steuersatz;
            Ertragssteuer = p_Ertragssteuer;
            Abschreibungsmethode = p_Abschreibungsmethode;
            Abschreibungsdauer = p_Abschreibungsdauer;
            AbschreibungssatzDegressiv = p_AbschreibungssatzDegressiv;
            Sonderabschreibung = p_Sonderabschreibung;
            SonderAbschreibungssatz = p_SonderAbschreibungssatz;
            SonderAbschrBetrag = p_SonderAbschrBetrag;
            // The caller's list is stored as is and not duplicated; a null argument leaves
            // AufteilungJahre null, which WriteXml skips and Equals treats as equal only to
            // another null.
            AufteilungJahre = p_AufteilungJahre;
            Steuerzahler = p_Steuerzahler;
            EinkommenSteuersatz = p_EinkommenSteuersatz;
            KoerperschaftenMesszahl = p_KoerperschaftenMesszahl;
            HebesatzGemeinde = p_HebesatzGemeinde;
            PersonengesellschaftenFreibetrag = p_PersonengesellschaftenFreibetrag;
        }
        #endregion

        #region Public Methoden

        #region Xml Members

        /// <summary>
        /// Xml einlesen.
        /// </summary>
        /// <param name="reader">Der XmlReader.</param>
        public void ReadXml(XmlReader reader)
        {
            // Any exception thrown while reading, whether by the reader or by the Helper.XML
            // converters, is caught and dropped; properties set before the failure keep their new
            // values, and the reader stays wherever it stopped.
            try
            {
                string strName;

                // An empty wrapper such as <x/> has no children: reading it as a string consumes
                // it, and the object keeps all its current values.
                if (reader.IsEmptyElement) //In case we get something without values
                {
                    reader.ReadElementString();
                    return;
                }
                else
                    strName = reader.LocalName;
                // The wrapper's local name is remembered so that the loop can stop at its own end
                // tag.
                reader.ReadStartElement(strName);
                // Each pass either steps over one non-element node or consumes one child element
                // in full, until the reader sits on the wrapper's end element.
                while (!(reader.LocalName == strName && reader.NodeType == System.Xml.XmlNodeType.EndElement))
                {
                    // Whitespace, comments and text between children are stepped over one node at
                    // a time; this also steps past the end tag that the child-list branch of
                    // ReadXmlSelect leaves unread.
                    if (reader.NodeType != System.Xml.XmlNodeType.Element)
                    {
                        // Read returns false at the end of the input, so a truncated document ends
                        // the method here without ReadEndElement.
                        if (!reader.Read())
                            return;
                        continue;
                    }
                    // Unknown child elements are skipped by reading them as text;
                    // ReadElementString throws if such an element has children of its own, and the
                    // catch then ends the whole read.
                    if (!ReadXmlSelect(reader))
                        reader.ReadElementString();
                }
                // Consumes the wrapper's end tag so the caller's reader moves on to the next
                // sibling.
                reader.ReadEndElement();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// If the current element's local name is a known one, sets the matching property, consumes
        /// the element and returns true; for any other name it returns false without moving the
        /// reader. ReadXml relies on this to skip unknown elements.
        /// </summary>
        public bool ReadXmlSelect(XmlReader reader)
        {
            string strName = reader.LocalName;
            if (strName == null)
                return false;

            // The names fall into two groups that set the same properties. The first reads values
            // as plain text, including taxpayer and method as words and the year split as child
            // elements. The second uses the names WriteXml writes, with nested ReadXml calls and
            // attributes. Only the second sets SonderAbschrBetrag and
            // PersonengesellschaftenFreibetrag. If a document uses both names for one property,
            // the element read last wins.
            if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13148))
                UmsatzsteuerAbzug = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4736))
                Steuersatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13164))
                Ertragssteuer = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13216))
                AbschreibungssatzDegressiv = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13288))
                Sonderabschreibung = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13244))
                Abschreibungsdauer = Helper.XML.ToInt32(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13440))
                EinkommenSteuersatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13180))
            {
                // A fresh default method is set first, so text that matches neither known word
                // still leaves a non-null method rather than the previous one.
                Abschreibungsmethode = new Typ.Abschreibungsmethode();
                string strMethode = reader.ReadElementString();
                // The input is lower-cased before comparison, so its case does not matter; the two
                // table strings are compared unchanged, so they only match if they are lower case
                // themselves.
                if (strMethode.ToLower() == StringTable.GetString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19772)))
                    Abschreibungsmethode = new Typ.Abschreibungsmethode(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(16100), Data.DepreciationType.Linear);
                else if (strMethode.ToLower() == StringTable.GetString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19806)))
                    Abschreibungsmethode = new Typ.Abschreibungsmethode(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(16124), Data.DepreciationType.Declining);
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13412))
            {
                // Default taxpayer first; text that matches neither case keeps this default
                // instead of Einzelperson or the earlier value.
                Steuerzahler = new Typ.Steuerzahler();
                string strZahler = reader.ReadElementString();
                // Unlike the method branch, this comparison is case-sensitive because the text is
                // not lower-cased.
                if (strZahler == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4326))
                    Steuerzahler = new Typ.Steuerzahler(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19846), Data.CustomerType.Person);
                else if (strZahler == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4212))
                    Steuerzahler = new Typ.Steuerzahler(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19882), Data.CustomerType.Company);
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13330))
                SonderAbschreibungssatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13356))
            {
                // The split is rebuilt from scratch, so earlier entries are dropped even when the
                // element turns out to be empty.
                AufteilungJahre = new List<int>();
                if (reader.IsEmptyElement)
                {
                    reader.ReadElementString();
                    return true;
                }
                // Each child element, whatever its name, adds one integer in document order;
                // children 40, 20, 20, 10, 10 give [40, 20, 20, 10, 10].
                string strListe = reader.LocalName;
                reader.ReadStartElement(strListe);
                // Stops on the list element's end tag without consuming it; the outer loop in
                // ReadXml then steps past that tag as a non-element node.
                while (!(reader.LocalName == strListe && reader.NodeType == System.Xml.XmlNodeType.EndElement))
                {
                    if (reader.NodeType == System.Xml.XmlNodeType.Element)
                        AufteilungJahre.Add(Helper.XML.ToInt32(reader.ReadElementString()));
                    else if (!reader.Read())
                        return false;
                }
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(13496))
                HebesatzGemeinde = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4746))
                KoerperschaftenMesszahl = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19152))
                UmsatzsteuerAbzug = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19190))
                Steuersatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19214))
                Ertragssteuer = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19244))
            {
                // The method type's own ReadXml consumes this element, reading the form that its
                // WriteXml produces inside the element written by WriteXml below.
                Abschreibungsmethode = new Typ.Abschreibungsmethode();
                Abschreibungsmethode.ReadXml(reader);
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19288))
                Abschreibungsdauer = Helper.XML.ToInt32(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19328))
                AbschreibungssatzDegressiv = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19384))
                Sonderabschreibung = Helper.XML.ToBoolean(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19424))
                SonderAbschreibungssatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19474))
                SonderAbschrBetrag = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19514))
            {
                // Attribute names are ignored and values are taken in attribute order, so the
                // order WriteXml wrote them in decides the year; values 60, 10, 10, 10, 10 become
                // [60, 10, 10, 10, 10].
                AufteilungJahre = new List<int>();
                for (var i = 0; i <= reader.AttributeCount - 1; i++)
                    AufteilungJahre.Add(Helper.XML.ToInt32(reader.GetAttribute(i)));
                // The attributes are read while the reader is still on the start tag, and this
                // call then consumes the element.
                reader.ReadElementString();
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19548))
            {
                // As in the method branch, the taxpayer type's own ReadXml reads the nested
                // element.
                Steuerzahler = new Typ.Steuerzahler();
                Steuerzahler.ReadXml(reader);
            }
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19576))
                EinkommenSteuersatz = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19618))
                KoerperschaftenMesszahl = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19668))
                HebesatzGemeinde = Helper.XML.ToDecimal(reader.ReadElementString());
            else if (strName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19704))
                PersonengesellschaftenFreibetrag = Helper.XML.ToDecimal(reader.ReadElementString());
            else
                return false;
            // Reached only after one of the branches has consumed the element.
            return true;
        }

        /// <summary>
        /// Xml Ausgabe
        /// </summary>
        /// <param name="writer">Der XmlWriter.</param>
        public void WriteXml(XmlWriter writer)
        {
            // Writes the child elements in a fixed order, all as invariant XML strings via
            // XmlConvert, with true/false for the flags. Because ReadXmlSelect dispatches by name,
            // this order does not affect reading back.
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19152), XmlConvert.ToString(UmsatzsteuerAbzug));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19190), XmlConvert.ToString(Steuersatz));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19214), XmlConvert.ToString(Ertragssteuer));
            // A null method writes no element, so reading the result back keeps the constructor
            // default.
            if (Abschreibungsmethode != null)
            {
                writer.WriteStartElement(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19244));
                Abschreibungsmethode.WriteXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19288), XmlConvert.ToString(Abschreibungsdauer));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19328), XmlConvert.ToString(AbschreibungssatzDegressiv));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19384), XmlConvert.ToString(Sonderabschreibung));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19424), XmlConvert.ToString(SonderAbschreibungssatz));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19474), XmlConvert.ToString(SonderAbschrBetrag));
            // Each share becomes one attribute, named by a common prefix followed by its index,
            // starting at 0 for the first year; an empty list writes an empty element, and null
            // writes none.
            if (AufteilungJahre != null)
            {
                writer.WriteStartElement(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19514));
                for (var i = 0; i < AufteilungJahre.Count; i++)
                    writer.WriteAttributeString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(400) + i, string.Concat(AufteilungJahre[i]));
                writer.WriteEndElement();
            }
            // Same rule as for the method: a null taxpayer produces no element.
            if (Steuerzahler != null)
            {
                writer.WriteStartElement(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19548));
                Steuerzahler.WriteXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19576), XmlConvert.ToString(EinkommenSteuersatz));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19618), XmlConvert.ToString(KoerperschaftenMesszahl));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19668), XmlConvert.ToString(HebesatzGemeinde));
            writer.WriteElementString(r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19704), XmlConvert.ToString(PersonengesellschaftenFreibetrag));
        }

        /// <summary>
        /// Resolves to the static Equals(Steuer, Steuer) below, so this compares values, not
        /// references.
        /// </summary>
        public bool Equals(Steuer p_obj)
        {
            return Equals(this, p_obj);
        }

        /// <summary>
        /// ueberprueft, ob zwei angegebene Objekte den gleichen Wert haben.
        /// </summary>
        /// <param name="p_objA">erste, zu überprüfendes Objekt</param>
        /// <param name="p_objB">zweite, zu überprüfendes Objekt</param>
        /// <returns>Gleicht der Wert dem des ersten?</returns>
        public static bool Equals(Steuer p_objA, Steuer p_objB)
        {
            // Two nulls are equal and a single null is unequal; the casts to object keep the
            // overloaded == from calling itself.
            if ((object)p_objA == null && (object)p_objB == null)
                return true;
            if ((object)p_objA == null || (object)p_objB == null)
                return false;
            if (p_objA.UmsatzsteuerAbzug != p_objB.UmsatzsteuerAbzug)
                return false;
            if (p_objA.Steuersatz != p_objB.Steuersatz)
                return false;
            if (p_objA.Ertragssteuer != p_objB.Ertragssteuer)
                return false;
            // The method and taxpayer are compared with the != operators of their own types.
            if (p_objA.Abschreibungsmethode != p_objB.Abschreibungsmethode)
                return false;
            if (p_objA.Abschreibungsdauer != p_objB.Abschreibungsdauer)
                return false;
            if (p_objA.AbschreibungssatzDegressiv != p_objB.AbschreibungssatzDegressiv)
                return false;
            if (p_objA.Sonderabschreibung != p_objB.Sonderabschreibung)
                return false;
            if (p_objA.SonderAbschreibungssatz != p_objB.SonderAbschreibungssatz)
                return false;
            if (p_objA.SonderAbschrBetrag != p_objB.SonderAbschrBetrag)
                return false;
            // Null and an empty list count as different; two non-null lists must match in length
            // and in every position, so [40, 60] and [60, 40] differ.
            if (p_objA.AufteilungJahre == null && p_objB.AufteilungJahre != null)
                return false;
            if (p_objA.AufteilungJahre != null && p_objB.AufteilungJahre == null)
                return false;
            if (p_objA.AufteilungJahre != null && p_objB.AufteilungJahre != null)
            {
                if (p_objA.AufteilungJahre.Count != p_objB.AufteilungJahre.Count)
                    return false;
                for (var i = 0; i <= p_objA.AufteilungJahre.Count - 1; i++)
                {
                    if (p_objA.AufteilungJahre[i] != p_objB.AufteilungJahre[i])
                        return false;
                }
            }
            if (p_objA.Steuerzahler != p_objB.Steuerzahler)
                return false;
            if (p_objA.EinkommenSteuersatz != p_objB.EinkommenSteuersatz)
                return false;
            if (p_objA.KoerperschaftenMesszahl != p_objB.KoerperschaftenMesszahl)
                return false;
            if (p_objA.HebesatzGemeinde != p_objB.HebesatzGemeinde)
                return false;
            if (p_objA.PersonengesellschaftenFreibetrag != p_objB.PersonengesellschaftenFreibetrag)
                return false;
            return true;
        }

        /// <summary>
        /// Kopiert die Objekt-Instanz und alle Referenzen.
        /// </summary>
        /// <returns>Neue Objekt-Instanz der Klasse mit kopierten Daten.</returns>
        public object Copy()
        {
            // Goes through the copy constructor, so the year list is shared with this instance
            // rather than duplicated.
            return new Steuer(this);
        }

        /// <summary>
        /// Überprüft zwei Objekte auf Gleichheit.
        /// </summary>
        /// <param name="p_objA">Erste Objekt</param>
        /// <param name="p_objB">Zweiten Objekt</param>
        /// <returns>Sind beide Objekte gleich?</returns>
        public static bool operator ==(Steuer p_objA, Steuer p_objB)
        {
            // Both operators use the static value comparison, so null operands are allowed on
            // either side.
            return Equals(p_objA, p_objB);
        }

        /// <summary>
        /// Überprüft zwei Objekte auf Ungleichheit.
        /// </summary>
        /// <param name="p_objA">Erste Objekt</param>
        /// <param name="p_objB">Zweiten Objekt</param>
        /// <returns>Sind beide Objekte ungleich?</returns>
        public static bool operator !=(Steuer p_objA, Steuer p_objB)
        {
            return !Equals(p_objA, p_objB);
        }

        /// <summary>
        /// ueberprueft, ob das angegebene Objekt den gleichen Wert wie dieses Objekt hat.
        /// </summary>
        /// <param name="obj">Das zu vergleichende Objekt.</param>
        /// <returns>Sind beide Objekte gleich?</returns>
        public override bool Equals(object obj)
        {
            // Defers to object.Equals, which compares references; the value comparison is
            // available through == and Equals(Steuer).
            return base.Equals(obj);
        }

        /// <summary>
        /// erstellt einen Hashcode für das aktuelle Objekt.
        /// </summary>
        /// <returns>Der Hashcode.</returns>
        public override int GetHashCode()
        {
            // Returns object's hash, which depends on none of the property values.
            return base.GetHashCode();
        }

        /// <summary>
        /// gibt die Zeichenfolgenentsprechung des aktuellen Objekts zurück.
        /// </summary>
        /// <returns>Die Zeichenfolge.</returns>
        public override string ToString()
        {
            // Returns object's default string, the type name, with no property values.
            return base.ToString();
        }
        #endregion
        #endregion

        #region Properties
        public bool UmsatzsteuerAbzug
        {
            get { return m_UmsatzsteuerAbzug; }
            set { m_UmsatzsteuerAbzug = value; }
        }

        public decimal Steuersatz
        {
            get { return m_Steuersatz; }
            set { m_Steuersatz = value; }
        }

        public bool Ertragssteuer
        {
            get { return m_Ertragssteuer; }
            set { m_Ertragssteuer = value; }
        }

        public Abschreibungsmethode Abschreibungsmethode
        {
            get { return m_Abschreibungsmethode; }
            set { m_Abschreibungsmethode = value; }
        }

        public int Abschreibungsdauer
        {
            get { return m_Abschreibungsdauer; }
            set { m_Abschreibungsdauer = value; }
        }

        public decimal AbschreibungssatzDegressiv
        {
            get { return m_AbschreibungssatzDegressiv; }
            set { m_AbschreibungssatzDegressiv = value; }
        }

        public bool Sonderabschreibung
        {
            get { return m_Sonderabschreibung; }
            set { m_Sonderabschreibung = value; }
        }

        public decimal SonderAbschreibungssatz
        {
            get { return m_SonderAbschreibungssatz; }
            set { m_SonderAbschreibungssatz = value; }
        }

        public decimal SonderAbschrBetrag
        {
            get { return m_SonderAbschrBetrag; }
            set { m_SonderAbschrBetrag = value; }
        }

        /// <summary>
        /// The setter stores the given list by reference; ReadXmlSelect and
        /// AendereSonderabschreibungVerteilung assign new lists rather than clearing the current
        /// one, so a list handed out earlier keeps its old contents.
        /// </summary>
        public List<int> AufteilungJahre
        {
            get { return m_AufteilungJahre; }
            set { m_AufteilungJahre = value; }
        }

        public Steuerzahler Steuerzahler
        {
            get { return m_Steuerzahler; }
            set { m_Steuerzahler = value; }
        }

        public decimal EinkommenSteuersatz
        {
            get { return m_EinkommenSteuersatz; }
            set { m_EinkommenSteuersatz = value; }
        }

        public decimal KoerperschaftenMesszahl
        {
            get { return m_KoerperschaftenMesszahl; }
            set { m_KoerperschaftenMesszahl = value; }
        }

        public decimal HebesatzGemeinde
        {
            get { return m_HebesatzGemeinde; }
            set { m_HebesatzGemeinde = value; }
        }

        public decimal PersonengesellschaftenFreibetrag
        {
            get { return m_PersonengesellschaftenFreibetrag; }
            set { m_PersonengesellschaftenFreibetrag = value; }
        }
        #endregion

        /// <summary>
        /// Rebuilds the five-year split of the special depreciation from the shares of years two to
        /// five; year one gets whatever remains up to 100.
        /// </summary>
        public void AendereSonderabschreibungVerteilung(int p_JahrZwei, int p_JahrDrei, int p_JahrVier, int p_JahrFuenf)
        {
            // For example, 20, 20, 10, 10 sum to 60, so year one gets 40 and the list becomes [40,
            // 20, 20, 10, 10]. There is no range check, so shares summing to 110 give -10 for year
            // one.
            var intRest = 100 - (p_JahrZwei + p_JahrDrei + p_JahrVier + p_JahrFuenf);
            AufteilungJahre = new List<int>();
            AufteilungJahre.Add(intRest);
            AufteilungJahre.Add(p_JahrZwei);
            AufteilungJahre.Add(p_JahrDrei);
            AufteilungJahre.Add(p_JahrVier);
            AufteilungJahre.Add(p_JahrFuenf);
        }
    }
}
