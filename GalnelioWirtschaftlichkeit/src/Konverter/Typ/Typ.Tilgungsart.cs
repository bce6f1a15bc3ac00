/*
 * Defines the repayment types as shared instances, each pairing a text key, passed to BaseTyp,
 * with an AmortisationMethod. The static constructor creates Annuitaet and Rate, and
 * getAlleTilgungsarten hands them out. ReadXMLSelect loads an instance one child element at a
 * time, and WriteXml writes it back. Equality and hashing combine the base state with Methode, so
 * copies compare equal to the shared instances.
 */
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Helper;
using System;
using System.Diagnostics;
using System.Xml;
using System.Xml.Schema;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    [DebuggerDisplay("Bezeichnung")]
    public partial class Tilgungsart : BaseTyp
    {
        /// <summary>
        /// Starts as the enum's zero value until the constructor or ReadXMLSelect assigns a method.
        /// </summary>
        private AmortisationMethod m_Methode = 0;
        public static Tilgungsart Annuitaet;
        public static Tilgungsart Rate;

        /// <summary>
        /// Builds a new array on each call, so callers can change it without touching the static
        /// fields, though its elements are the shared instances, in the order Annuitaet, Rate.
        /// </summary>
        public static Tilgungsart[] getAlleTilgungsarten()
        {
            Tilgungsart[] temp = new Tilgungsart[2];
            temp[0] = Annuitaet;
            temp[1] = Rate;
            return temp;
        }

        public XmlSchema GetSchema()
        {
            return null;
        }

        /// <summary>
        /// Handles only the element under the reader. It returns false for any other name without
        /// reading it, so the caller can skip or handle that element itself.
        /// </summary>
        public override bool ReadXMLSelect(XmlReader p_reader)
        {
            string strElementname = p_reader.LocalName;
            if (strElementname == null)
                return false;
            // "name" holds the method as an integer that is cast to the enum, while "methode"
            // holds the enum name parsed by Enum.Parse. Both set Methode, so the later element
            // wins.
            if (strElementname == "name")
                Methode = (AmortisationMethod)XML.ToInt32(p_reader.ReadElementString());
            else if (strElementname == "key")
                TextKey = p_reader.ReadElementString();
            else if (strElementname == "methode")
                Methode = (AmortisationMethod)Enum.Parse(typeof(AmortisationMethod), p_reader.ReadElementString());
            else
                return false;
            return true;
        }

        /// <summary>
        /// Writes only the "key" and "methode" forms, so output is read back through the
        /// name-parsing branch of ReadXMLSelect.
        /// </summary>
        public void WriteXml(XmlWriter writer)
        {
            writer.WriteElementString("key", this.TextKey);
            writer.WriteElementString("methode", this.Methode.ToString());
        }

        public Tilgungsart()
            : base("")
        {
        }

        public Tilgungsart Copy()
        {
            return new Tilgungsart(this);
        }

        public override object Clone()
        {
            return new Tilgungsart(this);
        }

        /// <summary>
        /// XORs in Methode because Equals also compares Methode, so equal objects give equal
        /// hashes.
        /// </summary>
        public override int GetHashCode()
        {
            return base.GetHashCode() ^ Methode.GetHashCode();
        }

        public override string ToString()
        {
            return base.ToString();
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
                return base.Equals(obj);
            if (!(obj is Tilgungsart))
                return false;
            return this.Equals(obj as Tilgungsart);
        }

        public bool Equals(Tilgungsart p_Obj)
        {
            if (p_Obj.Methode != Methode)
                return false;
            if (!base.Equals(p_Obj))
                return false;
            return true;
        }

        /// <summary>
        /// The casts to object keep the null checks from calling the overloaded == operator, which
        /// would call back into this method and recurse.
        /// </summary>
        public static bool Equals(Tilgungsart p_objA, Tilgungsart p_objB)
        {
            if ((object)p_objA == null)
                return (object)p_objB == null;
            if ((object)p_objB == null)
                return false;
            return p_objA.Equals(p_objB);
        }

        public static bool operator ==(Tilgungsart p_ObjA, Tilgungsart p_ObjB)
        {
            return Equals(p_ObjA, p_ObjB);
        }

        public static bool operator !=(Tilgungsart p_ObjA, Tilgungsart p_ObjB)
        {
            return !Equals(p_ObjA, p_ObjB);
        }

        public AmortisationMethod Methode
        {
            get
            {
                return m_Methode;
            }
            set
            {
                m_Methode = value;
            }
        }

        static Tilgungsart()
        {
            Annuitaet = new Tilgungsart("TILGUNG_Annuitaet", AmortisationMethod.Annuity);
            Rate = new Tilgungsart("TILGUNG_Rate", AmortisationMethod.Retainage);
        }
    }
}
