/*
 * Models a cost type, net or gross, as a value object that pairs a text key from the base type
 * with an EnumKosten value. Two shared instances are built once in the static constructor and can
 * be reached through the KostenartTyp fields, through the KostenartTypEnum properties, or as an
 * array. Instances read and write their text key and kind as XML elements. Equality and hashing
 * combine the kind with the base type's comparison, and the operators route through a null-aware
 * static Equals.
 */
using System;
using System.Xml.Schema;
using System.Xml;
using System.Diagnostics;

using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Helper.Loc.Properties;
using xmlHelper = Galnelio.Wirtschaftlichkeit.Helper.XML;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    public sealed class KostenartTypEnum
    {
        /// <summary>
        /// The private constructor stops instances being made, so the class serves only as an
        /// enum-like way to reach the two shared cost types.
        /// </summary>
        private KostenartTypEnum()
        {
        }

        public static KostenartTyp Netto
        {
            get { return KostenartTyp.Netto; }
        }
        public static KostenartTyp Brutto
        {
            get { return KostenartTyp.Brutto; }
        }
    }

    [DebuggerDisplay("Bezeichnung")]
    public partial class KostenartTyp : BaseTyp
    {
        #region Public
        public static KostenartTyp Netto;
        public static KostenartTyp Brutto;
        /// <summary>
        /// A new array is built on each call, so a caller can change it without affecting other
        /// callers; the order is Netto, then Brutto.
        /// </summary>
        public static KostenartTyp[] getAlleKostenarten()
        {
            KostenartTyp[] kubwArten = new KostenartTyp[2];
            kubwArten[0] = Netto;
            kubwArten[1] = Brutto;
            return kubwArten;
        }
        #endregion
        
        public EnumKosten Art
        {
            get { return this.m_Art; }
            set { this.m_Art = value; }
        }
        private EnumKosten m_Art;

        #region IXmlSerializable Member
        public XmlSchema GetSchema()
        {
            return null;
        }

        /// <summary>
        /// Returns true only when it consumed a known element; for any other name it returns false
        /// without reading, so the caller can handle that element. Enum.Parse throws an
        /// ArgumentException for a value it cannot match.
        /// </summary>
        public override bool ReadXMLSelect(XmlReader p_reader)
        {
            string localName = p_reader.LocalName;
            if (localName == null)
                return false;
            if (localName == Resources.xml_Text)
                this.TextKey = p_reader.ReadElementString();
            else if (localName == Resources.xml_Art)
                this.Art = (EnumKosten)Enum.Parse(typeof(EnumKosten), p_reader.ReadElementString());
            else
                return false;
            return true;
        }

        public void WriteXml(XmlWriter writer)
        {
            writer.WriteElementString(Resources.xml_Text, this.TextKey);
            // Art is written as its enum name; reading parses the name, or an integer value.
            writer.WriteElementString(Resources.xml_Art, this.Art.ToString());
        }
        #endregion

        #region Konstruktor
        public KostenartTyp()
            : base("")
        {

        }
        /// <summary>
        /// Runs once before the first use of the static members, so Netto and Brutto are set before
        /// KostenartTypEnum returns them.
        /// </summary>
        static KostenartTyp()
        {
            Netto = new KostenartTyp(
                Resources.art_Netto,
                EnumKosten.netto
                );
            Brutto = new KostenartTyp(
                Resources.art_Brutto,
                EnumKosten.brutto
                );
        }

        #endregion

        #region "Clone, GetHashCode, ToString, Equals"
        public KostenartTyp Copy()
        {
            return new KostenartTyp(this);
        }
        public override object Clone()
        {
            return new KostenartTyp(this);
        }
        public override int GetHashCode()
        {
            // Objects that are equal share Art, so including Art's hash keeps the result
            // consistent with Equals.
            return base.GetHashCode() ^ this.Art.GetHashCode();
        }
        public override string ToString()
        {
            return base.ToString();
        }
        public override bool Equals(object obj)
        {
            if (obj == null)
                return base.Equals(obj);
            if (obj is KostenartTyp)
                return this.Equals(obj as KostenartTyp);
            return false;
        }
        public bool Equals(KostenartTyp p_Obj)
        {
            // A different Art decides the result before the base comparison runs.
            if (p_Obj.Art != this.Art)
                return false;
            return base.Equals(p_Obj);
        }
        public static bool Equals(KostenartTyp p_objA, KostenartTyp p_objB)
        {
            // The casts to object keep these null checks from calling the overloaded == operator,
            // which would loop back into this method.
            if ((object)p_objA == null)
                if ((object)p_objB == null)
                    return true; //A and B are both null
                else
                    return false; //A is null, but B is not
            else if ((object)p_objB == null)
                return false; //A is not null, but B is
            return p_objA.Equals(p_objB);
        }
        /// <summary>
        /// Both operators go through the static Equals, so null operands on either side are handled
        /// without an exception.
        /// </summary>
        public static bool operator ==(KostenartTyp p_ObjA, KostenartTyp p_ObjB)
        {
            return Equals(p_ObjA, p_ObjB);
        }
        public static bool operator !=(KostenartTyp p_ObjA, KostenartTyp p_ObjB)
        {
            return !Equals(p_ObjA, p_ObjB);
        }
        #endregion
    }
}
