using System;
using System.Xml;
using System.Xml.Serialization;
using System.Xml.Schema;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Helper;
using System.Diagnostics;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
	[DebuggerDisplay("Bezeichnung")]
	public partial class Anlagentyp : BaseTyp, IXmlSerializable
	{
		#region Fields (4) 

		/// <summary>
		/// Shared instances created in the static constructor. getAlleAnlagenTypen returns these
		/// same objects and does not copy them.
		/// </summary>
		public static Anlagentyp AufGebaeude;
		public static Anlagentyp Laermschutzwand;
		public static Anlagentyp Freiflaeche;
		/// <summary>
		/// Backing value for Typ. It is stored in XML as its integer value, so renumbering
		/// InstallationType members breaks files that were already saved.
		/// </summary>
		private Galnelio.Wirtschaftlichkeit.Data.InstallationType m_Typ;

		#endregion Fields 

		#region Constructors (2) 

		static Anlagentyp()
		{
			// The creation order here differs from the list order in getAlleAnlagenTypen. Only
			// that method fixes the order callers see.
			AufGebaeude	= new Anlagentyp("DSG002714", InstallationType.RoofInstallation);
			Freiflaeche = new Anlagentyp("DSG002715", InstallationType.ClearanceSurface);
			Laermschutzwand = new Anlagentyp("DSG002716", InstallationType.Soundproofing);
		}

		/// <summary>
		/// Initialisiert eine neue Instanz von <see cref="Anlagentyp"/>.
		/// </summary>
		public Anlagentyp() : base("")
		{
	
		}

		#endregion Constructors 

		#region Properties (1) 

		/// <summary>
		/// Typ takes part in Equals and GetHashCode. Do not change it while the instance is held in
		/// a hash-based collection.
		/// </summary>
		public Galnelio.Wirtschaftlichkeit.Data.InstallationType Typ
		{
			get { return m_Typ; }
			set { m_Typ = value; }
		}

		#endregion Properties 

		#region Methods (12) 

		#region Public Methods (10) 

		/// <summary>
		/// Erstellt alle Anlagentypen
		/// </summary>
		public static Anlagentyp[] getAlleAnlagenTypen()
		{
			// Callers receive AufGebaeude, then Laermschutzwand, then Freiflaeche. A new static
			// type must be added here, or it is never offered.
			Anlagentyp[] alleAnlagenTypen = new Anlagentyp[3];

			alleAnlagenTypen[0] = AufGebaeude;
			alleAnlagenTypen[1] = Laermschutzwand;
			alleAnlagenTypen[2] = Freiflaeche;

			return alleAnlagenTypen;
		}

		/// <summary>
		/// Liefert das Schema eines serialisierten XMl Files.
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
			// Handles one child element per call. Returning false tells the caller this element
			// was not consumed.
			string strElement = p_reader.LocalName;

			if (strElement == "TextKey")
				TextKey = p_reader.ReadElementString();
			else if (strElement == "Typ")
				Typ = (InstallationType)XML.ToInt32(p_reader.ReadElementString());
			else
				return false;

			return true;
		}
		/// <summary>
		/// Schreibt alle zu serialisierenden Werte dieser Instanz des Anlagentypes in den XML Stream.
		/// </summary>
		/// <param name="writer">Der XMLWriter Stream, welcher die Anlagentyp Tabelle enthält.</param>
		public void WriteXml(XmlWriter writer)
		{
			// The names TextKey and Typ must match the names in ReadXMLSelect, or the values are
			// lost on reload.
			writer.WriteElementString("TextKey", TextKey);
			writer.WriteElementString("Typ", ((int)Typ).ToString());
		}

		#endregion

		/// <summary>
		/// Erstellt eine Kopie dieses Anlagentypes.
		/// </summary>
		/// <returns>Die Kopie des Anlagentypes.</returns>
		public Anlagentyp Copy()
		{
			// Copies through the copy constructor, so the result compares equal to this instance
			// but is a new reference.
			return new Anlagentyp(this);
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
		/// Vergleicht ob eine übergebenen Objekt identisch mit dieser Anlagentypen ist.
		/// </summary>
		/// <param name="obj">Das zu vergleichende Objekt.</param>
		public override bool Equals(object obj)
		{
			if (obj == null)
				return base.Equals(obj);

			if (!(obj is Anlagentyp))
				return false;

			return this.Equals(obj as Anlagentyp);
		}

		/// <summary>
		/// Vergleicht ob ein übergebenes Objekt identisch mit dieser Anlagentyp ist.
		/// </summary>
		/// <param name="p_Obj">Der zu vergleichende Anlagentyp</param>
		public bool Equals(Anlagentyp p_Obj)
		{
			// p_Obj is not checked for null here. Callers reach this method safely only through
			// the static Equals or the operators.
			if (p_Obj.Typ != Typ)
				return false;

			if (!base.Equals(p_Obj))
				return false;

			return true;
		}

		/// <summary>
		/// Erstellt eine neue, identische Kopie dieser Instanz als Typ der Anlagentypen
		/// </summary>
		public override object Clone()
		{
			return new Anlagentyp(this);
		}

		/// <summary>
		/// Hashfunktion über den Typ des Anlagentypen. 
		/// </summary>
		/// <returns>Der berechnete HashCode.</returns>
		public override int GetHashCode()
		{
			// Uses the same fields as Equals, so equal Anlagentyp instances hash alike.
			return base.GetHashCode() ^ Typ.GetHashCode();
		}



		/// <summary>
		/// Überprüft ob die übergebenen Anlagentypen identisch sind. Dabei können auch NULL Werte als Eingabe string übergeben werden. Wie bei System.String wird hier bei einem Nullverweis als Objekt der Wert als false angesehen.
		/// </summary>
		/// <param name="p_objA">Der erste Anlagentyp, welcher mit dem zweiten Anlagentypen verglichen werden soll.</param>
		/// <param name="p_objB">Der zweite Anlagentyp, welcher mit dem ersten Anlagentypen verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Gleichheitsuntersuchung.</returns>
		public static bool Equals(Anlagentyp p_objA, Anlagentyp p_objB)
		{
			// The casts to object avoid calling the overloaded ==, which would call this method
			// again.
			if (((object)p_objA == null) && ((object)p_objB == null))
				return true;

			if ((object)p_objA == null)
				return false;

			if ((object)p_objB == null)
				return false;

			return p_objA.Equals(p_objB);
		}
		#endregion Public Methods 

		#region Operators (2) 

		/// <summary>
		/// Überprüft ob die übergebenen Anlagentypen identisch sind. 
		/// </summary>
		/// <param name="p_ObjA">Der erste Anlagentyp, welcher mit dem zweiten Anlagentypen verglichen werden soll.</param>
		/// <param name="p_ObjB">Der zweite Anlagentyp, welcher mit dem ersten Anlagentypen verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Gleichheitsuntersuchung.</returns>
		public static bool operator ==(Anlagentyp p_ObjA, Anlagentyp p_ObjB)
		{
			// Resolves to the static two-argument Equals, which handles null, and not to the
			// instance overload.
			return Equals(p_ObjA, p_ObjB);
		}

		/// <summary>
		/// Überprüft ob die übergebenen Anlagentypen unterschiedlich sind. 
		/// </summary>
		/// <param name="p_ObjA">Der erste Anlagentyp, welcher mit dem zweiten Anlagentypen verglichen werden soll.</param>
		/// <param name="p_ObjB">Der zweite Anlagentyp, welcher mit dem ersten Anlagentypen verglichen werden soll.</param>
		/// <returns>Das Ergebnis der Ungleichheitsuntersuchung.</returns>
		public static bool operator !=(Anlagentyp p_ObjA, Anlagentyp p_ObjB)
		{
			return !Equals(p_ObjA, p_ObjB);
		}

		#endregion Operators 

		#endregion Methods 
	}
}
