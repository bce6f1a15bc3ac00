/*
 * Holds the investment cost inputs for an economic-efficiency calculation and stores them as a
 * flat run of XML elements. Every property setter writes its backing field, raises the modified
 * flag and calls DataChanged. Write emits a different set of elements depending on the cost type
 * and on whether a reserve is used, then clears the flag. Read accepts the elements in any order
 * until it reaches an end tag and fills the fields directly. Read does not call DataChanged. Both
 * Read and Write leave IsModified false, so the flag marks only edits made since the last load or
 * save.
 */
using System;
using System.Xml;
using Galnelio.Practices;
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	/// ------------------------------------------------------------
	///
	/// Class:			InvestmentCosts
	///
	/// Description:	Kostendaten in der Wirtschaftlichkeitsberechnung
	///
	/// History:		24.08.2003	created
	///
    /// ------------------------------------------------------------
    /// <summary>
    /// Kostenparameter einer Wirtschaftlichkeitsberechnung.
    /// </summary>
    /// <remarks>
    /// Klasse stellt Kostenarten und -parameter zwecks
    /// Wirtschaftlichkeitsberechnung einer Solar-PV-Anlage zur Verfügung.
    /// </remarks>
	public class InvestmentCosts : DocData	
	{
		/// <summary>
		/// Only forwards the parent to DocData. Every field keeps its language default: decimals
		/// and years are 0, withReserve and isModified are false, and type holds the enum value
		/// whose underlying number is 0.
		/// </summary>
		public InvestmentCosts(DocData parent)
			: base(parent)
		{
		}

		#region Members

		/// <summary>
		/// Set to true by every property setter and reset to false at the end of Write and Read. It
		/// is the only state IsModified reports.
		/// </summary>
		private bool isModified;

		
		/// <summary>
		/// Selects which cost fields Write serialises. Total writes only the lump sum, Detailed
		/// writes the seven component fields, and any other value writes neither group.
		/// </summary>
		private InvestmentCostType type;
		private decimal generator;
		private decimal inverter;
		private decimal counter;
		private decimal connection;
		private decimal installation;
		private decimal misc;
		/// <summary>
		/// A stored value in its own right. Nothing in this class sums generator, inverter,
		/// counter, connection, installation and misc into it, and setting a component leaves it
		/// unchanged.
		/// </summary>
		private decimal total;
		private decimal subsidy;
		private decimal residual;
		/// <summary>
		/// Makes Write emit either deconstrReserve together with years, or deconstruction alone.
		/// The field that is not chosen is kept in memory but is not saved.
		/// </summary>
		private bool withReserve;
		private decimal deconstruction;
		private decimal deconstrReserve;
		/// <summary>
		/// Written only when withReserve is true. Read parses it with XmlConvert.ToInt32, so a
		/// fractional or out-of-range value in the file throws.
		/// </summary>
		private int years;

		#endregion

      		/// <summary>
      		/// Reports the local flag only. Nothing here consults child or parent data.
      		/// </summary>
      		override public bool IsModified
		{
			get{return isModified;}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Type
		/// 
		/// Description:	Type of InvestmentCosts
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public InvestmentCostType Type
		{
			get
			{
				return type;
			}

			// Every setter in this class follows this pattern: store the value, mark the object
			// modified, then notify through DataChanged. The value is stored even when it equals
			// the old one, so re-assigning a value still marks the object modified. No setter
			// checks ranges, so negative costs or years are accepted.
			set
			{
				type = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Generator
		/// 
		/// Description:	Kosten der Module
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Generator
		{
			get
			{
				return generator;
			}

			set
			{
				generator = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Inverter
		/// 
		/// Description:	Kosten der Wechselrichter
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Inverter
		{
			get
			{
				return inverter;
			}

			set
			{
				inverter = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Counter
		/// 
		/// Description:	Kosten für Zähler / Messeinrichtung
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Counter
		{
			get
			{
				return counter;
			}

			set
			{
				counter = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Connection
		/// 
		/// Description:	Kosten Netzanschluß
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Connection
		{
			get
			{
				return connection;
			}

			set
			{
				connection = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Installation
		/// 
		/// Description:	Kosten für Montage
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Installation
		{
			get
			{
				return installation;
			}

			set
			{
				installation = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Misc
		/// 
		/// Description:	Sonstige Kosten (Baukran, Gerüst o.ä.)
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Misc
		{
			get
			{
				return misc;
			}

			set
			{
				misc = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Subsidy
		/// 
		/// Description:	Zuschüsse und Förderungen
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Subsidy
		{
			get
			{
				return subsidy;
			}

			set
			{
				subsidy = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Total
		/// 
		/// Description:	Gesamtkosten
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Total
		{
			get
			{
				return total;
			}

			// Overwrites the lump sum without touching the component fields. When type is
			// Detailed, this value is not written out at all.
			set
			{
				total = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Residual
		/// 
		/// Description:	Bewertung der eingesetzten Komponenten am 
		///					Ende der geplanten Betriebsdauer
		///
		/// History:		24.08.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Residual
		{
			get
			{
				return residual;
			}

			set
			{
				residual = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		WithReserve
		/// 
		/// Description:	Werden eventuelle Ersatzinvestitionen berücksichtigt ?
		///
		/// History:		26.11.2003	created
		///
		/// ------------------------------------------------------------
		public bool WithReserve
		{
			get
			{
				return withReserve;
			}

			set
			{
				withReserve = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Deconstruction
		/// 
		/// Description:	Kosten für Demontage am Ende der Betriebsdauer
		///
		/// History:		26.11.2003	created
		///
		/// ------------------------------------------------------------
		public decimal Deconstruction
		{
			get
			{
				return deconstruction;
			}

			set
			{
				deconstruction = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		DeconstrReserve
		/// 
		/// Description:	Kostenrücklagen für Demontage am Ende der Betriebsdauer
		///
		/// History:		26.11.2003	created
		///
		/// ------------------------------------------------------------
		public decimal DeconstrReserve
		{
			get
			{
				return deconstrReserve;
			}

			set
			{
				deconstrReserve = value;
				isModified = true;
				DataChanged();
			}
		}

		/// ------------------------------------------------------------
		///
		/// Property:		Years
		/// 
		/// Description:	Investitionsnutzungsdauer
		///
		/// History:		17.09.2004	created
		///
		/// ------------------------------------------------------------
		public int Years
		{
			get
			{
				return years;
			}

			set
			{
				years = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Parameter in XML-Format schreiben.
		/// </summary>
		/// <param name="p_Writer">
		/// Writer.
		/// </param>
		public override void Write( XmlWriter p_Writer )
		{
			// The type element always comes first. Read does not depend on that order, but the
			// order of the writes here fixes the layout of saved files.
			p_Writer.WriteStartElement( StringTable.GetString( 9248 ) );
			p_Writer.WriteString( type.ToString() );
			p_Writer.WriteEndElement();

			// Example: with type Total and withReserve false, the output is five elements: type,
			// total, residual, withReserve and deconstruction. With type Detailed and withReserve
			// true, it is twelve: type, the seven component fields, residual, withReserve,
			// deconstrReserve and years.
			if( type == InvestmentCostType.Total )
			{
				p_Writer.WriteStartElement( StringTable.GetString( 9780 ) );
				// XmlConvert formats the decimal culture-invariantly. For example, 1234.5 becomes
				// "1234.5" whatever the UI culture is, which keeps files portable between
				// machines.
				p_Writer.WriteString( XmlConvert.ToString( total ) );
				p_Writer.WriteEndElement();
			}
			else if( type == InvestmentCostType.Detailed )
			{
				p_Writer.WriteStartElement( StringTable.GetString( 9794 ) );
				p_Writer.WriteString( XmlConvert.ToString( generator ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9816 ) );
				p_Writer.WriteString( XmlConvert.ToString( inverter ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9836 ) );
				p_Writer.WriteString( XmlConvert.ToString( installation ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9864 ) );
				p_Writer.WriteString( XmlConvert.ToString( counter ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9882 ) );
				p_Writer.WriteString( XmlConvert.ToString( connection ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9906 ) );
				p_Writer.WriteString( XmlConvert.ToString( misc ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 9918 ) );
				p_Writer.WriteString( XmlConvert.ToString( subsidy ) );
				p_Writer.WriteEndElement();
			}

			// Residual and the reserve flag are written for every cost type, outside the type
			// branches.
			p_Writer.WriteStartElement( StringTable.GetString( 9936 ) );
			p_Writer.WriteString( XmlConvert.ToString( residual ) );
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement( StringTable.GetString( 9956 ) );
			// XmlConvert writes the boolean as "true" or "false". XmlConvert.ToBoolean in Read
			// accepts these and also "1" and "0".
			p_Writer.WriteString( XmlConvert.ToString( withReserve ) );
			p_Writer.WriteEndElement();

			// When the flag is false, deconstrReserve and years are not saved. After a later Read,
			// those fields keep whatever values the object already had.
			if( withReserve )
			{
				p_Writer.WriteStartElement( StringTable.GetString( 9982 ) );
				p_Writer.WriteString( XmlConvert.ToString( deconstrReserve ) );
				p_Writer.WriteEndElement();

				p_Writer.WriteStartElement( StringTable.GetString( 10016 ) );
				p_Writer.WriteString( XmlConvert.ToString( years ) );
				p_Writer.WriteEndElement();
			}
			else
			{
				p_Writer.WriteStartElement( StringTable.GetString( 10030 ) );
				p_Writer.WriteString( XmlConvert.ToString( deconstruction ) );
				p_Writer.WriteEndElement();
			}

			// The flag is cleared only after all elements have been handed to the writer. If a
			// write throws partway through, the object stays marked modified.
			isModified = false;
		}

		/// <summary>
		/// Parameter aus XML - Format einlesen.
		/// </summary>
		/// <param name="reader">
		/// XmlReader.
		/// </param>
		public override void Read( XmlReader reader )
		{
			// The reader is expected to be positioned on the first child element. Each branch
			// consumes exactly one element through ReadElementString, and that advances the reader
			// to the next node. The loop ends on the parent's end tag but leaves the reader on it,
			// so the caller must consume that tag. An element name that matches no branch ends
			// reading with an XmlException. The type element is parsed case-insensitively by
			// Enum.Parse, which throws on a name that is not a member of the enum. Elements that
			// are missing leave their fields unchanged, and an element that appears twice keeps
			// the last value read.
			while( reader.NodeType != XmlNodeType.EndElement )
			{
				if( reader.IsStartElement( StringTable.GetString( 9248 ) ) )
					type = (InvestmentCostType)System.Enum.Parse( typeof(InvestmentCostType), reader.ReadElementString( StringTable.GetString( 9248 ) ), true );

				else if( reader.IsStartElement( StringTable.GetString( 9780 ) ) )
					total = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9780 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9794 ) ) )
					generator = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9794 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9816 ) ) )
					inverter = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9816 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9836 ) ) )
					installation = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9836 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9864 ) ) )
					counter = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9864 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9882 ) ) )
					connection = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9882 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9906 ) ) )
					misc = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9906 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9918 ) ) )
					subsidy = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9918 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9936 ) ) )
					residual = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9936 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9956 ) ) )
					withReserve = XmlConvert.ToBoolean( reader.ReadElementString( StringTable.GetString( 9956 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 9982 ) ) )
					deconstrReserve = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 9982 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 10016 ) ) )
					years = XmlConvert.ToInt32( reader.ReadElementString( StringTable.GetString( 10016 ) ) );

				else if( reader.IsStartElement( StringTable.GetString( 10030 ) ) )
					deconstruction = XmlConvert.ToDecimal( reader.ReadElementString( StringTable.GetString( 10030 ) ) );

				else
					throw new XmlException( string.Format( StringTable.GetString( StringTable.GetString( 4436 ) ), reader.Name ) );
			}

			// Values loaded from the file count as unmodified. Because fields are assigned
			// directly rather than through the setters, no DataChanged notification is raised
			// during loading.
			isModified = false;
		}
	}
}
