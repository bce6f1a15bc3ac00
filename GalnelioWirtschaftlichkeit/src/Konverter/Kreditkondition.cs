/*
 * Holds one credit condition (name, disbursement rate, repayment type and frequency,
 * interest-increase flag and rate, description and a list of variants) and converts it to and from
 * XML. WriteXml writes one child element per value in a fixed order. ReadXMLSelect is handed the
 * reader positioned on a single element, stores its value and reports whether it consumed it, so
 * it is called once per child element. The static Equals compares all values, including the
 * variants by position. The instance Equals overloads and both operators route through it.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.Helper;
using System.Runtime.CompilerServices;
using System.Resources;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    public partial class Kreditkondition : BasisKlasse
    {
        private String m_Bezeichnung;
        private decimal m_Auszahlungskurs;
        private Tilgungsart m_Tilgungsart;
        private Tilgungsfrequenz m_Tilgungsfrequenz;
        private Boolean m_Zinssteigerung;
        private decimal m_ZinssteigerungsRate;
        private string m_Beschreibung;
        /// <summary>
        /// May be null. Equals treats a null list like an empty one, and ReadXMLSelect creates the
        /// list when the first variant element arrives.
        /// </summary>
        private List<Variante> m_VariantenListe;

        [MethodImpl(MethodImplOptions.NoInlining)]
        public Kreditkondition(String p_Kreditbezeichnung, decimal p_Auszahlungskurs,
            Tilgungsart p_Tilgungsart, Tilgungsfrequenz p_Tilgungsfrequenz, Boolean p_Zinssteigerung,
            decimal p_ZinssteigerungsRate, string p_Beschreibung, List<Variante> p_VariantenListe)
        {
            Bezeichnung = p_Kreditbezeichnung;
            Auszahlungskurs = p_Auszahlungskurs;
            Tilgungsart = p_Tilgungsart;
            Tilgungsfrequenz = p_Tilgungsfrequenz;
            Zinssteigerung = p_Zinssteigerung;
            ZinssteigerungsRate = p_ZinssteigerungsRate;
            Beschreibung = p_Beschreibung;
            // The list is kept as the passed reference, so later changes by the caller to that
            // list show up in this instance.
            VariantenListe = p_VariantenListe;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override bool ReadXMLSelect(XmlReader p_reader)
        {
            String s = p_reader.LocalName;
            if (s == null)
            {
                return false;
            }
            // The lookup table is rebuilt on every call. It holds 16 element names that map to 16
            // cases, and several of those cases set the same property.
            System.Collections.Generic.Dictionary<string, int> dict = new Dictionary<string, int>(16);
            dict.Add("Bezeichnung", 0);
            dict.Add("Auszahlungskosten", 1);
            dict.Add("Tilgung", 2);
            dict.Add("Nebenkosten", 3);
            dict.Add("Bereitstellungskosten", 4);
            dict.Add("ZinsgebundeneZahlungen", 5);
            dict.Add("Tilgungskosten", 6);
            dict.Add("VermittlungsKosten", 7);
            dict.Add("Kreditbezeichnung", 8);
            dict.Add("Auszahlungskurs", 9);
            dict.Add("Tilgungsart", 10);
            dict.Add("Tilgungsfrequenz", 11);
            dict.Add("Zinssteigerung", 12);
            dict.Add("Zinssteigerungsrate", 13);
            dict.Add("KreditkonditionBeschreibung", 14);
            dict.Add("Variante", 15);
            int num;
            // An unknown element name returns false before anything is read, so the reader stays
            // on that element for the caller to handle.
            if (!dict.TryGetValue(s, out num))
            {
                return false;
            }
            switch (num)
            {
                // Cases 0 to 7 accept a second set of element names. "Bezeichnung" and
                // "Auszahlungskosten" fill the same properties as "Kreditbezeichnung" and
                // "Auszahlungskurs". "Tilgung", "Nebenkosten" and "Bereitstellungskosten" fill
                // Beschreibung, Zinssteigerung and ZinssteigerungsRate.
                case 0:
                    // ReadElementString returns the text content and moves the reader past the end
                    // tag. A later element is therefore never read twice.
                    Bezeichnung = p_reader.ReadElementString();
                    break;
                case 1:
                    Auszahlungskurs = XML.ToDecimal(p_reader.ReadElementString());
                    break;
                case 2:
                    Beschreibung = p_reader.ReadElementString();
                    break;
                case 3:
                    Zinssteigerung = XML.ToBoolean(p_reader.ReadElementString());
                    break;
                case 4:
                    ZinssteigerungsRate = XML.ToDecimal(p_reader.ReadElementString());
                    break;
                // "ZinsgebundeneZahlungen" appends a variant exactly like "Variante" does in case
                // 15.
                case 5:
                    if (VariantenListe == null)
                    {
                        VariantenListe = new List<Variante>();
                    }
                    Variante temp_variante = new Variante();
                    temp_variante.ReadXml(p_reader);
                    VariantenListe.Add(temp_variante);
                    break;
                case 6:
                    // Unlike case 10, no new Tilgungsart is created here, so this case relies on
                    // Tilgungsart already holding an instance.
                    Tilgungsart.ReadXMLSelect(p_reader);
                    break;
                case 7:
                    // "VermittlungsKosten" replaces Tilgungsfrequenz with a fresh instance and
                    // hands the reader to its ReadXMLSelect, not to its ReadXml as case 11 does.
                    Tilgungsfrequenz = new Tilgungsfrequenz();
                    Tilgungsfrequenz.ReadXMLSelect(p_reader);
                    break;
                case 8:
                    Bezeichnung = p_reader.ReadElementString();
                    break;
                case 9:
                    Auszahlungskurs = XML.ToDecimal(p_reader.ReadElementString());
                    break;
                case 10:
                    // A fresh instance replaces the old one before reading, so values from an
                    // earlier Tilgungsart element do not carry over.
                    Tilgungsart = new Tilgungsart();
                    Tilgungsart.ReadXml(p_reader);
                    break;
                case 11:
                    Tilgungsfrequenz = new Tilgungsfrequenz();
                    Tilgungsfrequenz.ReadXml(p_reader);
                    break;
                case 12:
                    Zinssteigerung = XML.ToBoolean(p_reader.ReadElementString());
                    break;
                case 13:
                    ZinssteigerungsRate = XML.ToDecimal(p_reader.ReadElementString());
                    break;
                case 14:
                    Beschreibung = p_reader.ReadElementString();
                    break;
                case 15:
                    // Each Variante element adds one entry in document order. Three such elements
                    // give a list of three, in the order WriteXml wrote them, and Equals relies on
                    // that order.
                    if (VariantenListe == null)
                    {
                        VariantenListe = new List<Variante>();
                    }
                    Variante Variant = new Variante();
                    Variant.ReadXml(p_reader);
                    VariantenListe.Add(Variant);
                    break;
                default:
                    return false;
            }
            // True tells the caller the element was consumed. Only unknown names return false.
            return true;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override void WriteXml(XmlWriter writer)
        {
            // Only the names handled by cases 8 to 15 are written, so a written instance reads
            // back through those cases.
            writer.WriteElementString("Kreditbezeichnung", Bezeichnung);
            // XmlConvert writes decimals culture-invariantly, for example 98.5 becomes "98.5"
            // regardless of the thread culture.
            writer.WriteElementString("Auszahlungskurs", XmlConvert.ToString(Auszahlungskurs));
            // A null Tilgungsart writes no element at all. On reading, the property then keeps
            // whatever value it had before.
            if (Tilgungsart != null)
            {
                writer.WriteStartElement("Tilgungsart");
                Tilgungsart.WriteXml(writer);
                writer.WriteEndElement();
            }
            if (Tilgungsfrequenz != null)
            {
                writer.WriteStartElement("Tilgungsfrequenz");
                Tilgungsfrequenz.WriteXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteElementString("Zinssteigerung", XmlConvert.ToString(Zinssteigerung));
            writer.WriteElementString("Zinssteigerungsrate", XmlConvert.ToString(ZinssteigerungsRate));
            // A null description is written as an empty element and reads back as an empty string.
            // Equals compares strings with !=, so null and "" count as different.
            writer.WriteElementString("KreditkonditionBeschreibung", String.IsNullOrEmpty(Beschreibung) ? String.Empty : Beschreibung);
            // Each variant gets its own wrapper element. Their order matches the list order.
            if (VariantenListe != null)
            {
                foreach (Variante variante in VariantenListe)
                {
                    writer.WriteStartElement("Variante");
                    variante.WriteXml(writer);
                    writer.WriteEndElement();
                }
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool Equals(Kreditkondition p_obj)
        {
            return Kreditkondition.Equals(this, p_obj);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool Equals(Kreditkondition p_objA, Kreditkondition p_objB)
        {
            // Null handling: two nulls are equal, and exactly one null makes the result false.
            if ((object)p_objB != null)
            {
                if ((object)p_objA != null)
                {
                    // The two object-valued properties are compared with !=. This uses the
                    // operators of Tilgungsart and Tilgungsfrequenz if they define any, and
                    // reference identity otherwise.
                    if ((p_objA.Bezeichnung != p_objB.Bezeichnung)
                        || (p_objA.Auszahlungskurs != p_objB.Auszahlungskurs)
                        || (p_objA.Tilgungsart != p_objB.Tilgungsart)
                        || (p_objA.Tilgungsfrequenz != p_objB.Tilgungsfrequenz)
                        || (p_objA.Zinssteigerung != p_objB.Zinssteigerung)
                        || (p_objA.ZinssteigerungsRate != p_objB.ZinssteigerungsRate)
                        || (p_objA.Beschreibung != p_objB.Beschreibung))
                    {
                        return false;
                    }
                    // A null list and an empty list count as equal. A null list against a list of
                    // two entries is unequal.
                    if (p_objA.VariantenListe != null)
                    {
                        if (p_objB.VariantenListe == null)
                        {
                            // This is the last check, so returning here skips nothing that would
                            // still be compared.
                            return p_objA.VariantenListe.Count == 0;
                        }
                        {
                            if (p_objA.VariantenListe.Count != p_objB.VariantenListe.Count)
                            {
                                return false;
                            }
                            // Entries are compared by position, so the lists [a, b] and [b, a] are
                            // unequal even though they hold the same variants.
                            for (int i = 0; i <= p_objA.VariantenListe.Count - 1; i++)
                            {
                                if (p_objA.VariantenListe[i] != p_objB.VariantenListe[i])
                                {
                                    return false;
                                }
                            }
                        }
                    }
                    else if (p_objB.VariantenListe != null && p_objB.VariantenListe.Count != 0)
                    {
                        return false;
                    }
                }
                else
                {
                    return false;
                }
            }

            else
            {
                if ((object)p_objA != null)
                {
                    return false;
                }
            }
            return true;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public object Copy()
        {
            // Returns a new instance built by the constructor overload that takes a
            // Kreditkondition. The result is typed as object, so callers must cast it.
            return new Kreditkondition(this);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool operator ==(Kreditkondition p_objA, Kreditkondition p_objB)
        {
            return Kreditkondition.Equals(p_objA, p_objB);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool operator !=(Kreditkondition p_objA, Kreditkondition p_objB)
        {
            // Defined as the exact negation of the static Equals, so the null rules above apply
            // here too.
            return !Kreditkondition.Equals(p_objA, p_objB);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override string ToString()
        {
            // A null name yields an empty string instead of null, so display code can use the
            // result directly.
            return (Bezeichnung == null) ? String.Empty : Bezeichnung;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override bool Equals(object obj)
        {
            // For an object of another type, the "as" cast gives null and the static Equals then
            // compares this against null, which returns false.
            if ((obj == null) && !(obj is Kreditkondition))
            {
                return false;
            }
            return Equals(obj as Kreditkondition);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        public string Bezeichnung
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Bezeichnung; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Bezeichnung = value; }
        }

        public decimal Auszahlungskurs
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Auszahlungskurs; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Auszahlungskurs = value; }
        }

        public Tilgungsart Tilgungsart
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Tilgungsart; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Tilgungsart = value; }
        }

        public Tilgungsfrequenz Tilgungsfrequenz
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Tilgungsfrequenz; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Tilgungsfrequenz = value; }
        }

        public bool Zinssteigerung
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Zinssteigerung; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Zinssteigerung = value; }
        }

        public decimal ZinssteigerungsRate
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_ZinssteigerungsRate; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_ZinssteigerungsRate = value; }
        }

        public String Beschreibung
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_Beschreibung; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_Beschreibung = value; }
        }

        /// <summary>
        /// The getter returns the live list, so adding to it changes this instance and what Equals
        /// and WriteXml see.
        /// </summary>
        public List<Variante> VariantenListe
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return m_VariantenListe; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { m_VariantenListe = value; }
        }
    }
}
