/*
 * Holds thirteen contact and postal values (names, address parts, phone numbers, email) as string
 * properties and moves them to and from XML, compares, copies and formats them. WriteXml emits one
 * element per property. ReadXMLSelect consumes one element per call by matching its local name
 * against the same keyed strings WriteXml uses, and hands any other element to the base class. The
 * static Equals compares all thirteen values and backs both == and !=, while Equals(object) and
 * GetHashCode stay with the base class. The get... methods join property values with keyed
 * separator strings and do no null checks.
 */
using System;
using System.Linq;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    public partial class Kontakt : BasisKlasse
    {
        /// <summary>
        /// The thirteen backing fields start as null. The setters store whatever they get, with no
        /// trimming or validation, so every method below must tolerate null values.
        /// </summary>
        private string m_Anrede;

        private string m_Titel;

        private string m_VorName;

        private string m_Name;

        private string m_Strasse;

        private string m_Postleitzahl;

        private string m_Postfach;

        private string m_Ort;

        private string m_Land;

        private string m_Telefon;

        private string m_Fax;

        private string m_Mobil;

        private string m_Email;

        public string Anrede
        {
            get
            {
                return this.m_Anrede;
            }
            set
            {
                this.m_Anrede = value;
            }
        }

        public string Titel
        {
            get
            {
                return this.m_Titel;
            }
            set
            {
                this.m_Titel = value;
            }
        }

        public string VorName
        {
            get
            {
                return this.m_VorName;
            }
            set
            {
                this.m_VorName = value;
            }
        }

        /// <summary>
        /// Name is the only virtual property. WriteXml, the static Equals, setKontakt and the
        /// address builders all read or write it through the property, so an override changes what
        /// they see.
        /// </summary>
        public virtual string Name
        {
            get
            {
                return this.m_Name;
            }
            set
            {
                this.m_Name = value;
            }
        }

        public string Strasse
        {
            get
            {
                return this.m_Strasse;
            }
            set
            {
                this.m_Strasse = value;
            }
        }

        public string Postleitzahl
        {
            get
            {
                return this.m_Postleitzahl;
            }
            set
            {
                this.m_Postleitzahl = value;
            }
        }

        public string Postfach
        {
            get
            {
                return this.m_Postfach;
            }
            set
            {
                this.m_Postfach = value;
            }
        }

        public string Ort
        {
            get
            {
                return this.m_Ort;
            }
            set
            {
                this.m_Ort = value;
            }
        }

        public string Land
        {
            get
            {
                return this.m_Land;
            }
            set
            {
                this.m_Land = value;
            }
        }

        public string Telefon
        {
            get
            {
                return this.m_Telefon;
            }
            set
            {
                this.m_Telefon = value;
            }
        }

        public string Fax
        {
            get
            {
                return this.m_Fax;
            }
            set
            {
                this.m_Fax = value;
            }
        }

        public string Mobil
        {
            get
            {
                return this.m_Mobil;
            }
            set
            {
                this.m_Mobil = value;
            }
        }

        public string Email
        {
            get
            {
                return this.m_Email;
            }
            set
            {
                this.m_Email = value;
            }
        }

        /// <summary>
        /// Writes exactly thirteen sibling elements into whatever element the caller has open,
        /// Titel before Anrede. Each key number here is the same one ReadXMLSelect compares
        /// against, so changing one side alone breaks round trips. XmlWriter.WriteElementString
        /// writes a null value as an empty element, and reading that back yields an empty string
        /// rather than null, so a reloaded copy can compare unequal under the static Equals.
        /// </summary>
        public override void WriteXml(XmlWriter writer)
        {
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17504), this.Titel);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(11348), this.Anrede);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17518), this.VorName);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4252), this.Name);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17536), this.Strasse);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17554), this.Postleitzahl);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17582), this.Postfach);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(11428), this.Ort);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(268), this.Land);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17602), this.Telefon);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4412), this.Fax);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17620), this.Mobil);
            writer.WriteElementString(
                                r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17634), this.Email);
        }

        /// <summary>
        /// Expects the reader positioned on one child element. It returns true when it recognized
        /// the name and consumed the element; otherwise the base class result is returned.
        /// ReadElementString reads the text and moves the reader past the end tag, so on true the
        /// reader already stands after the element. The branches match by name only, so the
        /// elements may arrive in any order.
        /// </summary>
        public override bool ReadXMLSelect(XmlReader p_reader)
        {
            string localName = p_reader.LocalName;
            // A null name cannot match any key, so it goes straight to the base handler.
            if (localName == null)
            {
                return base.ReadXMLSelect(p_reader);
            }

            if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(11348))
            {
                this.Anrede = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17504))
            {
                this.Titel = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17518))
            {
                this.VorName = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4252))
            {
                this.Name = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17536))
            {
                this.Strasse = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17554))
            {
                this.Postleitzahl = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17582))
            {
                this.Postfach = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(11428))
            {
                this.Ort = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(268))
            {
                this.Land = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17602))
            {
                this.Telefon = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4412))
            {
                this.Fax = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17620))
            {
                this.Mobil = p_reader.ReadElementString();
            }
            else if (localName == r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17634))
            {
                this.Email = p_reader.ReadElementString();
            }
            else
            {
                // Unrecognized element names are passed on unchanged, and the base class result is
                // returned as is.
                return base.ReadXMLSelect(p_reader);
            }

            // Reaching this point means exactly one property was set from the current element.
            return true;
        }

        /// <summary>
        /// Builds the copy through the constructor that takes a Kontakt. It is virtual so a derived
        /// type can return a copy of its own type.
        /// </summary>
        public virtual Kontakt Copy()
        {
            return new Kontakt(this);
        }

        /// <summary>
        /// Overload resolution picks the static Equals(Kontakt, Kontakt) below rather than
        /// object.Equals, so this compares field by field.
        /// </summary>
        public bool Equals(Kontakt p_obj)
        {
            return Equals(this, p_obj);
        }

        /// <summary>
        /// Two nulls are equal, and a null against an instance is not. The casts to object keep
        /// these null checks away from the overloaded ==, which would otherwise call back into this
        /// method. Then all thirteen properties are compared with string.Equals, which is ordinal
        /// and case-sensitive and treats null and empty as different. For example, Ort "Berlin"
        /// against "berlin" returns false. The first mismatch returns false, so the order of checks
        /// affects only speed.
        /// </summary>
        public static bool Equals(Kontakt p_objA, Kontakt p_objB)
        {
            if ((object) p_objA == null) return (object) p_objB == null;
            if ((object) p_objB == null) return false;
            if (!string.Equals(p_objA.Anrede, p_objB.Anrede)) return false;

            if (!string.Equals(p_objA.Titel, p_objB.Titel)) return false;

            if (!string.Equals(p_objA.VorName, p_objB.VorName))
            {
                return false;
            }

            if (!string.Equals(p_objA.Name, p_objB.Name))
            {
                return false;
            }

            if (!string.Equals(p_objA.Postleitzahl, p_objB.Postleitzahl))
            {
                return false;
            }

            if (!string.Equals(p_objA.Postfach, p_objB.Postfach))
            {
                return false;
            }

            if (!string.Equals(p_objA.Ort, p_objB.Ort))
            {
                return false;
            }

            if (!string.Equals(p_objA.Strasse, p_objB.Strasse))
            {
                return false;
            }

            if (!string.Equals(p_objA.Land, p_objB.Land))
            {
                return false;
            }

            if (!string.Equals(p_objA.Mobil, p_objB.Mobil))
            {
                return false;
            }

            if (!string.Equals(p_objA.Fax, p_objB.Fax))
            {
                return false;
            }

            if (!string.Equals(p_objA.Telefon, p_objB.Telefon))
            {
                return false;
            }

            // Email is compared last; when all twelve earlier values matched, this comparison
            // decides the result.
            return string.Equals(p_objA.Email, p_objB.Email);
        }

        /// <summary>
        /// Both operators route through the static field-wise comparison, so two separate instances
        /// holding the same thirteen values are ==.
        /// </summary>
        public static bool operator ==(Kontakt p_objA, Kontakt p_objB)
        {
            return Equals(p_objA, p_objB);
        }

        public static bool operator !=(Kontakt p_objA, Kontakt p_objB)
        {
            return !Equals(p_objA, p_objB);
        }

        /// <summary>
        /// Hash code and Equals(object) come from the base class rather than from the thirteen
        /// values. Keep this in mind when putting Kontakt into hash-based collections or comparing
        /// through object, where the field-wise rule of == is not used.
        /// </summary>
        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        public override bool Equals(object obj)
        {
            return base.Equals(obj);
        }

        public override string ToString()
        {
            return base.ToString();
        }

        /// <summary>
        /// Overwrites all thirteen values with those of p_Kontakt. The argument must not be null,
        /// since its properties are read without a check. The Name assignment goes through the
        /// virtual setter.
        /// </summary>
        public void setKontakt(Kontakt p_Kontakt)
        {
            this.Anrede = p_Kontakt.Anrede;
            this.Titel = p_Kontakt.Titel;
            this.VorName = p_Kontakt.VorName;
            this.Name = p_Kontakt.Name;
            this.Strasse = p_Kontakt.Strasse;
            this.Postleitzahl = p_Kontakt.Postleitzahl;
            this.Postfach = p_Kontakt.Postfach;
            this.Ort = p_Kontakt.Ort;
            this.Land = p_Kontakt.Land;
            this.Telefon = p_Kontakt.Telefon;
            this.Fax = p_Kontakt.Fax;
            this.Mobil = p_Kontakt.Mobil;
            this.Email = p_Kontakt.Email;
        }

        /// <summary>
        /// string.Concat treats null parts as empty. With VorName null and Name "Muster", the
        /// result is the separator followed by "Muster", never an exception, and with both null it
        /// is the separator alone.
        /// </summary>
        public string getNameKomplett()
        {
            return string.Concat(this.VorName,
                                 r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(1934),
                                 this.Name);
        }

        /// <summary>
        /// Joins postal code and place with the same separator and the same null behaviour as
        /// getNameKomplett.
        /// </summary>
        public string getPLZundOrt()
        {
            return string.Concat(this.Postleitzahl,
                                 r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(1934),
                                 this.Ort);
        }

        /// <summary>
        /// Builds seven parts in order: Name, separator 17648, Strasse, separator 17648,
        /// Postleitzahl, separator 1934, Ort. Land is left out. Concat treats null entries as
        /// empty, so a missing Strasse leaves the two 17648 separators next to each other.
        /// </summary>
        public string getAdresseAlsAbsender()
        {
            var s = new string[7];
            s[0] = this.Name;
            s[1] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17648);
            s[2] = this.Strasse;
            s[3] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(17648);
            s[4] = this.Postleitzahl;
            s[5] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(1934);
            s[6] = this.Ort;
            return string.Concat(s);
        }

        /// <summary>
        /// Uses the same layout as getAdresseAlsAbsender but with key 4088 between the blocks, and
        /// appends another 4088 separator plus Land, giving nine parts. A null Land still leaves
        /// that trailing separator in the result.
        /// </summary>
        public string getAdresse()
        {
            var s = new string[9];
            s[0] = this.Name;
            s[1] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4088);
            s[2] = this.Strasse;
            s[3] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4088);
            s[4] = this.Postleitzahl;
            s[5] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(1934);
            s[6] = this.Ort;
            s[7] = r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(4088);
            s[8] = this.Land;
            return string.Concat(s);
        }
    }
}
