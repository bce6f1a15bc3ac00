/*
 * Models a yes/no answer as a BaseTyp that carries a text key and an EnumJaNein value. The two
 * shared instances Ja and Nein are built once by the static constructor, and
 * getAlleAntwortmoeglichkeiten and JaNeinTypEnum hand those same instances back. XML round-trips
 * through two elements, AuswahlTextKey and Anwort, which WriteXml emits and ReadXMLSelect consumes
 * one at a time. Equality, hashing and the == and != operators all require both the answer value
 * and the base state to match.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Galnelio.Wirtschaftlichkeit.Helper;
using System.Xml.Schema;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    using Galnelio.Wirtschaftlichkeit.Data;
    
    using System.Diagnostics;
    
    using System.Xml;
    
    using System.Xml.Serialization;
    
    using System.Xml.Schema;
    
    /// <summary>
    /// Static access point to the two shared answers; the private constructor prevents any instance
    /// of this holder.
    /// </summary>
    public sealed class JaNeinTypEnum
    {
        private JaNeinTypEnum()
        {
        }
        /// <summary>
        /// Reads the static field on each call, so it returns whatever the static constructor
        /// assigned.
        /// </summary>
        public static JaNeinTyp Ja { get { return JaNeinTyp.Ja; } }
        public static JaNeinTyp Nein { get { return JaNeinTyp.Nein; } }
    }
    
    
    [System.Diagnostics.DebuggerDisplayAttribute("Bezeichnung")]
    public partial class JaNeinTyp : BaseTyp
    {
        
        /// <summary>
        /// Assigned once in the static constructor; the field is public and not readonly.
        /// </summary>
        public static JaNeinTyp Ja;
        
        public static JaNeinTyp Nein;
        
        private Galnelio.Wirtschaftlichkeit.Data.EnumJaNein m_Anwort;
        
        /// <summary>
        /// Builds a new two-element array on every call, ordered Ja then Nein, so changing the
        /// array does not affect the shared fields.
        /// </summary>
        public static JaNeinTyp[] getAlleAntwortmoeglichkeiten()
        {
            JaNeinTyp[] Erg = new JaNeinTyp[2];
            Erg[0] = Ja;
            Erg[1] = Nein;
            return Erg;
        }
        
        /// <summary>
        /// Returns null, so no schema is supplied for this type.
        /// </summary>
        public System.Xml.Schema.XmlSchema GetSchema()
        {
            return null;
        }
        
        /// <summary>
        /// Handles only the element the reader is on: true means it was recognized and read past,
        /// and false means it was left unread.
        /// </summary>
        public override bool ReadXMLSelect(System.Xml.XmlReader p_reader)
        {
            string name = p_reader.LocalName;
            if (name == null)
            {
                return false;
            }
            if ((true 
                        == (name == "AuswahlTextKey")))
            {
                // ReadElementString moves the reader past the end tag, so the next call sees the
                // following element.
                this.TextKey = p_reader.ReadElementString();
            }
            else
            {
                if ((true 
                            == (name == "Anwort")))
                {
                    // The element text is parsed as an EnumJaNein name or integer value.
                    this.Anwort = ((Galnelio.Wirtschaftlichkeit.Data.EnumJaNein)(System.Enum.Parse(typeof(Galnelio.Wirtschaftlichkeit.Data.EnumJaNein), p_reader.ReadElementString())));
                }
                else
                {
                    return false;
                }
            }
            return true;
        }
        
        public override void WriteXml(System.Xml.XmlWriter writer)
        {
            writer.WriteElementString("AuswahlTextKey", this.TextKey);
            // Writes the enum name, which is text that Enum.Parse in ReadXMLSelect accepts when
            // reading it back.
            writer.WriteElementString("Anwort", this.m_Anwort.ToString());
        }
        
        public JaNeinTyp() : 
                base("")
        {
        }
        
        public JaNeinTyp Copy()
        {
            return new JaNeinTyp(this);
        }
        
        public override object Clone()
        {
            return this.Copy();
        }
        
        public override int GetHashCode()
        {
            // XORs in the answer value, so objects that are equal under Equals, which requires the
            // same m_Anwort, hash alike.
            return base.GetHashCode() ^ this.m_Anwort.GetHashCode();
        }
        
        public override string ToString()
        {
            return base.ToString();
        }
        
        public override bool Equals(object obj)
        {
            if ((null == obj))
            {
                return base.Equals(obj);
            }
            JaNeinTyp p_Obj = (obj as JaNeinTyp);
            // The cast to object forces a reference check, avoiding recursion into the overloaded
            // == operator.
            if ((null == (object)p_Obj))
            {
                return false;
            }
            else
            {
                return this.Equals(p_Obj);
            }
        }
        
        public bool Equals(JaNeinTyp p_Obj)
        {
            if ((p_Obj.m_Anwort != this.m_Anwort))
            {
                return false;
            }
            return base.Equals(p_Obj);
        }
        
        public static bool Equals(JaNeinTyp p_objA, JaNeinTyp p_objB)
        {
            // Both null counts as equal; exactly one null counts as unequal; otherwise the
            // instance Equals decides.
            if ((null == (object)p_objA))
            {
                if ((null == (object)p_objB))
                {
                    return true;
                }
                return false;
            }
            if ((null == (object)p_objB))
            {
                return false;
            }
            return p_objA.Equals(p_objB);
        }
        
        /// <summary>
        /// Both operators route through the static Equals, so null operands are handled there.
        /// </summary>
        public static bool operator ==(JaNeinTyp p_ObjA, JaNeinTyp p_ObjB)
        {
            return JaNeinTyp.Equals(p_ObjA, p_ObjB);
        }
        
        public static bool operator !=(JaNeinTyp p_ObjA, JaNeinTyp p_ObjB)
        {
            return (false == JaNeinTyp.Equals(p_ObjA, p_ObjB));
        }
        
        public Galnelio.Wirtschaftlichkeit.Data.EnumJaNein Anwort
        {
            get
            {
                return this.m_Anwort;
            }
            set
            {
                this.m_Anwort = value;
            }
        }
        
        /// <summary>
        /// Creates the shared Ja and Nein answers, each with its own text key and matching
        /// EnumJaNein value.
        /// </summary>
        static JaNeinTyp()
        {
            Ja = new JaNeinTyp("com.Auswahlmoeglichkeiten.Ja", EnumJaNein.Ja);
            Nein = new JaNeinTyp("com.Auswahlmoeglichkeiten.Nein", EnumJaNein.Nein);
        }
    }
}
