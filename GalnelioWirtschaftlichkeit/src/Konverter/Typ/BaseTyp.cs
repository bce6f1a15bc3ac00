/*
 * Models a value that is identified only by a text key. Its display name is the StringTable lookup
 * of that key, and equality and hashing compare the key alone. ReadXml runs a generic loop over
 * child elements and hands each one to ReadXMLSelect, which subclasses override to pick up their
 * own fields. WriteXml and GetSchema throw unless a subclass overrides them. Clone copies the key
 * through the copy constructor.
 */
using System;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    public class BaseTyp : IXmlSerializable, ICloneable, IEquatable<BaseTyp>
    {
        private string _TextKey = String.Empty;

        public BaseTyp(string p_TextKey)
        {
            this.TextKey = p_TextKey;
        }
        public BaseTyp(BaseTyp p_BaseTyp)
        {
            this.TextKey = p_BaseTyp.TextKey;
        }


        public virtual XmlSchema GetSchema()
        {
            throw new Exception(ApplicationGlobal.NotImplemented);
        }

        /// <summary>
        /// An empty element is consumed whole and leaves TextKey unchanged. Otherwise the start tag
        /// is read and the loop runs until the end tag with the same local name. Each child element
        /// goes to ReadXMLSelect and is skipped with ReadElementString when that returns false.
        /// Other nodes are stepped over with Read, and if the input ends early the method returns
        /// without reading an end tag.
        /// </summary>
        public void ReadXml(XmlReader reader)
        {
            string name = string.Empty;

            try
            {
                if (reader.IsEmptyElement)
                {
                    reader.ReadElementString();
                    return;
                }
                name = reader.LocalName;

                reader.ReadStartElement(name);
                while (!(name == reader.LocalName && reader.NodeType == XmlNodeType.EndElement))
                {
                    if (reader.NodeType == XmlNodeType.Element)
                    {
                        if (this.ReadXMLSelect(reader) == false)
                            reader.ReadElementString();
                    }
                    else
                    {
                        if (reader.Read() == false)
                            return;
                    }
                }
                reader.ReadEndElement();
            }
            catch (Exception) { throw; }
        }

        public virtual void WriteXml(XmlWriter writer)
        {
            throw new Exception(ApplicationGlobal.NotImplemented);
        }

        /// <summary>
        /// Overrides return true only after they have consumed the current element. If an override
        /// returns true without advancing the reader, the loop in ReadXml keeps seeing the same
        /// element.
        /// </summary>
        public virtual bool ReadXMLSelect(System.Xml.XmlReader reader)
        {
            return false;
        }

        /// <summary>
        /// This yields a plain BaseTyp, so subclasses override it to keep their own type and
        /// fields.
        /// </summary>
        public virtual object Clone()
        {
            return new BaseTyp(this);
        }

        /// <summary>
        /// Only TextKey is compared, so instances of different subclasses that share a key count as
        /// equal.
        /// </summary>
        public bool Equals(BaseTyp other)
        {
            if (ReferenceEquals(other, null))
                return false;

            if (this.TextKey != other.TextKey)
                return false;

            return true;
        }

        public override bool Equals(object obj)
        {
            // A null argument falls through to object.Equals, which returns false.
            if (obj == null)
                return base.Equals(obj);

            if (!(obj is BaseTyp))
                return false;
            else
                return Equals(obj as BaseTyp);
        }

        public override int GetHashCode()
        {
            return this.TextKey.GetHashCode();
        }

        /// <summary>
        /// Two null references are equal. Otherwise the comparison goes to Equals, which compares
        /// TextKey.
        /// </summary>
        public static bool operator ==(BaseTyp objA, BaseTyp objB)
        {
            if (ReferenceEquals(objA, null))
                return ReferenceEquals(objB, null);

            return objA.Equals(objB);
        }

        public static bool operator !=(BaseTyp objA, BaseTyp objB)
        {
            if (ReferenceEquals(objA, null))
                return !ReferenceEquals(objB, null);

            return !objA.Equals(objB);
        }

        /// <summary>
        /// Returns the localised text for the key, and Name exposes the same string.
        /// </summary>
        public override string ToString()
        {
            return StringTable.GetString(TextKey);
        }

        public string Name
        {
            get { return ToString(); }
        }

        public string TextKey
        {
            get { return _TextKey; }
            set { _TextKey = value; }
        }
    }
}
