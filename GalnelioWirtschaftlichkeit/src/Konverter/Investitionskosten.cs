/*
 * Holds the eighteen investment-cost values of an economic calculation and turns them into XML and
 * back. The values come from one of three constructors or from ReadXml, which walks the children
 * of a wrapping element and hands each one to ReadXmlSelect. WriteXml writes the same values as
 * child elements into an element the caller has already opened. Static Equals and the == and !=
 * operators compare contents field by field. Copy builds an independent duplicate through the copy
 * constructor. The total methods marked Obsolete build on each other: GetGesamtbetrag may fall
 * back to GetGesamtbetragMitZuschuessen, which subtracts Zuschuesse from
 * GetGesamtbetragOhneZuschuesse.
 */
namespace Galnelio.Wirtschaftlichkeit.Konverter {
    using System;
    using Galnelio.Wirtschaftlichkeit.Helper;
    using System.Xml;
    using System.Xml.Serialization;

    public class Investitionskosten {
        private decimal m_Generator;
        private decimal m_Wechselrichter;
        private decimal m_Netzanschluss;
        private decimal m_InstallateurMaterial;
        private decimal m_Ueberwachungssysteme;
        private decimal m_Sonstiges;
        private decimal m_Zuschuesse;
        /// <summary>
        /// Total used when Berechnungsart is Pauschal; GetGesamtbetrag also returns it whenever it
        /// is above zero, whatever the Berechnungsart.
        /// </summary>
        private decimal m_GesamtsummePauschal;
        /// <summary>
        /// Total used when Berechnungsart is Spezifisch; it is stored as given and never computed
        /// from the other parts here.
        /// </summary>
        private decimal m_GesamtsummeSpezifisch;
        private decimal m_Restwert;
        private bool m_MitRuecklagen;
        private decimal m_RueckstellungEinmalbetrag;
        private decimal m_RueckstellungRueckbau;
        /// <summary>
        /// Starts at 1 in the parameterless constructor, while every other number starts at zero.
        /// </summary>
        private int m_JahreRueckstellung;
        /// <summary>
        /// Chooses which total GetGesamtbetragOhneZuschuesse returns: the sum of parts, the lump
        /// sum or the specific total.
        /// </summary>
        private BerechnungInvestitionskosten m_Berechnungsart;
        private AngabeRueckbaukosten m_AngabeKostenRueckbau;
        private decimal m_MaterialkostenElektro;
        private decimal m_MaterialkostenGestell;

        /// <summary>
        /// Gives a neutral starting state: all amounts zero, no reserves, detailed calculation and
        /// a one-off dismantling amount. MaterialkostenElektro and MaterialkostenGestell are not
        /// assigned here and keep their field default of zero.
        /// </summary>
        public Investitionskosten() {
            this.Generator = 0;
            this.Wechselrichter = 0;
            this.InstallateurMaterial = 0;
            this.Sonstiges = 0;
            this.GesamtsummePauschal = 0;
            this.Zuschuesse = 0;
            this.Restwert = 0;
            this.RueckstellungRueckbau = 0;
            this.MitRuecklagen = false;
            this.RueckstellungEinmalbetrag = 0;
            // One year rather than zero, matching the value ReadXml leaves in place when the
            // element is missing.
            this.JahreRueckstellung = 1;
            this.Berechnungsart = BerechnungInvestitionskosten.Detailliert;
            this.AngabeKostenRueckbau = AngabeRueckbaukosten.Einmalbetrag;
            this.Netzanschluss = 0;
            this.Ueberwachungssysteme = 0;
            this.GesamtsummeSpezifisch = 0;
        }

        /// <summary>
        /// The parameter order differs from the assignment order below, so callers must match
        /// arguments by position with care: p_Netzanschluss and p_Ueberwachungssysteme come after
        /// p_Jahre, and p_GesamtsummeSpezifisch is last.
        /// </summary>
        public Investitionskosten(decimal p_Generator,
                                  decimal p_Wechselrichter,
                                  decimal p_InstallateurMaterial,
                                  decimal p_Sonstiges,
                                  decimal p_Gesamt,
                                  decimal p_Zuschuesse,
                                  decimal p_Restwert,
                                  decimal p_Rueckbaukosten,
                                  bool p_MitRuecklagen,
                                  decimal p_RueckstellungRueckbau,
                                  int p_Jahre,
                                  decimal p_Netzanschluss,
                                  decimal p_Ueberwachungssysteme,
                                  BerechnungInvestitionskosten p_Berechnungsart,
                                  AngabeRueckbaukosten p_AngabeKostenRueckbau,
                                  decimal p_MaterialkostenElektro,
                                  decimal p_MaterialkostenGestell,
                                  decimal p_GesamtsummeSpezifisch) {
            this.Generator = p_Generator;
            this.Wechselrichter = p_Wechselrichter;
            this.InstallateurMaterial = p_InstallateurMaterial;
            this.Sonstiges = p_Sonstiges;
            this.GesamtsummePauschal = p_Gesamt;
            this.Zuschuesse = p_Zuschuesse;
            this.Restwert = p_Restwert;
            this.MitRuecklagen = p_MitRuecklagen;
            // p_Rueckbaukosten fills RueckstellungEinmalbetrag, while p_RueckstellungRueckbau
            // fills the property of the same name.
            this.RueckstellungEinmalbetrag = p_Rueckbaukosten;
            this.RueckstellungRueckbau = p_RueckstellungRueckbau;
            this.JahreRueckstellung = p_Jahre;
            this.Berechnungsart = p_Berechnungsart;
            this.AngabeKostenRueckbau = p_AngabeKostenRueckbau;
            this.Netzanschluss = p_Netzanschluss;
            this.Ueberwachungssysteme = p_Ueberwachungssysteme;
            this.MaterialkostenElektro = p_MaterialkostenElektro;
            this.MaterialkostenGestell = p_MaterialkostenGestell;
            this.GesamtsummeSpezifisch = p_GesamtsummeSpezifisch;
        }

        /// <summary>
        /// Copies all eighteen values. They are all decimals, bools, ints or enums, so the new
        /// object shares no state with the source. A null argument throws on the first property
        /// access.
        /// </summary>
        public Investitionskosten ( Investitionskosten p_Investitionskosten ) {
            this.Generator = p_Investitionskosten.Generator;
            this.Wechselrichter = p_Investitionskosten.Wechselrichter;
            this.InstallateurMaterial = p_Investitionskosten.InstallateurMaterial;
            this.Sonstiges = p_Investitionskosten.Sonstiges;
            this.GesamtsummePauschal = p_Investitionskosten.GesamtsummePauschal;
            this.Zuschuesse = p_Investitionskosten.Zuschuesse;
            this.Restwert = p_Investitionskosten.Restwert;
            this.MitRuecklagen = p_Investitionskosten.MitRuecklagen;
            this.RueckstellungEinmalbetrag = p_Investitionskosten.RueckstellungEinmalbetrag;
            this.RueckstellungRueckbau = p_Investitionskosten.RueckstellungRueckbau;
            this.JahreRueckstellung = p_Investitionskosten.JahreRueckstellung;
            this.Berechnungsart = p_Investitionskosten.Berechnungsart;
            this.AngabeKostenRueckbau = p_Investitionskosten.AngabeKostenRueckbau;
            this.Netzanschluss = p_Investitionskosten.Netzanschluss;
            this.Ueberwachungssysteme = p_Investitionskosten.Ueberwachungssysteme;
            this.MaterialkostenElektro = p_Investitionskosten.MaterialkostenElektro;
            this.MaterialkostenGestell = p_Investitionskosten.MaterialkostenGestell;
            this.GesamtsummeSpezifisch = p_Investitionskosten.GesamtsummeSpezifisch;
        }

        #region "IXMLSerializable "
        /// <summary>
        /// Liest die XML-Werte aus
        /// </summary>
        /// <param name="reader"></param>
        public void ReadXml(System.Xml.XmlReader reader) {
            // Stays null until the start tag is read; it then names the end tag that closes the
            // loop.
            string LocalName = null;

            // Any exception from reading or converting is caught below and discarded, so values
            // assigned before it stay set and the method returns normally.
            try {
                // An empty element such as <Investitionskosten/> has no children: it is consumed
                // and every value keeps what it held before the call.
                if (reader.IsEmptyElement) {
                    reader.ReadElementString();
                    return;
                }
                // Saves the wrapper's own name, so a child element with the same name does not end
                // the loop, as only its EndElement node does.
                LocalName = reader.LocalName;
                reader.ReadStartElement(LocalName);
                // Runs until the closing tag of the wrapper is reached. Both conditions are
                // evaluated on each pass, which gives the same result as a short-circuit test
                // here.
                while (!((reader.LocalName == LocalName) & (reader.NodeType == XmlNodeType.EndElement))) {
                    // Whitespace, comments and other non-element nodes are stepped over one at a
                    // time. If the stream ends before the closing tag, the method returns without
                    // reading an end element.
                    if (reader.NodeType != XmlNodeType.Element) {
                        if (!reader.Read()) {
                            return;
                        }
                        continue;
                    }

                    // ReadXmlSelect consumes the element it recognises. An unrecognised child must
                    // still be consumed here, or the reader would stay on it and the loop would
                    // never advance.
                    if (!ReadXmlSelect(reader)) {
                        // ungekannter Wert
                        reader.ReadElementString();
                    }
                }
                // Moves past the wrapper's closing tag so the caller's reader is positioned on the
                // next sibling.
                reader.ReadEndElement();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// ließt einen Wert aus und gibt True zurück wenn der Wert erkannt wurde
        /// </summary>
        /// <param name="reader">Reader aus dem geladen wird</param>
        /// <returns>True wenn der Wert erkannt wird, False wird der Wert nicht erkannt wird</returns>
        public bool ReadXmlSelect(System.Xml.XmlReader reader) {
            // Each case reads the whole element with ReadElementString, which also moves the
            // reader past it. If an element appears twice, the later one wins.
            switch (reader.LocalName) {
                #region "fieldnames"
                // The element names Material, ArbeitMontag, ArbeitElektrogeraete and ArbeitPlanung
                // are accepted on input only. WriteXml never writes them, so a loaded file is
                // saved back under the current names.
                case "Material":
                    this.GesamtsummePauschal = XML.ToDecimal(reader.ReadElementString());
                    break;

                // Shares its target with RueckstellungEinmalbetrag. For example,
                // <ArbeitMontag>100</ArbeitMontag> followed by
                // <RueckstellungEinmalbetrag>200</RueckstellungEinmalbetrag> leaves 200.
                case "ArbeitMontag":
                    this.RueckstellungEinmalbetrag = XML.ToDecimal(reader.ReadElementString());
                    break;

                // Read as a boolean into MitRuecklagen, the same target as the MitRuecklagen
                // element below.
                case "ArbeitElektrogeraete":
                    this.MitRuecklagen = XML.ToBoolean(reader.ReadElementString());
                    break;

                // Fills Restwert, as the Restwert element does, so whichever of the two comes
                // later in the input decides the value.
                case "ArbeitPlanung":
                    this.Restwert = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Generator":
                    this.Generator = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Wechselrichter":
                    this.Wechselrichter = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "InstallateurMaterial":
                    this.InstallateurMaterial = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Sonstiges":
                    this.Sonstiges = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "GesamtsummePauschal":
                    this.GesamtsummePauschal = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "GesamtsummeSpezifisch":
                    this.GesamtsummeSpezifisch = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Zuschuesse":
                    this.Zuschuesse = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Restwert":
                    this.Restwert = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "RueckstellungEinmalbetrag":
                    this.RueckstellungEinmalbetrag = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "MitRuecklagen":
                    this.MitRuecklagen = XML.ToBoolean(reader.ReadElementString());
                    break;

                case "RueckstellungRueckbau":
                    this.RueckstellungRueckbau = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "JahreRueckstellung":
                    // Read as an int with no range check, so zero or negative year counts are kept
                    // as given.
                    this.JahreRueckstellung = XML.ToInt32(reader.ReadElementString());
                    break;

                case "Netzanschluss":
                    this.Netzanschluss = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Ueberwachungssysteme":
                    this.Ueberwachungssysteme = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "Berechnungsart":
                    // The enum is stored as its integer value. The cast accepts any int, so a
                    // number outside the defined members is kept and later makes
                    // GetGesamtbetragOhneZuschuesse return 0.
                    this.Berechnungsart = (BerechnungInvestitionskosten)XML.ToInt32(reader.ReadElementString());
                    break;

                case "AngabeKostenRueckbau":
                    this.AngabeKostenRueckbau = (AngabeRueckbaukosten)XML.ToInt32(reader.ReadElementString());
                    break;

                case "MaterialkostenElektro":
                    this.MaterialkostenElektro = XML.ToDecimal(reader.ReadElementString());
                    break;

                case "MaterialkostenGestell":
                    this.MaterialkostenGestell = XML.ToDecimal(reader.ReadElementString());
                    break;
                #endregion

                // Returning false lets ReadXml consume and skip the element, so unknown elements
                // do not stop loading.
                default:
                    return false;
            }
            // Reached only by a matched case, each of which has already consumed its element.
            return true;
        }

        /// <summary>
        /// schreibt die eigenschaften dieser klasse ins elternelement des writers.
        /// </summary>
        /// <param name="writer"></param>
        public void WriteXml(System.Xml.XmlWriter writer) {
            #region "Write XML"
            // XmlConvert writes numbers in a culture-invariant form, for example 1234.5 with a
            // point, whatever the machine's regional settings are. The element order does not
            // matter for reading, because ReadXmlSelect matches by name.
            writer.WriteElementString("Generator", XmlConvert.ToString(this.Generator));
            writer.WriteElementString("Wechselrichter", XmlConvert.ToString(this.Wechselrichter));
            writer.WriteElementString("InstallateurMaterial", XmlConvert.ToString(this.InstallateurMaterial));
            writer.WriteElementString("Sonstiges", XmlConvert.ToString(this.Sonstiges));
            writer.WriteElementString("GesamtsummePauschal", XmlConvert.ToString(this.GesamtsummePauschal));
            writer.WriteElementString("GesamtsummeSpezifisch", XmlConvert.ToString(this.GesamtsummeSpezifisch));
            writer.WriteElementString("Zuschuesse", XmlConvert.ToString(this.Zuschuesse));
            writer.WriteElementString("Restwert", XmlConvert.ToString(this.Restwert));
            writer.WriteElementString("RueckstellungEinmalbetrag", XmlConvert.ToString(this.RueckstellungEinmalbetrag));
            // XmlConvert writes a bool as lowercase true or false.
            writer.WriteElementString("MitRuecklagen", XmlConvert.ToString(this.MitRuecklagen));
            writer.WriteElementString("RueckstellungRueckbau", XmlConvert.ToString(this.RueckstellungRueckbau));
            writer.WriteElementString("JahreRueckstellung", XmlConvert.ToString(this.JahreRueckstellung));
            writer.WriteElementString("Netzanschluss", XmlConvert.ToString(this.Netzanschluss));
            writer.WriteElementString("Ueberwachungssysteme", XmlConvert.ToString(this.Ueberwachungssysteme));
            // Both enums are written as their integer values, which is the form the casts in
            // ReadXmlSelect expect back.
            writer.WriteElementString("Berechnungsart", XmlConvert.ToString((int)this.Berechnungsart));
            writer.WriteElementString("AngabeKostenRueckbau", XmlConvert.ToString((int)this.AngabeKostenRueckbau));
            writer.WriteElementString("MaterialkostenElektro", XmlConvert.ToString(this.MaterialkostenElektro));
            writer.WriteElementString("MaterialkostenGestell", XmlConvert.ToString(this.MaterialkostenGestell));
            #endregion
        }
        #endregion

        #region "IEquatable"
        /// <summary>
        /// Überprüft ob der Inhalt der Objekte gleich ist
        /// </summary>
        /// <param name="p_obj">Das zu vergleichende Objekt</param>
        /// <returns></returns>
        public bool Equals(Investitionskosten p_obj) {
            // Passes this as the first argument, so a null p_obj falls into the case with exactly
            // one null and yields false.
            return Investitionskosten.Equals(this, p_obj);
        }

        /// <summary>
        /// Two nulls count as equal, and exactly one null counts as unequal. After that, all
        /// eighteen stored values must match, with decimals compared numerically, so 1.0 equals
        /// 1.00.
        /// </summary>
        public static bool Equals(Investitionskosten p_objA, Investitionskosten p_objB) {
            // ReferenceEquals is used instead of ==, because == is overloaded to call this method,
            // and comparing with == here would recurse without end.
            if (object.ReferenceEquals(p_objA, null) && object.ReferenceEquals(p_objB, null))
                return true;

            // Once past the check above, at most one side can be null, so this test finds the
            // mixed case.
            if (object.ReferenceEquals(p_objA, null) || object.ReferenceEquals(p_objB, null))
                return false;

            // Each check returns at the first difference; the order of the checks changes only
            // speed, never the result.
            if (p_objA.Generator != p_objB.Generator)
                return false;

            if (p_objA.Wechselrichter != p_objB.Wechselrichter)
                return false;

            if (p_objA.InstallateurMaterial != p_objB.InstallateurMaterial)
                return false;

            if (p_objA.Sonstiges != p_objB.Sonstiges)
                return false;

            if (p_objA.GesamtsummePauschal != p_objB.GesamtsummePauschal)
                return false;

            if (p_objA.GesamtsummeSpezifisch != p_objB.GesamtsummeSpezifisch)
                return false;

            if (p_objA.Zuschuesse != p_objB.Zuschuesse)
                return false;

            if (p_objA.Restwert != p_objB.Restwert)
                return false;

            if (p_objA.RueckstellungEinmalbetrag != p_objB.RueckstellungEinmalbetrag)
                return false;

            if (p_objA.MitRuecklagen != p_objB.MitRuecklagen)
                return false;

            if (p_objA.RueckstellungRueckbau != p_objB.RueckstellungRueckbau)
                return false;

            if (p_objA.JahreRueckstellung != p_objB.JahreRueckstellung)
                return false;

            if (p_objA.Netzanschluss != p_objB.Netzanschluss)
                return false;

            if (p_objA.Ueberwachungssysteme != p_objB.Ueberwachungssysteme)
                return false;

            if (p_objA.Berechnungsart != p_objB.Berechnungsart)
                return false;

            if (p_objA.AngabeKostenRueckbau != p_objB.AngabeKostenRueckbau)
                return false;

            if (p_objA.MaterialkostenGestell != p_objB.MaterialkostenGestell)
                return false;

            if (p_objA.MaterialkostenElektro != p_objB.MaterialkostenElektro)
                return false;

            return true;
        }

        /// <summary>
        /// Kopiert das Objekt
        /// </summary>
        /// <returns></returns>
        public object Copy() {
            // The result is typed as object, so callers need to cast it back to
            // Investitionskosten.
            Investitionskosten objCopy = new Investitionskosten(this);
            return objCopy;
        }
        #endregion

        #region Operatoren

        /// <summary>
        /// == compares contents rather than references. Two separate objects with equal values
        /// compare equal, and a comparison with null is handled by the null checks in Equals.
        /// </summary>
        public static bool operator ==(Investitionskosten p_objA, Investitionskosten p_objB) {
            return Investitionskosten.Equals(p_objA, p_objB);
        }

        public static bool operator !=(Investitionskosten p_objA, Investitionskosten p_objB) {
            return (!Investitionskosten.Equals(p_objA, p_objB));
        }

        public override bool Equals(object obj) {
            return base.Equals(obj);
        }

        public override int GetHashCode() {
            return base.GetHashCode();
        }

        public override string ToString() {
            return base.ToString();
        }
        #endregion

        #region "Properties"
        /// <summary>
        /// The properties are plain get/set pairs with no validation, so negative amounts are
        /// accepted and stored as they are.
        /// </summary>
        public decimal Generator {
            get { return this.m_Generator; }
            set { this.m_Generator = value; }
        }

        public decimal Wechselrichter {
            get { return this.m_Wechselrichter; }
            set { this.m_Wechselrichter = value; }
        }

        public decimal Netzanschluss {
            get { return this.m_Netzanschluss; }
            set { this.m_Netzanschluss = value; }
        }

        public decimal InstallateurMaterial {
            get { return this.m_InstallateurMaterial; }
            set { this.m_InstallateurMaterial = value; }
        }

        public decimal Ueberwachungssysteme {
            get { return this.m_Ueberwachungssysteme; }
            set { this.m_Ueberwachungssysteme = value; }
        }

        public decimal Sonstiges {
            get { return this.m_Sonstiges; }
            set { this.m_Sonstiges = value; }
        }

        public decimal Zuschuesse {
            get { return this.m_Zuschuesse; }
            set { this.m_Zuschuesse = value; }
        }

        public decimal GesamtsummePauschal {
            get { return this.m_GesamtsummePauschal; }
            set { this.m_GesamtsummePauschal = value; }
        }

        public decimal GesamtsummeSpezifisch {
            get { return this.m_GesamtsummeSpezifisch; }
            set { this.m_GesamtsummeSpezifisch = value; }
        }

        public decimal Restwert {
            get { return this.m_Restwert; }
            set { this.m_Restwert = value; }
        }

        public bool MitRuecklagen {
            get { return this.m_MitRuecklagen; }
            set { this.m_MitRuecklagen = value; }
        }

        public decimal RueckstellungEinmalbetrag {
            get { return this.m_RueckstellungEinmalbetrag; }
            set { this.m_RueckstellungEinmalbetrag = value; }
        }

        public decimal RueckstellungRueckbau {
            get { return this.m_RueckstellungRueckbau; }
            set { this.m_RueckstellungRueckbau = value; }
        }

        /// <summary>
        /// A year count of zero or below is stored without complaint; nothing here divides by it.
        /// </summary>
        public int JahreRueckstellung {
            get { return this.m_JahreRueckstellung; }
            set { this.m_JahreRueckstellung = value; }
        }

        /// <summary>
        /// The other properties keep their values when this changes; only the choice of total in
        /// GetGesamtbetragOhneZuschuesse follows it.
        /// </summary>
        public BerechnungInvestitionskosten Berechnungsart {
            get { return this.m_Berechnungsart; }
            set { this.m_Berechnungsart = value; }
        }

        public AngabeRueckbaukosten AngabeKostenRueckbau {
            get { return this.m_AngabeKostenRueckbau; }
            set { this.m_AngabeKostenRueckbau = value; }
        }

        public decimal MaterialkostenElektro {
            get { return this.m_MaterialkostenElektro; }
            set { this.m_MaterialkostenElektro = value; }
        }

        public decimal MaterialkostenGestell {
            get { return this.m_MaterialkostenGestell; }
            set { this.m_MaterialkostenGestell = value; }
        }
        #endregion

        /// <summary>
        /// Gibt den Gesamtbetrag ohne Zuschuesse zurück
        /// </summary>
        /// <returns></returns>
        [Obsolete("Funktion ist jetzt im Projetk, bitte diese Funktion verwenden")]
        public decimal GetGesamtbetragOhneZuschuesse() {
            decimal returnValue;

            // Reads the field directly; the property would return the same value.
            switch (this.m_Berechnungsart) {
                case BerechnungInvestitionskosten.Detailliert:
                    // Sums the eight cost parts and leaves out Zuschuesse, Restwert and the
                    // reserve values. For example, Generator 10000, Wechselrichter 2000 and
                    // MaterialkostenElektro 500 with the rest zero give 12500.
                    returnValue = this.Generator + this.Wechselrichter + this.InstallateurMaterial + this.Netzanschluss + this.Ueberwachungssysteme + this.Sonstiges + this.MaterialkostenElektro + this.MaterialkostenGestell;
                    break;
                case BerechnungInvestitionskosten.Pauschal:
                    // Returns the lump sum as stored, ignoring every single part.
                    returnValue = GesamtsummePauschal;
                    break;
                case BerechnungInvestitionskosten.Spezifisch:
                    // Returns the stored specific total, which nothing in this class derives from
                    // other values.
                    returnValue = this.m_GesamtsummeSpezifisch;
                    break;
                default:
                    // Reached only for an integer value outside the three named members, which the
                    // enum casts in ReadXmlSelect can produce.
                    returnValue = 0;
                    break;
            }


            return returnValue;
        }

        /// <summary>
        /// Gibt den Gesamtbetrag mit Zuschüssen zurück
        /// </summary>
        /// <returns></returns>
        [Obsolete("Funktion ist jetzt im Projetk, bitte diese Funktion verwenden")]
        public decimal GetGesamtbetragMitZuschuessen() {
            // Subtracts the subsidies from the chosen total: 12500 with Zuschuesse 1500 gives
            // 11000. The result can go below zero when the subsidies exceed the total.
            return this.GetGesamtbetragOhneZuschuesse() - this.Zuschuesse;
        }

        /// <summary>
        /// Gibt den Gesamtbetrag zurück
        /// </summary>
        /// <returns></returns>
        [Obsolete("Funktion ist jetzt im Projetk, bitte diese Funktion verwenden")]
        public decimal GetGesamtbetrag() {
            // A positive lump sum is returned directly, whatever the Berechnungsart, and without
            // subtracting Zuschuesse. For example, Detailliert with GesamtsummePauschal 5000 still
            // returns 5000. A lump sum of zero or below falls through to the net total.
            if (GesamtsummePauschal > 0)
                return GesamtsummePauschal;
            else
                return GetGesamtbetragMitZuschuessen();
        }
    }
}
