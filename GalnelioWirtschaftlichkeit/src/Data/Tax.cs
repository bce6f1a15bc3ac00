/*
 * Holds the tax settings of a calculation: VAT, income tax with a per-year table, business tax,
 * tax allowance, customer type and depreciation, including a special depreciation percentage and a
 * fixed five-entry split. Each public setter stores its value, marks the block modified and then
 * calls DataChanged. Write emits one XML element per setting in a fixed order and clears the
 * modified flag. Read walks the sibling elements until it reaches an end element, dispatches on
 * each element name and clears the flag again. Read expects the CUSTOMERTYPE element directly
 * after the special-depreciation group, which is the order Write produces.
 */
using System;
using System.Collections;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Data {
	/// <summary>
	/// Klasse fŸr einen Block von Informationen bezŸglich der Steuern
	/// </summary>
	public class Tax : DocData {

		/// <summary>Gibt an, ob der Block X manuell geŠndert wurde</summary>
		private bool isModified = false;
		
		/// <summary>Gibt an, ob Umsatzsteuer eingerechnet werden soll</summary>
		private bool hasVAT;
		/// <summary>Umsatzsteuer in Prozent</summary>
		private decimal vat;
		
		/// <summary>Information, ob der Kunde Steuer bezahlt</summary>
		private bool hasTax;
		
		/// <summary>Gibt die aus der EinkommensteuertabHelle berechnete Steuer wieder.</summary>
		private decimal incomeTax;
		/// <summary>Hashtabelle der Steuern fŸr einzelen Jahre</summary>
		private Hashtable incomeTaxDetail;

		private DepreciationType depreciationType;

		/// <summary>
		/// ungefŸhre jaehrliche Abschreibung
		/// </summary>
		private decimal depreciation;

		/// <summary>
		/// Abschreibungszeitraum.
		/// </summary>
		private int depreciationDuration;

		/// <summary>
		/// Zusaetzliche Abschreibung im ersten Jahr
		/// </summary>
		private bool specialDepreciation;


		private decimal specDeprPer;
		/// <summary>
		/// F¸r die Degressive AfA: Prozent, um die die AfA nach unten gezogen wird.
		/// </summary>
		public decimal SpecDeprPer { 
			get { return specDeprPer; }
			set { specDeprPer = value; isModified = true; DataChanged(); }
		}

		/// <summary>
		/// The constructor fixes this array at five entries and nothing here replaces it, so
		/// SpecDeprDivisionCount is 5 and Write and Read always handle exactly five values.
		/// </summary>
		private decimal[] specDeprDivision;
		/// <summary>
		/// Gibt die Anzahl der Sonderabschreibungen wieder.
		/// </summary>
		public int SpecDeprDivisionCount {
			get { return specDeprDivision.Length; }
		}

		/// <summary>
		/// Gibt eine einzelne Sonderabschreibung wieder.
		/// </summary>
		/// <param name="num">Index der Sonderabschreibung</param>
		/// <returns>Sonderabschreibung</returns>
		public decimal GetSpecDeprDivision(int num) {
			// Out-of-range indexes, including negative ones, return 0 instead of throwing; for
			// example, num = 5 on the five-entry array gives 0.
			if ((0 <= num) && (num < specDeprDivision.Length))
				return specDeprDivision[num];
			return 0;
		}

		/// <summary>
		/// Setzt eine einzelne Sonderabschreibung.
		/// </summary>
		/// <param name="num">Index der Sonderabschreibung</param>
		/// <param name="v">Prozent f¸r die Sonderabschreibung</param>
		public void SetSpecDeprDivision(int num, decimal v) {
			// Out-of-range indexes are ignored without an error, so the array length never
			// changes.
			if ((0 <= num) && (num < specDeprDivision.Length)) {
				specDeprDivision[num] = v;
			}
		}

		/// <summary>
		/// Eigenschaft, die angibt, ob der Block geŠndert wurde.
		/// </summary>
		public override bool IsModified {
			// Every public setter sets this flag, and Write and Read clear it, so it reports
			// changes made since the last save or load.
			get { return isModified; }
		}

		/// <summary>
		/// Besteuerungs-gewinn.
		/// </summary>
		private decimal taxAllowance;

		/// <summary>
		/// Art des Kunden
		/// </summary>
		private CustomerType customerType;

		/// <summary>
		/// Gewerbesteuer als Betrag
		/// </summary>
		private decimal businessTax;
		/// <summary>
		/// Gewerbesteuer als prozentueller Anteil
		/// </summary>
		private decimal businessTax2;

		/// <summary>
		/// Creates a block without a parent by delegating to the parent constructor with null.
		/// </summary>
		public Tax()
			: this(null) {
		}

		/// <summary>
		/// Whether the sales tax on the share of directly used energy is deducted from the
		/// avoided grid costs.
		/// </summary>
		public bool PvContsSucceedsEgTax { get; set; }

		protected override string SectionTag
		{
			get { return XmlTag.TAXDEBIT; }
		}

		public Tax(DocData parent)
			: base(parent) {
			// Both collections are allocated here, before any other member of the instance can use
			// them.
			this.incomeTaxDetail = new Hashtable();
			this.specDeprDivision = new decimal[5];
		}

		public bool HasTax {
			get {
				return hasTax;
			}

			// Every setter in this class follows the same order: store the value, mark the block
			// modified, then call DataChanged, so DataChanged runs with the new value and the flag
			// already in place.
			set {
				hasTax = value;
				isModified = true;
				DataChanged();
			}
		}

		public bool HasVAT {
			get {
				return hasVAT;
			}

			set {
				hasVAT = value;
				isModified = true;
				DataChanged();
			}
		}

		public decimal IncomeTax {
			get {
				return incomeTax;
			}

			set {
				incomeTax = value;
				isModified = true;
				DataChanged();
			}
		}

		public Hashtable IncomeTaxDetail {
			get {
				return incomeTaxDetail; 
			}
			// The table is replaced by reference, not copied. Write casts each value to decimal
			// and writes each key as text that Read parses as an Int32, so entries must map an int
			// year to a decimal amount.
			set {
				incomeTaxDetail = value;
				isModified = true;
				DataChanged();
			}
		}

		public CustomerType CustomerType {
			get {
				return customerType;
			}

			set {
				customerType = value;
				isModified = true;
				DataChanged();
			}
		}

		public decimal BusinessTax {
			get {
				return businessTax;
			}

			set {
				businessTax = value;
				isModified = true;
				DataChanged();
			}
		}
		public decimal BusinessTax2 {
			get {
				return businessTax2;
			}

			set {
				businessTax2 = value;
				isModified = true;
				DataChanged();
			}
		}
		public decimal TaxAllowance {
			get {
				return taxAllowance;
			}

			set {
				taxAllowance = value;
				isModified = true;
				DataChanged();
			}
		}

		public decimal VAT {
			get {
				return vat;
			}

			set {
				vat = value;
				isModified = true;
				DataChanged();
			}
		}
		public DepreciationType DepreciationType {
			get {
				return depreciationType;
			}

			set {
				depreciationType = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// ungefŸhre jaehrliche Abschreibung
		/// </summary>
		public decimal Depreciation {
			get {
				return depreciation;
			}

			set {
				depreciation = value;
				isModified = true;
				DataChanged();
			}
		}
		/// <summary>
		/// Zeitraum,¸ber den die Abschreibung geht.
		/// </summary>
		public int DepreciationDuration {
			get {
				return depreciationDuration;
			}

			set {
				depreciationDuration = value;
				isModified = true;
				DataChanged();
			}
		}
		/// <summary>
		/// Zusaetzliche Abschreibung im ersten Jahr
		/// </summary>
		public bool SpecialDepreciation {
			get {
				return specialDepreciation;
			}

			set {
				specialDepreciation = value;
				isModified = true;
				DataChanged();
			}
		}

		public override void Write(XmlWriter p_Writer) {
			// hasVAT is stored under the AFA key, and Read restores it from the same key, so both
			// sides must change together.
			p_Writer.WriteStartElement(WriterKey.AFA);
			p_Writer.WriteString(XmlConvert.ToString(hasVAT));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.VAT);
			// XmlConvert writes decimals in culture-invariant form, for example 19.5 becomes
			// "19.5" whatever the locale, and XmlConvert.ToDecimal in Read parses that form back.
			p_Writer.WriteString(XmlConvert.ToString(vat));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.HAS_TAX);
			p_Writer.WriteString(XmlConvert.ToString(hasTax));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.DEPRECIATIONTYPE);
			// Enums are written by name, and Read parses them back case-insensitively with
			// Enum.Parse; an unknown name there throws.
			p_Writer.WriteString(depreciationType.ToString());
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.DEPRECIATION);
			p_Writer.WriteString(XmlConvert.ToString(depreciation));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.DEPRECIATIONDURATION);
			p_Writer.WriteString(XmlConvert.ToString(depreciationDuration));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.SPECIALDEPRECIATION);
			p_Writer.WriteString(XmlConvert.ToString(specialDepreciation));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.SPECDEPRPER);
			p_Writer.WriteString(XmlConvert.ToString(specDeprPer));
			p_Writer.WriteEndElement();
			// A wrapper element that holds all five division entries in index order.
			p_Writer.WriteStartElement(WriterKey.SPECDEPRDIVISION);
			for (int i = 0; i < specDeprDivision.Length; i++) {
				p_Writer.WriteStartElement(WriterKey.SPECDEPRDIVISION_ELEM);
				p_Writer.WriteString(XmlConvert.ToString(specDeprDivision[i]));
				p_Writer.WriteEndElement();
			} // for
			p_Writer.WriteEndElement();
			// CUSTOMERTYPE must follow the division wrapper directly, because Read consumes it
			// inside the same branch.
			p_Writer.WriteStartElement(WriterKey.CUSTOMERTYPE);
			p_Writer.WriteString(customerType.ToString());
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.INCOMETAX);
			p_Writer.WriteString(XmlConvert.ToString(incomeTax));
			p_Writer.WriteEndElement();
			// Each per-year entry becomes its own sibling element with the year as an attribute.
			// Hashtable enumeration order is unspecified, so the order of these elements can
			// differ between saves.
			IDictionaryEnumerator myEnumerator = incomeTaxDetail.GetEnumerator();
			while (myEnumerator.MoveNext()) {
				p_Writer.WriteStartElement(WriterKey.INCOMETAXDET_ELEM);
				p_Writer.WriteAttributeString(WriterKey.INCOMETAXDET_YEAR, myEnumerator.Key.ToString());
				p_Writer.WriteString(XmlConvert.ToString((decimal)myEnumerator.Value));
				p_Writer.WriteEndElement();
			}
			p_Writer.WriteStartElement(WriterKey.DEBTTAXBUSINESS);
			p_Writer.WriteString(XmlConvert.ToString(businessTax));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.DEBTTAXBUSINESS2);
			p_Writer.WriteString(XmlConvert.ToString(businessTax2));
			p_Writer.WriteEndElement();
			p_Writer.WriteStartElement(WriterKey.TAXALLOWANCE);
			p_Writer.WriteString(XmlConvert.ToString(taxAllowance));
			p_Writer.WriteEndElement();
			// The flag is cleared only after every element has been written; if the writer throws
			// earlier, the block still counts as modified.
			isModified = false;
		}

		public override void Read(XmlReader reader) {
			//Erst die alte Tabelle lšschen, falls was drin steht:
			incomeTaxDetail.Clear();
			// The loop runs over sibling elements until the reader sits on an end element. Each
			// branch must move the reader past its element, or the loop would not advance.
			while (reader.NodeType != XmlNodeType.EndElement) {   // loop will be terminated when EndElement and Name=TAX
				if (reader.IsStartElement(WriterKey.AFA)) {
					hasVAT = XmlConvert.ToBoolean(reader.ReadElementString(WriterKey.AFA));
				}
				else if (reader.IsStartElement(WriterKey.VAT)) {
					vat = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.VAT));
				}
				else if (reader.IsStartElement(WriterKey.HAS_TAX)) {
					hasTax = XmlConvert.ToBoolean(reader.ReadElementString(WriterKey.HAS_TAX));
				}
				else if (reader.IsStartElement(WriterKey.INCOMETAX)) {
					// This assignment goes through the property instead of the field, so it also
					// marks the block modified and calls DataChanged while loading; the flag is
					// cleared again at the end.
					IncomeTax = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.INCOMETAX));
				}
				else if (reader.IsStartElement(WriterKey.INCOMETAXDET_ELEM)) {
					int myYear;
					decimal myValue;
					// The year is taken from the attribute, which must happen before
					// ReadElementString moves the reader past the element.
					myYear = XmlConvert.ToInt32(reader.GetAttribute(WriterKey.INCOMETAXDET_YEAR));
					myValue = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.INCOMETAXDET_ELEM));
					// Hashtable.Add throws on a repeated year, and clearing the table before the
					// loop keeps entries from an earlier load from colliding.
					incomeTaxDetail.Add(myYear,myValue);
				}
				else if (reader.IsStartElement(WriterKey.DEPRECIATIONTYPE)) {
					depreciationType = (DepreciationType) Enum.Parse(typeof(DepreciationType), reader.ReadElementString(WriterKey.DEPRECIATIONTYPE),true);
				}
				else if (reader.IsStartElement(WriterKey.DEPRECIATION)) {
					depreciation = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.DEPRECIATION));
				}
				else if (reader.IsStartElement(WriterKey.DEPRECIATIONDURATION)) {
					depreciationDuration = XmlConvert.ToInt32(reader.ReadElementString(WriterKey.DEPRECIATIONDURATION));
				}
				else if (reader.IsStartElement(WriterKey.SPECIALDEPRECIATION)) {
					specialDepreciation = XmlConvert.ToBoolean(reader.ReadElementString(WriterKey.SPECIALDEPRECIATION));
				}
				else if (reader.IsStartElement(WriterKey.DEBTTAXBUSINESS)) {
					businessTax = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.DEBTTAXBUSINESS));
				}
				else if (reader.IsStartElement(WriterKey.DEBTTAXBUSINESS2)) {
					businessTax2 = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.DEBTTAXBUSINESS2));
				}
				else if (reader.IsStartElement(WriterKey.TAXALLOWANCE)) {
					taxAllowance = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.TAXALLOWANCE));
				}
				else if (reader.IsStartElement(WriterKey.SPECDEPRPER)) {
					specDeprPer = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.SPECDEPRPER));
				}
				else if (reader.IsStartElement(WriterKey.SPECDEPRDIVISION)) {
					reader.ReadStartElement(WriterKey.SPECDEPRDIVISION);
					// Reads exactly as many entries as the array holds; a file with fewer entries
					// makes ReadElementString fail on the wrapper's closing tag.
					for (int i = 0; i < specDeprDivision.Length; i++) {
						specDeprDivision[i] = XmlConvert.ToDecimal(reader.ReadElementString(WriterKey.SPECDEPRDIVISION_ELEM));
					} // for
					reader.ReadEndElement();
					// CUSTOMERTYPE is read only here, so a CUSTOMERTYPE element in any other
					// position falls through to the exception below.
					customerType = (CustomerType) Enum.Parse(typeof(CustomerType), reader.ReadElementString(WriterKey.CUSTOMERTYPE),true);
				}
				else throw new XmlException(string.Format(StringTable.GetString(StringTable.DOCDATAELEM), reader.Name));
			} // while
			// A completed load counts as unmodified, even after the IncomeTax setter above has set
			// the flag.
			isModified = false;
		} // Read
	}
}
