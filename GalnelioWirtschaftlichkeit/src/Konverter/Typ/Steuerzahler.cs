/*
 * Represents a kind of taxpayer as a pair of a string-table key and a CustomerType, with two
 * shared static instances: one for a person and one for a company. Instances round-trip through
 * IXmlSerializable as two child elements, holding the key and the type's integer value. ToString
 * looks the key up in StringTable for display.
 */
namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
	using Galnelio.Wirtschaftlichkeit.Data;
	using Galnelio.Wirtschaftlichkeit.Helper;
	using System;
	using System.Diagnostics;
	using System.Xml;
	using System.Xml.Schema;
	using System.Xml.Serialization;

	[DebuggerDisplay("Bezeichnung")]
	public class Steuerzahler : IXmlSerializable
	{
		/// <summary>
		/// Created once in the static constructor. getAlleSteuerzahler hands out these same two
		/// instances rather than copies.
		/// </summary>
		public static Steuerzahler Einzelperson;
		public static Steuerzahler Koerperschaft;
		private string m_TextKey;
		private CustomerType m_Typ;

		static Steuerzahler()
		{
			Einzelperson = new Steuerzahler(R.Key.Key19846, CustomerType.Person);
			Koerperschaft = new Steuerzahler(R.Key.Key19882, CustomerType.Company);
		}

		public static Steuerzahler[] getAlleSteuerzahler()
		{
			Steuerzahler[] array = new Steuerzahler[] { Einzelperson, Koerperschaft };
			return array;
		}

		public XmlSchema GetSchema()
		{
			return null;
		}

		public void ReadXml(XmlReader reader)
		{
			// A self-closing element carries no data, so it is consumed and the instance keeps its
			// current values.
			if (reader.IsEmptyElement)
			{
				reader.ReadElementString();
				return;
			}

			string str = reader.LocalName;
			reader.ReadStartElement(str);
			// Loops until the end tag whose name matches the wrapper element. Child elements that
			// ReadXMLSelect does not recognize are consumed whole, and other nodes such as
			// whitespace are stepped over.
			while (!((reader.LocalName == str) & (reader.NodeType == XmlNodeType.EndElement)))
			{
				if (reader.NodeType == XmlNodeType.Element)
				{
					if (!ReadXMLSelect(reader))
					{
						reader.ReadElementString();
					}
				}
				else if (!reader.Read())
				{
					// The input ended before the matching end tag, so the method stops without
					// reading it.
					return;
				}
			}
			reader.ReadEndElement();
		}

		/// <summary>
		/// Returns true after consuming one recognized child element. It returns false without
		/// moving the reader, so the caller can skip that element.
		/// </summary>
		public bool ReadXMLSelect(XmlReader p_reader)
		{
			string str = p_reader.LocalName;
			if (str != null)
			{
				if (str == R.Key.Key16064)
				{
					TextKey = p_reader.ReadElementString();
					return true;
				}
				if (str == R.Key.Key16082)
				{
					this.Typ = (CustomerType)XML.ToInt32(p_reader.ReadElementString());
					return true;
				}
			}
			return false;
		}

		public void WriteXml(XmlWriter writer)
		{
			writer.WriteElementString(R.Key.Key16064, TextKey);
			// Typ is written as its underlying integer, which ReadXMLSelect parses back with
			// XML.ToInt32.
			writer.WriteElementString(R.Key.Key16082, ((int)this.Typ).ToString());
		}

		public Steuerzahler()
		{
		}

		public Steuerzahler(string p_TextKey, CustomerType p_Typ)
		{
			this.init(p_TextKey, p_Typ);
		}

		public void init(string p_TextKey, CustomerType p_Typ)
		{
			this.Typ = p_Typ;
			TextKey = p_TextKey;
		}

		public override string ToString()
		{
			return StringTable.GetString(TextKey);
		}

		public Steuerzahler Copy()
		{
			// The new instance has the same key, so it compares == to the original while being a
			// separate object.
			return new Steuerzahler(this.m_TextKey, this.m_Typ);
		}

		public bool Equals(Steuerzahler p_obj)
		{
			return Equals(this, p_obj);
		}

		public static bool Equals(Steuerzahler p_objA, Steuerzahler p_objB)
		{
			if ((object)p_objA == null)
			{
				return (object)p_objB == null;
			}
			if ((object)p_objB == null)
			{
				return false;
			}
			// Only the text key decides the result: two instances with the same key but different
			// Typ values compare equal.
			return p_objA.m_TextKey == p_objB.m_TextKey;
		}

		public override int GetHashCode()
		{
			// The hash and Equals(object) use reference identity, whereas == and
			// Equals(Steuerzahler) compare text keys.
			return base.GetHashCode();
		}

		public override bool Equals(object obj)
		{
			return base.Equals(obj);
		}

		public static bool operator ==(Steuerzahler p_objA, Steuerzahler p_objB)
		{
			return Equals(p_objA, p_objB);
		}

		public static bool operator !=(Steuerzahler p_objA, Steuerzahler p_objB)
		{
			return !Equals(p_objA, p_objB);
		}

		public string TextKey
		{
			get
			{
				return this.m_TextKey;
			}
			set
			{
				this.m_TextKey = value;
			}
		}

		public CustomerType Typ
		{
			get
			{
				return this.m_Typ;
			}
			set
			{
				this.m_Typ = value;
			}
		}
	}
}
