/*
 * Holds one financing variant (a name, three whole-number periods and a decimal rate) and moves it
 * to and from XML, with value-based equality. WriteXml emits only the child elements, so the
 * caller writes the surrounding element; ReadXml expects the reader on that surrounding start tag
 * and hands each child to ReadXmlSelect. ReadXmlSelect accepts both the plain tag names and the
 * prefixed ones that WriteXml produces, so written data reads back. Equality, the == and !=
 * operators and Equals(object) all route through the static Equals, which compares all five
 * values.
 */
using System;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    /// <summary>
    /// Objektklasse für die Varianten
    /// </summary>
    public partial class Variante
    {

        /* fields */

        private string m_Name;
        /// <summary>
        /// Plain backing fields with no validation in their properties, so zero, negative or
        /// out-of-range values are stored exactly as given.
        /// </summary>
        private int m_Laufzeit;
        private int m_Anlaufjahre;
        private int m_Zinsbindungsfrist;
        private decimal m_Nominalzins;

        /* constructors */

        /// <summary>
        /// Konstruktor Standard
        /// </summary>
		public Variante()
        {
            // Init runs first in every constructor, so any assignment made after it in the other
            // constructors takes precedence.
            Init();
        }
        /// <summary>
        /// Konstruktor für Kopie
        /// </summary>
        /// <param name="p_Variante"></param>
		public Variante(Variante p_Variante)
        {
            Init();
            // p_Variante must not be null, because its properties are read directly; the string
            // Name is shared, which is harmless since strings are immutable.
            Name = p_Variante.Name;
            Laufzeit = p_Variante.Laufzeit;
            Anlaufjahre = p_Variante.Anlaufjahre;
            Zinsbindungsfrist = p_Variante.Zinsbindungsfrist;
            Nominalzins = p_Variante.Nominalzins;
        }
        /// <summary>
        /// Konstruktor mit allen Daten
        /// </summary>
        /// <param name="p_Name"></param>
        /// <param name="p_Laufzeit"></param>
        /// <param name="p_Anlaufjahre"></param>
        /// <param name="p_Zinsbindungsfrist"></param>
        /// <param name="p_Nominalzins"></param>
		public Variante(string p_Name, int p_Laufzeit, int p_Anlaufjahre, int p_Zinsbindungsfrist, decimal p_Nominalzins)
        {
            Init();
            Name = p_Name;
            Laufzeit = p_Laufzeit;
            Anlaufjahre = p_Anlaufjahre;
            Zinsbindungsfrist = p_Zinsbindungsfrist;
            Nominalzins = p_Nominalzins;
        }

        /* properties */
        /// <summary>
        /// Name
        /// </summary>
        public string Name
        {
            get { return m_Name; }
            set { m_Name = value; }
        }
        /// <summary>
        /// The Duration of the project
        /// </summary>
        public int Laufzeit
        {
            get { return m_Laufzeit; }
            set { m_Laufzeit = value; }
        }
        /// <summary>
        /// The start-up years
        /// </summary>
        public int Anlaufjahre
        {
            get { return m_Anlaufjahre; }
            set { m_Anlaufjahre = value; }
        }
        /// <summary>
        /// Time with fixed interests
        /// </summary>
        public int Zinsbindungsfrist
        {
            get { return m_Zinsbindungsfrist; }
            set { m_Zinsbindungsfrist = value; }
        }
        /// <summary>
        /// Norminal interest rate
        /// </summary>
        public decimal Nominalzins
        {
            get { return m_Nominalzins; }
            set { m_Nominalzins = value; }
        }

        #region IXmlSerializable Members
        /// <summary>
        /// Einlesen des XML
        /// </summary>
        /// <param name="reader"></param>

        public void ReadXml(XmlReader reader)
        {

            // Stays null until the wrapper's start tag is read; it then holds the local name whose
            // end tag stops the loop.
            string tagName = null;

            // Any exception thrown while reading stops the read and is not passed to the caller;
            // properties already assigned keep their new values.
            try
            {
                // Read the start tag...
                if (reader.IsEmptyElement)
                {
                    // An empty element carries no data, read the Node...
                    reader.ReadElementString();
                    // ReadElementString on an empty wrapper like <Variante/> consumes it and
                    // returns an empty string, so every property keeps its current value.
                    return;
                }
                else
                {
                    tagName = reader.LocalName;
                    // Consumes the wrapper's start tag so the reader sits on the first child node
                    // or on whitespace before it.
                    reader.ReadStartElement(tagName);
                }

                // Trace for <Variante><Name>A</Name><n07-Laufzeit>20</n07-Laufzeit></Variante>:
                // Name becomes "A", Laufzeit becomes 20, then the reader reaches the Variante end
                // tag and the loop stops.
                while (!(reader.LocalName == tagName && reader.NodeType == System.Xml.XmlNodeType.EndElement))
                {
                    // Only element nodes are dispatched; whitespace, comments and text between
                    // children go to the else branch, which advances one node at a time.
                    if (reader.NodeType == System.Xml.XmlNodeType.Element)
                    {
                        // Unknown elements are skipped
                        if (!ReadXmlSelect(reader))
                        {
                            // An unknown child is read and discarded so that the loop moves past
                            // it instead of seeing the same node again.
                            reader.ReadElementString();
                        }
                    }
                    else if (!reader.Read())
                    {
                        // Read returns false at the end of the input, so the method leaves without
                        // reaching ReadEndElement.
                        return;
                    }
                }

                // Consumes the wrapper's end tag, leaving the reader on the node after this
                // variant for the caller.
                reader.ReadEndElement();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Einlesen XML-Char diskret
        /// </summary>
        /// <param name="reader"></param>
        /// <returns></returns>

        public bool ReadXmlSelect(XmlReader reader)
        {
            // Matching is on the local name only, so a namespace prefix on a child element does
            // not affect which case is chosen.
            string strTagName = reader.LocalName;

            switch (strTagName)
            {
                /* Name */
                case "Name":
                    Name = reader.ReadElementString(); ;
                    break;
                /* Laufzeit */
                case "Laufzeit":
                {
                    Laufzeit = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                /* Anlaufjahre */
                case "Anlaufjahre":
                {
                    Anlaufjahre = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                /* Zinsbindungsfrist */
                case "Zinsbindungsfrist":
                {
                    Zinsbindungsfrist = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                /* Nominalzins */
                case "Nominalzins":
                {
                    Nominalzins = Galnelio.Wirtschaftlichkeit.Helper.XML.ToDecimal(reader.ReadElementString());
                    break;
                }

                // The prefixed names are the ones WriteXml writes; the plain names above fill the
                // same properties, so either form of input gives the same result.
                case "n07-Laufzeit":
                {
                    Laufzeit = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                case "n10-Anlaufjahre":
                {
                    Anlaufjahre = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                case "n12-Zinsbindungsfrist":
                {
                    Zinsbindungsfrist = Galnelio.Wirtschaftlichkeit.Helper.XML.ToInt32(reader.ReadElementString());
                    break;
                }
                case "n14-Nominalzins":
                {
                    Nominalzins = Galnelio.Wirtschaftlichkeit.Helper.XML.ToDecimal(reader.ReadElementString());
                    break;
                }
                // Returning false tells ReadXml that the element was not consumed, so ReadXml must
                // skip it itself.
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Ausschreiben des XML
        /// </summary>
        /// <param name="writer"></param>

        public void WriteXml(XmlWriter writer)
        {
            // Name is the only value written without a prefix; a null Name is written as an empty
            // element.
            writer.WriteElementString("Name", Name);
            // XmlConvert formats without culture, so Laufzeit 20 becomes "20" and a Nominalzins of
            // 4.5 becomes "4.5" whatever the machine's locale.
            writer.WriteElementString("n07-Laufzeit", XmlConvert.ToString(Laufzeit));
            writer.WriteElementString("n10-Anlaufjahre", XmlConvert.ToString(Anlaufjahre));
            writer.WriteElementString("n12-Zinsbindungsfrist", XmlConvert.ToString(Zinsbindungsfrist));
            writer.WriteElementString("n14-Nominalzins", XmlConvert.ToString(Nominalzins));
        }

        #endregion

        #region IEqualable<Variante>
        /// <summary>
        /// Vergleich der Objekte auf Gleichheit
        /// </summary>
        /// <param name="p_obj"></param>
        /// <returns></returns>
        public bool Equals(Variante p_obj)
        {
            // Delegates to the static overload so the instance and static forms give the same
            // result.
            return Equals(this, p_obj);
        }

        /// <summary>
        /// Vergleich der Objekte auf Gleichheit, statisch
        /// </summary>
        /// <param name="p_objA"></param>
        /// <param name="p_objB"></param>
        /// <returns></returns>
        public static bool Equals(Variante p_objA, Variante p_objB)
        {
            // The casts to Object force a reference comparison; comparing as Variante would call
            // the overloaded == below, which calls this method again without end.
            if (((Object)p_objA) == null && ((Object)p_objB) == null) return true;
            // Exactly one side is null here, which counts as unequal.
            if (((Object)p_objA) == null || ((Object)p_objB) == null) return false;

            // Name is compared with the string == operator, so it is an ordinal, case-sensitive
            // comparison of the text, and two null names count as equal.
            return (p_objA.Anlaufjahre == p_objB.Anlaufjahre
                && p_objA.Zinsbindungsfrist == p_objB.Zinsbindungsfrist
                && p_objA.Laufzeit == p_objB.Laufzeit
                && p_objA.Nominalzins == p_objB.Nominalzins
                && p_objA.Name == p_objB.Name) ;
        }

        #endregion

        #region ICloneable
        /// <summary>
        /// Kopiererstellung
        /// </summary>
        /// <returns></returns>
        public Object Copy()
        {
            // Returns a new object built by the copy constructor, so the copy is equal to this one
            // under Equals but is a separate instance.
            return new Variante(this);
        }
        #endregion

        #region members Of Object
        /// <summary>
        /// Opertor ==
        /// </summary>
        /// <param name="p_objA"></param>
        /// <param name="p_objB"></param>
        /// <returns></returns>
        public static bool operator ==(Variante p_objA, Variante p_objB)
        {
            // Both operands may be null; two nulls compare equal.
            return Equals(p_objA, p_objB);
        }
        /// <summary>
        /// Operator !=
        /// </summary>
        /// <param name="p_objA"></param>
        /// <param name="p_objB"></param>
        /// <returns></returns>
        public static bool operator !=(Variante p_objA, Variante p_objB)
        {
            return !(Equals(p_objA, p_objB));
        }
        /// <summary>
        /// ToString
        /// </summary>
        /// <returns></returns>
        public override string ToString()
        {
            // Returns Name unchanged, which is null when Name is null.
            return this.Name;
        }
        /// <summary>
        /// Anpassung für Equals-Ersatz
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        public override bool Equals(object obj)
        {
            // The is test already rejects null; any Variante is passed to the typed Equals, which
            // compares the five values.
            if (obj == null || !(obj is Variante))
                return false;
            else
                return this.Equals(obj as Variante);

        }
        /// <summary>
        /// HashCode
        /// </summary>
        /// <returns></returns>
        public override int GetHashCode()
        {
            return base.GetHashCode();
        }
        #endregion
    }
}
