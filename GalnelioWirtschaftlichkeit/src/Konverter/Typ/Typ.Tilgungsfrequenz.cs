/*
 * Defines payment frequencies as shared instances, each pairing a text key with the number of
 * months between payments. The static constructor creates the monthly, quarterly, half-yearly and
 * yearly instances with 1, 3, 6 and 12 months. ReadXMLSelect accepts the interval in years or in
 * months and stores it in months, while WriteXml always writes months. TilgungsfrequenzEnum
 * exposes the same four instances through read-only properties.
 */
using Galnelio.Wirtschaftlichkeit.Helper;
using System;
using System.Diagnostics;
using System.Xml;
using System.Xml.Schema;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
	[DebuggerDisplay("Bezeichnung")]
	public partial class Tilgungsfrequenz : BaseTyp
	{
		/// <summary>
		/// Interval in months, 0 until set by a constructor or by ReadXMLSelect.
		/// </summary>
		private int m_MonateBisNaechsteZahlung = 0;

		public static Tilgungsfrequenz Monatlich;

		public static Tilgungsfrequenz Vierteljaehrlich;

		public static Tilgungsfrequenz Halbjaehrlich;

		public static Tilgungsfrequenz Jaehrlich;

		/// <summary>
		/// Returns a new array each call, ordered from the shortest to the longest interval.
		/// </summary>
		public static Tilgungsfrequenz[] getAlleTilgungsfrequenzen()
		{
			Tilgungsfrequenz[] temp = new Tilgungsfrequenz[4];
			temp[0] = Monatlich;
			temp[1] = Vierteljaehrlich;
			temp[2] = Halbjaehrlich;
			temp[3] = Jaehrlich;
			return temp;
		}

		public XmlSchema GetSchema()
		{
			return null;
		}

		public override bool ReadXMLSelect(XmlReader p_reader)
		{
			string strElementname = p_reader.LocalName;
			if (strElementname == null)
				return false;
			// "jaehrlich" gives years and is converted to months, so 2 becomes 24.
			// "nachletzterzahlung" gives months directly, and whichever element is read last sets
			// the value.
			if (strElementname == "jaehrlich")
				MonateBisNaechsteZahlung = XML.ToInt32(p_reader.ReadElementString()) * 12;
			else if (strElementname == "key")
				TextKey = p_reader.ReadElementString();
			else if (strElementname == "nachletzterzahlung")
				MonateBisNaechsteZahlung = XML.ToInt32(p_reader.ReadElementString());
			else
				return false;
			return true;
		}

		/// <summary>
		/// Writes the interval only as "nachletzterzahlung" in months, so a value first read as
		/// years returns as months, for example 24 rather than 2.
		/// </summary>
		public void WriteXml(XmlWriter writer)
		{
			writer.WriteElementString("key", TextKey);
			writer.WriteElementString("nachletzterzahlung", MonateBisNaechsteZahlung.ToString());
		}

		public Tilgungsfrequenz()
			: base("")
		{
		}

		/// <summary>
		/// Builds the copy from the text key and the month count, while Clone uses the constructor
		/// that takes an instance.
		/// </summary>
		public Tilgungsfrequenz Copy()
		{
			return new Tilgungsfrequenz(TextKey, m_MonateBisNaechsteZahlung);
		}

		public override string ToString()
		{
			return base.ToString();
		}

		public override bool Equals(object obj)
		{
			if (obj == null)
				return base.Equals(obj);
			if (!(obj is Tilgungsfrequenz))
				return false;
			return this.Equals(obj as Tilgungsfrequenz);
		}

		/// <summary>
		/// Two frequencies are equal only if their month counts match and the base comparison
		/// succeeds.
		/// </summary>
		public bool Equals(Tilgungsfrequenz p_Obj)
		{
			if (p_Obj.MonateBisNaechsteZahlung != MonateBisNaechsteZahlung)
				return false;
			if (!base.Equals(p_Obj))
				return false;
			return true;
		}

		/// <summary>
		/// Mixes in the month count to match Equals, so equal frequencies give equal hashes.
		/// </summary>
		public override int GetHashCode()
		{
			return base.GetHashCode() ^ MonateBisNaechsteZahlung.GetHashCode();
		}

		public override object Clone()
		{
			return new Tilgungsfrequenz(this);
		}

		/// <summary>
		/// Compares through object casts so the null checks don't reach the overloaded operators,
		/// which call this method.
		/// </summary>
		public static bool Equals(Tilgungsfrequenz p_objA, Tilgungsfrequenz p_objB)
		{
			if ((object)p_objA == null)
				return (object)p_objB == null;
			if ((object)p_objB == null)
				return false;
			return p_objA.Equals(p_objB);
		}

		public static bool operator ==(Tilgungsfrequenz p_ObjA, Tilgungsfrequenz p_ObjB)
		{
			return Equals(p_ObjA, p_ObjB);
		}

		public static bool operator !=(Tilgungsfrequenz p_ObjA, Tilgungsfrequenz p_ObjB)
		{
			return !Equals(p_ObjA, p_ObjB);
		}

		public int MonateBisNaechsteZahlung
		{
			get
			{
				return m_MonateBisNaechsteZahlung;
			}
			set
			{
				m_MonateBisNaechsteZahlung = value;
			}
		}

		static Tilgungsfrequenz()
		{
			Monatlich = new Tilgungsfrequenz("TIL_FREQUENZ_Monatlich", 1);
			Vierteljaehrlich = new Tilgungsfrequenz("TIL_FREQUENZ_Vierteljaehrlich", 3);
			Halbjaehrlich = new Tilgungsfrequenz("TIL_FREQUENZ_Halbjaehrlich", 6);
			Jaehrlich = new Tilgungsfrequenz("TIL_FREQUENZ_Jaehrlich", 12);
		}
	}
	/// <summary>
	/// The private constructor prevents instances. Each getter reads the Tilgungsfrequenz static
	/// field at call time, so it returns whatever that field currently holds.
	/// </summary>
	public sealed class TilgungsfrequenzEnum
	{
		private TilgungsfrequenzEnum()
		{
		}

		public static Tilgungsfrequenz Monatlich
		{
			get
			{
				return Tilgungsfrequenz.Monatlich;
			}
		}

		public static Tilgungsfrequenz Vierteljaehrlich
		{
			get
			{
				return Tilgungsfrequenz.Vierteljaehrlich;
			}
		}

		public static Tilgungsfrequenz Halbjaehrlich
		{
			get
			{
				return Tilgungsfrequenz.Halbjaehrlich;
			}
		}

		public static Tilgungsfrequenz Jaehrlich
		{
			get
			{
				return Tilgungsfrequenz.Jaehrlich;
			}
		}
	}
}
