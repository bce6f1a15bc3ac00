using System;
using System.Xml;
using System.Xml.Serialization;
using System.Xml.Schema;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Helper;
using System.Diagnostics;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    /// <summary>
    /// Dies ist ein spezieller Typ der als n:m Tabelle benötigt wird.
    /// </summary>
	[DebuggerDisplay("Bezeichnung")]
	public partial class Abschreibungsmethode : BaseTyp
	{
		#region Fields (2) 

		/// <summary>
		/// Backing value for Typ. It is written to XML as its integer value, so renumbering
		/// DepreciationType members breaks files that were already saved.
		/// </summary>
		private Data.DepreciationType m_Typ;
		public static Abschreibungsmethode Linear;
		public static Abschreibungsmethode Degressiv;

		#endregion Fields 

		#region Constructors (2) 

		/// <summary>
		/// Creates the two shared instances once. getAlleAbschreibungsmethoden returns these same
		/// objects, so changing their fields affects every caller that holds them.
		/// </summary>
		static Abschreibungsmethode()
		{
			Linear = new Abschreibungsmethode("DSG003033", DepreciationType.Linear);
			Degressiv = new Abschreibungsmethode("DSG003034", DepreciationType.Declining);
	
		}

		/// <summary>
		/// Initialisiert eine neue Instanz von <see cref="Abschreibungsmethode"/>.
		/// </summary>
		public Abschreibungsmethode() : base("")
		{
	
		}

		#endregion Constructors 

		#region Properties (1) 

		/// <summary>
		/// Setting this changes both Equals and GetHashCode. Do not change it while the instance is
		/// a key in a hash-based collection.
		/// </summary>
		public Galnelio.Wirtschaftlichkeit.Data.DepreciationType Typ
		{
			get { return m_Typ; }
			set { m_Typ = value; }
		}

		#endregion Properties 

		#region Methods (12) 

		#region Public Methods (9) 

		/// <summary>
		/// Liefert alle Abschreibungsmethoden.
		/// </summary>
		/// <returns>Alle Abschreibungsmethoden.</returns>
		public static Abschreibungsmethode[] getAlleAbschreibungsmethoden()
		{
			// The order here, Linear first and then Degressiv, is the order callers receive. A new
			// static method must be added here as well, or it never appears in the list.
			Abschreibungsmethode[] alleAbschr = new Abschreibungsmethode[2];

			alleAbschr[0] = Linear;
			alleAbschr[1] = Degressiv;

			return alleAbschr;
		}

		/// <summary>
		/// Liefert das Schema eines serialisierten XML Files.
		/// </summary>
		public XmlSchema GetSchema()
		{
			return null;
		}

		#region ReadXml/WriteXml
		/// <summary>
		/// Liest die spezifischen XML Elemente der von ihr abgeleiteten Klasse aus dem XMLReader.
		/// </summary>
		/// <param name="p_reader">Der XMLReader aus der die Werte ausgelesen werden sollen.</param>
		/// <returns><c>True</c> wenn das einzulesende Element in <c>p_reader</c>.NodeType == XmlNodeType.Element liegt, 
		/// ansonsten <c>False</c> wenn im Objekt weiter gelesen werden kann.</returns>
		public override bool ReadXMLSelect(XmlReader p_reader)
		{
			// Called once per child element. Returning false leaves an unknown element unread, so
			// the caller decides whether to skip it.
			string strElement = p_reader.LocalName;

			if (strElement == "TextKey")
				TextKey = p_reader.ReadElementString();
			else if (strElement == "Typ")
				Typ = (DepreciationType)XML.ToInt32(p_reader.ReadElementString());
			else
				return false;

			return true;
		}

		/// <summary>
		/// Schreibt alle zu serialisierenden Werte dieser Instanz einer Abschreibungsmethode in den XML Stream.
		/// </summary>
		/// <param name="writer">Der XMLWriter Stream, welcher die Abschreibungsmethode enthält.</param>
		public void WriteXml(XmlWriter writer)
		{
			// Element names and their order must match the ones ReadXMLSelect looks for, or values
			// are lost on reload.
			writer.WriteElementString("TextKey", TextKey);
			writer.WriteElementString("Typ", ((int)Typ).ToString());
		}

		#endregion

		/// <summary>
		/// Kopiert diese Abschreibungsmethode.
		/// </summary>
		public Abschreibungsmethode Copy()
		{
			// Builds a new instance from the text key and the type, so the copy equals this one
			// but is a different reference. Copy and Clone both produce this result.
			return new Abschreibungsmethode(TextKey, m_Typ);
		}

		/// <summary>
		/// Erstellt eine neue, identische Kopie dieser Instanz als Typ der Abschreibungsmethode
		/// </summary>
		public override object Clone()
		{
			return new Abschreibungsmethode(TextKey, Typ);
		}

		/// <summary>
		/// Vergleicht ob eine übergebenen Objekt identisch mit dieser Abschreibungsmethode ist.
		/// </summary>
		/// <param name="obj">Das zu vergleichende Objekt.</param>
		/// <returns>Das Ergebnis des Vergleiches, <c>True</c> wenn beide Objekte gleich sind, ansonsten <c>False</c>.</returns>
		public override bool Equals(object obj)
		{
			// For null this passes the call to base.Equals instead of returning false directly.
			if (obj == null)
				return base.Equals(obj);

			if (!(obj is Abschreibungsmethode))
				return false;

			// Calls the typed overload, which compares Typ first and then the base fields.
			return this.Equals(obj as Abschreibungsmethode);
		}

		/// <summary>
		/// Vergleicht, ob eine übergebene Abschreibungsmethode identisch mit dieser Abschreibungsmethode ist.
		/// </summary>
		/// <param name="p_Obj">Die zu vergleichende Abschreibungsmethode.</param>
		/// <returns>Das Ergebnis des Vergleiches, <c>True</c> wenn beide Abschreibungsmethoden gleich sind, ansonsten <c>False</c>.</returns>
		public bool Equals(Abschreibungsmethode p_Obj)
		{
			// p_Obj is dereferenced without a null check, so a direct call with null throws. The
			// static Equals and the operators check for null before they get here.
			if (p_Obj.Typ != Typ)
				return false;

			if (!base.Equals(p_Obj))
				return false;

			return true;
		}

		/// <summary>
		/// Hashfunktion über den Typ der Abschreibungsmethode. 
		/// </summary>
		/// <returns>Der berechnete HashCode.</returns>
		public override int GetHashCode()
		{
			// Combines the base hash with the type, the same fields that Equals compares, so equal
			// instances give equal hashes.
			return base.GetHashCode() ^ m_Typ.GetHashCode();
		}


		/// <summary>
		/// Gibt eine <see cref="String"/> Repräsentation dieses Typen zurück.
		/// </summary>
		/// <returns>
		/// Ein <see cref="String"/> der diese Instanz repräsentiert.
		/// </returns>
		public override string ToString()
		{
			return base.ToString();
		}

		/// <summary>
		/// Überprüft ob die übergebenen Abschreibungsmethode identisch sind. Dabei können auch NULL Werte als Eingabe string übergeben werden. Wie bei System.String wird hier bei einem Nullverweis als Objekt der Wert als false angesehen.
		/// </summary>
		/// <param name="p_objA">Die erste Abschreibungsmethode, welche mit der zweiten Abschreibungsmethode verglichen werden soll.</param>
		/// <param name="p_objB">Die zweite Abschreibungsmethode, welche mit der ersten Abschreibungsmethode verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Gleichheitsuntersuchung.</returns>
		public static bool Equals(Abschreibungsmethode p_objA, Abschreibungsmethode p_objB)
		{
			// Every check casts to object first. Comparing with == on this type would call the
			// overloaded operator again and recurse without end.
			if (((object)p_objA == null) && ((object)p_objB == null))
				return true;

			if ((object)p_objA == null)
				return false;

			if ((object)p_objB == null)
				return false;

			// Both sides are non-null at this point, so the typed Equals can read p_objB.Typ.
			return p_objA.Equals(p_objB);
		}
		#endregion Public Methods 

		#region Operators (2) 

		/// <summary>
		/// Überprüft ob die übergebenen Abschreibungsmethode identisch sind. 
		/// </summary>
		/// <param name="p_ObjA">Die erste Abschreibungsmethode, welche mit der zweiten Abschreibungsmethode verglichen werden soll.</param>
		/// <param name="p_ObjB">Die zweite Abschreibungsmethode, welche mit der ersten Abschreibungsmethode verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Gleichheitsuntersuchung.</returns>
		public static bool operator ==(Abschreibungsmethode p_ObjA, Abschreibungsmethode p_ObjB)
		{
			// == compares values, not references. A Copy therefore compares equal to the shared
			// static instance it came from.
			return Abschreibungsmethode.Equals(p_ObjA, p_ObjB);
		}

		/// <summary>
		/// Überprüft ob die übergebenen Abschreibungsmethode unterschiedlich sind.
		/// </summary>
		/// <param name="p_ObjA">Die erste Abschreibungsmethode, welche mit der zweiten Abschreibungsmethode verglichen werden soll.</param>
		/// <param name="p_ObjB">Die zweite Abschreibungsmethode, welche mit der ersten Abschreibungsmethode verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Ungleichheitsuntersuchung.</returns>
		public static bool operator !=(Abschreibungsmethode p_ObjA, Abschreibungsmethode p_ObjB)
		{
			return !Equals(p_ObjA, p_ObjB);
		}

		#endregion Operators 

		#endregion Methods 
	}
}
