/*
 * Holds the settings for using self-generated electricity (direct consumption, grid purchase
 * costs, price increases, surcharges, one-off and recurring costs, direct-marketing remuneration)
 * and converts them to and from XML through IXmlSerializable. WriteXml emits one child element per
 * field, in a fixed order, into an element the caller has already opened. ReadXml consumes the
 * enclosing element and hands each child element to ReadXMLSelect, which matches the element name
 * to a field through a shared name-to-index dictionary. Any field whose element is absent keeps
 * its initializer default. Equality compares every field, with the Hashtable fields compared by
 * reference only.
 */
namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    #region using directives

    using system = global::System;
    using global::System;
    using System.Collections;
    using System.Xml.Serialization;
    using global::System.Xml;
    using global::System.Xml.Schema;
    using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
    using Galnelio.Wirtschaftlichkeit.Helper;

    #endregion

    /// <summary>
    /// Eigenstromnutzung
    /// </summary>
    public class Eigenstromnutzung : IXmlSerializable
    {

        #region Members

        /// <summary>
        /// Defaults for a blank instance. ReadXml only overwrites fields whose element is present,
        /// so an XML document missing an element leaves that field at the value set here.
        /// </summary>
        private bool m_Direktverbrauch = false;
        private int m_DirektverbrauchJahr = 0;
        private KostenartTyp m_KostenArtNetzbezug = KostenartTyp.Brutto;
        private decimal m_KostenNetzbezugsstrom = 0.25m;
        private decimal m_PreissteigerungNetzbezugsstrom = 3m;
        private JaNeinTyp m_VStAbzugsberechtigt = JaNeinTyp.Nein;
        private JaNeinTyp m_PersonenIdentitaet = JaNeinTyp.Ja;
        private decimal m_DirektverbrauchsQuote = 15m;

        private decimal m_RegelmaessigeKosten = 0m;
        private decimal m_EinmaligeKosten = 0m;
        /// <summary>
        /// The detail tables are written with integer keys 0..Count-1. After ReadXml they hold int
        /// keys parsed from attribute names and string values, not decimals.
        /// </summary>
        private Hashtable m_PreissteigerungDetail = new Hashtable();
        private Hashtable m_EEGUmlage_CtProkWhDetail = new Hashtable();

        private decimal m_EEGUmlage_CtProkWh = 6.17m;
        private Hashtable m_DirektverbrauchDetail = new Hashtable();
        private Hashtable m_RegelmaessigeKostenDetail = new Hashtable();
        private Hashtable m_EinmaligeKostenDetail = new Hashtable();
        private decimal m_VerguetungDirektverbrauch = 0m;
        private decimal m_VerguetungDirektvermarktung = 0.05m;
        /// <summary>
        /// Read back only through getDirektvermarktungsMarktPraemie, which gates it by
        /// commissioning date. WriteXml and Equals use the raw field.
        /// </summary>
        private decimal m_DirektvermarktungsMarktPraemie = 0.0004m;
        private decimal m_PreissteigerungDirektvermarktung = 0m;
        private decimal m_DirektvermarktungsQuote = 0m;

        #endregion

        #region Properties

        /// <summary>
        /// The properties are plain pass-throughs with no validation or range checks. Any value,
        /// including negative numbers, is stored and later written as is.
        /// </summary>
        public bool Direktverbrauch
        {
            get
            {
                return m_Direktverbrauch;
            }
            set
            {
                m_Direktverbrauch = value;
            }
        }

        public int DirektverbrauchJahr
        {
            get
            {
                return m_DirektverbrauchJahr;
            }
            set
            {
                m_DirektverbrauchJahr = value;
            }
        }

        public KostenartTyp KostenArtNetzbezug
        {
            get
            {
                return m_KostenArtNetzbezug;
            }
            set
            {
                m_KostenArtNetzbezug = value;
            }
        }

        public decimal KostenNetzbezugsstrom
        {
            get
            {
                return m_KostenNetzbezugsstrom;
            }
            set
            {
                m_KostenNetzbezugsstrom = value;
            }
        }

        public decimal PreissteigerungNetzbezugsstrom
        {
            get
            {
                return m_PreissteigerungNetzbezugsstrom;
            }
            set
            {
                m_PreissteigerungNetzbezugsstrom = value;
            }
        }

        public JaNeinTyp VStAbzugsberechtigt
        {
            get
            {
                return m_VStAbzugsberechtigt;
            }
            set
            {
                m_VStAbzugsberechtigt = value;
            }
        }

        public JaNeinTyp PersonenIdentitaet
        {
            get
            {
                return m_PersonenIdentitaet;
            }
            set
            {
                m_PersonenIdentitaet = value;
            }
        }

        public decimal DirektverbrauchsQuote
        {
            get
            {
                return m_DirektverbrauchsQuote;
            }
            set
            {
                m_DirektverbrauchsQuote = value;
            }
        }

        public decimal RegelmaessigeKosten
        {
            get
            {
                return m_RegelmaessigeKosten;
            }
            set
            {
                m_RegelmaessigeKosten = value;
            }
        }

        public decimal EinmaligeKosten
        {
            get
            {
                return m_EinmaligeKosten;
            }
            set
            {
                m_EinmaligeKosten = value;
            }
        }

        /// <summary>
        /// The setter replaces the table reference and accepts null. WriteXml skips a null table,
        /// and Equals compares tables by reference, so two instances sharing one table compare
        /// equal on this field.
        /// </summary>
        public Hashtable PreissteigerungDetail
        {
            get
            {
                return m_PreissteigerungDetail;
            }
            set
            {
                m_PreissteigerungDetail = value;
            }
        }

        public Hashtable EEGUmlage_CtProkWhDetail
        {
            get
            {
                return m_EEGUmlage_CtProkWhDetail;
            }
            set
            {
                m_EEGUmlage_CtProkWhDetail = value;
            }
        }

        public decimal EEGUmlage_CtProkWh
        {
            get
            {
                return m_EEGUmlage_CtProkWh;
            }
            set
            {
                m_EEGUmlage_CtProkWh = value;
            }
        }

        public Hashtable DirektverbrauchDetail
        {
            get
            {
                return m_DirektverbrauchDetail;
            }
            set
            {
                m_DirektverbrauchDetail = value;
            }
        }

        public Hashtable RegelmaessigeKostenDetail
        {
            get
            {
                return m_RegelmaessigeKostenDetail;
            }
            set
            {
                m_RegelmaessigeKostenDetail = value;
            }
        }

        public Hashtable EinmaligeKostenDetail
        {
            get
            {
                return m_EinmaligeKostenDetail;
            }
            set
            {
                m_EinmaligeKostenDetail = value;
            }
        }

        public decimal VerguetungDirektverbrauch
        {
            get
            {
                return m_VerguetungDirektverbrauch;
            }
            set
            {
                m_VerguetungDirektverbrauch = value;
            }
        }

        public decimal VerguetungDirektvermarktung
        {
            get
            {
                return m_VerguetungDirektvermarktung;
            }
            set
            {
                m_VerguetungDirektvermarktung = value;
            }
        }

        /// <summary>
        /// Applies the stored premium only to plants commissioned after August 2014; earlier plants
        /// get 0. The month is not range-checked.
        /// </summary>
        public decimal getDirektvermarktungsMarktPraemie(int p_inbetriebnahmeJahr, int p_inbetriebnahmeMonat)
        {
            // Worked cases: (2014, 8) returns 0, (2014, 9) returns the premium, (2015, 1) returns
            // the premium, and (2013, 12) falls through to 0.
            if (p_inbetriebnahmeJahr == 2014)
            {
                if (p_inbetriebnahmeMonat > 8)
                {
                    return m_DirektvermarktungsMarktPraemie;
                }
            }
            else if (p_inbetriebnahmeJahr > 2014)
            {
                return m_DirektvermarktungsMarktPraemie;
            }
            return 0;
        }

        /// <summary>
        /// A method rather than a property setter, because the matching getter takes commissioning
        /// year and month. The value is stored unconditionally.
        /// </summary>
        public void setDirektvermarktungsMarktPraemie(decimal p_DirektvermarktungsMarktPraemie)
        {
            m_DirektvermarktungsMarktPraemie = p_DirektvermarktungsMarktPraemie;
        }

        public decimal PreissteigerungDirektvermarktung
        {
            get
            {
                return m_PreissteigerungDirektvermarktung;
            }
            set
            {
                m_PreissteigerungDirektvermarktung = value;
            }
        }

        public decimal DirektvermarktungsQuote
        {
            get
            {
                return m_DirektvermarktungsQuote;
            }
            set
            {
                m_DirektvermarktungsQuote = value;
            }
        }

        #endregion

        #region XML

        /// <summary>
        /// Creates a blank Eigenstromnutzung.
        /// </summary>
        public Eigenstromnutzung()
        {
        }

        /// <summary>
        /// Initializes a Eigenstromnutzung instance.
        /// </summary>
        /// <param name="p_XmlReader">Xml reader parsing to an instance.</param>
        public void ReadXml(XmlReader p_XmlReader)
        {
            // Holds the enclosing element's name so the loop below can recognise that element's
            // own end tag.
            string _lastLocalname = string.Empty;
            try
            {
                // An empty element such as <Eigenstromnutzung/> has no children and no separate
                // end tag. ReadElementString consumes it in one step, leaving all fields at their
                // defaults.
                if (p_XmlReader.IsEmptyElement)
                {
                    p_XmlReader.ReadElementString();
                    return;
                }

                _lastLocalname = p_XmlReader.LocalName;
                // Moves past the enclosing start tag, so the reader sits on the first child node
                // or on the closing tag.
                p_XmlReader.ReadStartElement(_lastLocalname);
                // Runs until the end tag of the enclosing element is reached. Child elements are
                // consumed one at a time, either by ReadXMLSelect or by the skip below.
                while (!(p_XmlReader.LocalName == _lastLocalname && p_XmlReader.NodeType == XmlNodeType.EndElement))
                {
                    // Text, whitespace, comments and the attribute node left behind by the detail
                    // cases are stepped over with Read.
                    if (p_XmlReader.NodeType != XmlNodeType.Element)
                    {
                        // Read returns false at the end of the input. The method then returns
                        // without calling ReadEndElement, keeping the fields read so far.
                        if (!p_XmlReader.Read())
                        {
                            return;
                        }
                        continue;
                    }
                    // ReadXMLSelect returns true once it has consumed or advanced past a known
                    // element, so the loop re-checks the current node without reading further.
                    if (ReadXMLSelect(p_XmlReader))
                    {
                        continue;
                    }
                    // Unknown element names are skipped by reading the whole element. If such an
                    // element contains child elements, ReadElementString throws and the catch
                    // below ends the read.
                    p_XmlReader.ReadElementString();    //Default!
                }
                // Consumes the enclosing end tag, leaving the reader on the node after it, as
                // IXmlSerializable callers expect.
                p_XmlReader.ReadEndElement();
            }
            catch (Exception ex)
            {
                // Any exception during reading is written to the console and not rethrown. The
                // instance keeps whatever fields were assigned before the failure, and the reader
                // position is left wherever the failure occurred.
                system.Console.WriteLine(ex.Message + "Error: " + ex.StackTrace);
            }
        }

        /// <summary>
        /// Gets the XML schema for an instance.
        /// </summary>
        /// <returns>Returns null because an explicit schema is not used.</returns>
        public XmlSchema GetSchema()
        {
            // Returning null is the usual IXmlSerializable convention when no schema is provided.
            return null;
        }

        /// <summary>
        /// Writes this instance to an Xml writer
        /// </summary>
        /// <param name="p_XmlWriter">Xml writer instance.</param>
        public void WriteXml(XmlWriter p_XmlWriter)
        {

            // No enclosing element is written here; the caller opens and closes it. The element
            // names must match the keys in ReadXMLSelect's dictionary, but order does not matter
            // on reading because dispatch is by name.
            p_XmlWriter.WriteElementString("Direktverbrauch", XmlConvert.ToString(m_Direktverbrauch));

            p_XmlWriter.WriteElementString("DirektverbrauchJahr", XmlConvert.ToString(m_DirektverbrauchJahr));

            // Enumeration-like types are written by TextKey. ReadXMLSelect restores them by
            // comparing that text case-insensitively against all known values.
            p_XmlWriter.WriteElementString("KostenArtNetzbezug", m_KostenArtNetzbezug.TextKey);

            // Decimals, booleans and ints go through XmlConvert, which formats independently of
            // the current culture, for example 0.25 and never 0,25.
            p_XmlWriter.WriteElementString("KostenNetzbezugsstrom", XmlConvert.ToString(m_KostenNetzbezugsstrom));

            p_XmlWriter.WriteElementString("PreissteigerungNetzbezugsstrom", XmlConvert.ToString(m_PreissteigerungNetzbezugsstrom));

            p_XmlWriter.WriteElementString("VStAbzugsberechtigt", m_VStAbzugsberechtigt.TextKey);

            p_XmlWriter.WriteElementString("PersonenIdentitaet", m_PersonenIdentitaet.TextKey);

            p_XmlWriter.WriteElementString("DirektverbrauchsQuote", XmlConvert.ToString(m_DirektverbrauchsQuote));

            p_XmlWriter.WriteElementString("RegelmaessigeKosten", XmlConvert.ToString(m_RegelmaessigeKosten));

            p_XmlWriter.WriteElementString("EinmaligeKosten", XmlConvert.ToString(m_EinmaligeKosten));

            p_XmlWriter.WriteElementString("EEGUmlage_CtProkWh", XmlConvert.ToString(m_EEGUmlage_CtProkWh));

            #region PreissteigerungDetail

            // A detail table is written only when it is non-null and non-empty. On reading, an
            // absent element leaves the reader's table at its initial, empty value.
            if (m_PreissteigerungDetail != null)
            {
                if (m_PreissteigerungDetail.Count > 0)
                {
                    p_XmlWriter.WriteStartElement("PreissteigerungDetail");

                    // Looks up each key 0..Count-1 as a boxed int, so the table is expected to
                    // hold contiguous integer keys starting at 0. A table {0:a, 1:b} becomes
                    // attributes named "0" and "1".
                    for (int i = 0; i < m_PreissteigerungDetail.Count; i++)
                    {
                        p_XmlWriter.WriteAttributeString(i.ToString(), m_PreissteigerungDetail[i].ToString());
                    }
                    p_XmlWriter.WriteEndElement();
                }
            }
            #endregion

            #region EEGUmlage_CtProkWhDetail
            if (m_EEGUmlage_CtProkWhDetail != null)
            {
                if (m_EEGUmlage_CtProkWhDetail.Count > 0)
                {
                    p_XmlWriter.WriteStartElement("EEGUmlage_CtProkWhDetail");

                    for (int i = 0; i < m_EEGUmlage_CtProkWhDetail.Count; i++)
                    {
                        p_XmlWriter.WriteAttributeString(i.ToString(), m_EEGUmlage_CtProkWhDetail[i].ToString());
                    }
                    p_XmlWriter.WriteEndElement();
                }
            }
            #endregion

            #region DirektverbrauchDetail
            if (m_DirektverbrauchDetail != null)
            {
                if (m_DirektverbrauchDetail.Count > 0)
                {
                    p_XmlWriter.WriteStartElement("DirektverbrauchDetail");

                    for (int i = 0; i < m_DirektverbrauchDetail.Count; i++)
                    {
                        p_XmlWriter.WriteAttributeString(i.ToString(), m_DirektverbrauchDetail[i].ToString());
                    }
                    p_XmlWriter.WriteEndElement();
                }
            }
            #endregion

            #region RegelmaessigeKostenDetail
            if (m_RegelmaessigeKostenDetail != null)
            {
                if (m_RegelmaessigeKostenDetail.Count > 0)
                {
                    p_XmlWriter.WriteStartElement("RegelmaessigeKostenDetail");

                    for (int i = 0; i < m_RegelmaessigeKostenDetail.Count; i++)
                    {
                        p_XmlWriter.WriteAttributeString(i.ToString(), m_RegelmaessigeKostenDetail[i].ToString());
                    }
                    p_XmlWriter.WriteEndElement();
                }
            }
            #endregion

            #region EinmaligeKostenDetail
            if (m_EinmaligeKostenDetail != null)
            {
                if (m_EinmaligeKostenDetail.Count > 0)
                {
                    p_XmlWriter.WriteStartElement("EinmaligeKostenDetail");

                    for (int i = 0; i < m_EinmaligeKostenDetail.Count; i++)
                    {
                        p_XmlWriter.WriteAttributeString(i.ToString(), m_EinmaligeKostenDetail[i].ToString());
                    }
                    p_XmlWriter.WriteEndElement();
                }
            }
            #endregion

            // These trailing elements follow the detail tables but are dispatched by name on
            // reading, so their position in the output is free.
            p_XmlWriter.WriteElementString("VerguetungDirektverbrauch", XmlConvert.ToString(m_VerguetungDirektverbrauch));

            p_XmlWriter.WriteElementString("VerguetungDirektvermarktung", XmlConvert.ToString(m_VerguetungDirektvermarktung));

            // The raw premium is written regardless of commissioning date. Gating happens only in
            // getDirektvermarktungsMarktPraemie.
            p_XmlWriter.WriteElementString("DirektvermarktungsMarktPraemie", XmlConvert.ToString(m_DirektvermarktungsMarktPraemie));

            p_XmlWriter.WriteElementString("PreissteigerungDirektvermarktung", XmlConvert.ToString(m_PreissteigerungDirektvermarktung));

            p_XmlWriter.WriteElementString("DirektvermarktungsQuote", XmlConvert.ToString(m_DirektvermarktungsQuote));

        }

        public bool ReadXMLSelect(XmlReader p_XmlReader)
        {
            // Called by ReadXml with the reader positioned on a child element's start tag. Returns
            // true if the element was handled, or false to let the caller skip it.
            string _strCtKey = p_XmlReader.LocalName;
            int _index;
            if (_strCtKey == null)
                return false;
            // The name-to-index map is built once and kept in the shared
            // Global.EigenstromnutzungElementIndex. Each number here must match its case in the
            // switch below.
            if (Global.EigenstromnutzungElementIndex == null)
                Global.EigenstromnutzungElementIndex = new System.Collections.Generic.Dictionary<string, int>(21){
                    {"Direktverbrauch", 0},
                    {"DirektverbrauchJahr", 1},
                    {"KostenArtNetzbezug", 2},
                    {"KostenNetzbezugsstrom", 3},
                    {"PreissteigerungNetzbezugsstrom", 4},
                    {"VStAbzugsberechtigt", 5},
                    {"PersonenIdentitaet", 6},
                    {"DirektverbrauchsQuote", 7},
                    {"RegelmaessigeKosten", 8},
                    {"EinmaligeKosten", 9},
                    {"EEGUmlage_CtProkWh", 10},
                    {"PreissteigerungDetail", 11},
                    {"EEGUmlage_CtProkWhDetail", 12},
                    {"DirektverbrauchDetail", 13},
                    {"RegelmaessigeKostenDetail", 14},
                    {"EinmaligeKostenDetail", 15},
                    {"VerguetungDirektverbrauch", 16},
                    {"VerguetungDirektvermarktung", 17},
                    {"DirektvermarktungsMarktPraemie", 18},
                    {"PreissteigerungDirektvermarktung", 19},
                    {"DirektvermarktungsQuote", 20}
                };
            // Names not in the map return false without moving the reader. The caller then
            // consumes the element itself.
            if (!Global.EigenstromnutzungElementIndex.TryGetValue(_strCtKey, out _index))
                return false;
            switch (_index)
            {
                case 0:
                    // Each scalar case reads the element's whole text content and moves the reader
                    // past its end tag.
                    m_Direktverbrauch = XML.ToBoolean(p_XmlReader.ReadElementString());
                    break;

                case 1:
                    m_DirektverbrauchJahr = XML.ToInt32(p_XmlReader.ReadElementString());

                    break;

                case 2:
                    // Finds the first known cost type whose TextKey equals the text, ignoring
                    // case. If nothing matches, the field keeps its previous value, which is
                    // Brutto by default.
                    string _kostenart = p_XmlReader.ReadElementString();
                    for (int i = 0; i < (KostenartTyp.getAlleKostenarten()).Length; i++)
                    {
                        if ((KostenartTyp.getAlleKostenarten()[i]).TextKey.Equals(_kostenart, StringComparison.CurrentCultureIgnoreCase) == true)
                        {
                            m_KostenArtNetzbezug = (KostenartTyp.getAlleKostenarten()[i]);
                            break;
                        }
                    }
                    break;

                case 3:
                    m_KostenNetzbezugsstrom = XML.ToDecimal(p_XmlReader.ReadElementString());

                    break;

                case 4:
                    m_PreissteigerungNetzbezugsstrom = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 5:
                    // Same lookup as the cost type but against the yes/no values. An unmatched
                    // text leaves Nein, the default for this field.
                    string _vstAbzug = p_XmlReader.ReadElementString();
                    for (int i = 0; i < (JaNeinTyp.getAlleAntwortmoeglichkeiten()).Length; i++)
                    {
                        if ((JaNeinTyp.getAlleAntwortmoeglichkeiten()[i]).TextKey.Equals(_vstAbzug, StringComparison.CurrentCultureIgnoreCase) == true)
                        {
                            m_VStAbzugsberechtigt = (JaNeinTyp.getAlleAntwortmoeglichkeiten()[i]);
                            break;
                        }
                    }
                    break;

                case 6:
                    // Unmatched text leaves the previous value, which is Ja by default for this
                    // field.
                    string _personenIdentitaet = p_XmlReader.ReadElementString();
                    for (int i = 0; i < (JaNeinTyp.getAlleAntwortmoeglichkeiten()).Length; i++)
                    {
                        if ((JaNeinTyp.getAlleAntwortmoeglichkeiten()[i]).TextKey.Equals(_personenIdentitaet, StringComparison.CurrentCultureIgnoreCase) == true)
                        {
                            m_PersonenIdentitaet = (JaNeinTyp.getAlleAntwortmoeglichkeiten()[i]);
                            break;
                        }
                    }
                    break;

                case 7:
                    m_DirektverbrauchsQuote = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 8:
                    m_RegelmaessigeKosten = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 9:
                    m_EinmaligeKosten = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 10:
                    m_EEGUmlage_CtProkWh = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 11:
                    // The detail tables are stored as attributes named by index. Elements without
                    // attributes leave the existing table untouched.
                    if (p_XmlReader.HasAttributes)
                    {
                        int _attri = -1;

                        // A new table replaces the old one, so a previously read or default table
                        // is discarded rather than merged with the new entries.
                        m_PreissteigerungDetail = new Hashtable();

                        // The first pass runs while still on the element node, whose name is not
                        // numeric and is skipped. MoveToNextAttribute then moves from the element
                        // to its first attribute and on through the rest.
                        do
                        {
                            // Only attribute names that parse as integers are kept. A name like
                            // "3" adds key 3 with the attribute's text as a string value.
                            if (int.TryParse(p_XmlReader.Name, out _attri))
                            {
                                m_PreissteigerungDetail.Add(_attri, p_XmlReader.Value);
                            }
                        }
                        while (p_XmlReader.MoveToNextAttribute());
                    }
                    else
                    {
                        // Moves past the start tag of an element that has no attributes. The
                        // caller's loop then continues from the next node.
                        p_XmlReader.Read();
                    }
                    // With attributes the element itself is not consumed here; the reader is left
                    // on its last attribute. The caller's loop then moves past it with Read.
                    break;

                // Same attribute-to-table pattern as case 11, here for the surcharge detail table.
                case 12:
                    int _attri1 = -1;
                    if (p_XmlReader.HasAttributes)
                    {
                        m_EEGUmlage_CtProkWhDetail = new Hashtable();
                        do
                        {
                            if (int.TryParse(p_XmlReader.Name, out _attri1))
                            {
                                m_EEGUmlage_CtProkWhDetail.Add(_attri1, p_XmlReader.Value);
                            }
                        }
                        while (p_XmlReader.MoveToNextAttribute());
                    }
                    else
                    {
                        p_XmlReader.Read();
                    }
                    break;

                // Same attribute-to-table pattern as case 11, here for the direct-consumption
                // detail table.
                case 13:
                    int _attri2 = -1;
                    if (p_XmlReader.HasAttributes)
                    {
                        m_DirektverbrauchDetail = new Hashtable();
                        do
                        {
                            if (int.TryParse(p_XmlReader.Name, out _attri2))
                            {
                                m_DirektverbrauchDetail.Add(_attri2, p_XmlReader.Value);
                            }
                        }
                        while (p_XmlReader.MoveToNextAttribute());
                    }
                    else
                    {
                        p_XmlReader.Read();
                    }
                    break;

                // Same attribute-to-table pattern as case 11, here for the recurring-cost detail
                // table.
                case 14:
                    int _attri3 = -1;
                    if (p_XmlReader.HasAttributes)
                    {
                        m_RegelmaessigeKostenDetail = new Hashtable();
                        do
                        {
                            if (int.TryParse(p_XmlReader.Name, out _attri3))
                            {
                                m_RegelmaessigeKostenDetail.Add(_attri3, p_XmlReader.Value);
                            }
                        }
                        while (p_XmlReader.MoveToNextAttribute());
                    }
                    else
                    {
                        p_XmlReader.Read();
                    }
                    break;

                // Same attribute-to-table pattern as case 11, here for the one-off-cost detail
                // table.
                case 15:
                    int _attri4 = -1;
                    if (p_XmlReader.HasAttributes)
                    {
                        m_EinmaligeKostenDetail = new Hashtable();
                        do
                        {
                            if (int.TryParse(p_XmlReader.Name, out _attri4))
                            {
                                m_EinmaligeKostenDetail.Add(_attri4, p_XmlReader.Value);
                            }
                        }
                        while (p_XmlReader.MoveToNextAttribute());
                    }
                    else
                    {
                        p_XmlReader.Read();
                    }
                    break;

                case 16:
                    m_VerguetungDirektverbrauch = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 17:
                    m_VerguetungDirektvermarktung = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 18:
                    // Sets the raw premium. Callers reading it through
                    // getDirektvermarktungsMarktPraemie still receive 0 for plants commissioned
                    // before September 2014.
                    m_DirektvermarktungsMarktPraemie = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 19:
                    m_PreissteigerungDirektvermarktung = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                case 20:
                    m_DirektvermarktungsQuote = XML.ToDecimal(p_XmlReader.ReadElementString());
                    break;

                // Reached only if the map holds an index with no case here. Returning false makes
                // the caller skip the element.
                default:
                    return false;
            }
            return true;
        }

        #endregion

        #region Methods

        /// <summary>
        /// Tests equality between two instances of this class.
        /// </summary>
        /// <param name="p_Obj">Instance to compare with this instance.</param>
        /// <returns>Returns true if the two instances are equal.</returns>
        public override bool Equals(object p_Obj)
        {

            // Object.Equals with a null argument returns false, so a non-null instance never
            // equals null.
            if (p_Obj == null)
            {
                return base.Equals(p_Obj);
            }

            // Objects of any other type are never equal, even if they expose the same values.
            if (!(p_Obj is Eigenstromnutzung))
            {
                return false;
            }

            // This call resolves to the static two-argument overload below, which compares field
            // by field.
            return Equals(this, p_Obj as Eigenstromnutzung);
        }

        /// <summary>
        /// Tests equality between two instances of this class.
        /// </summary>
        /// <param name="p_ObjA">First instance to test.</param>
        /// <param name="p_ObjB">Second instance to test.</param>
        /// <returns>Returns true if the two instances are equal.</returns>
        public static bool Equals(Eigenstromnutzung p_ObjA, Eigenstromnutzung p_ObjB)
        {

            // The casts to object make these null checks use reference comparison. Comparing with
            // == on this type would call the overloaded operator, which calls this method again.
            if ((object)p_ObjA == null)
            {
                if ((object)p_ObjB == null)
                {
                    return true;
                }

                return false;
            }

            if ((object)p_ObjB == null)
            {
                return false;
            }

            if (p_ObjA.m_Direktverbrauch != p_ObjB.m_Direktverbrauch)
            {
                return false;
            }

            if (p_ObjA.m_DirektverbrauchJahr != p_ObjB.m_DirektverbrauchJahr)
            {
                return false;
            }

            // Uses whatever != the cost type defines, falling back to reference comparison if it
            // defines none.
            if (p_ObjA.m_KostenArtNetzbezug != p_ObjB.m_KostenArtNetzbezug)
            {
                return false;
            }

            if (p_ObjA.m_KostenNetzbezugsstrom != p_ObjB.m_KostenNetzbezugsstrom)
            {
                return false;
            }

            if (p_ObjA.m_PreissteigerungNetzbezugsstrom != p_ObjB.m_PreissteigerungNetzbezugsstrom)
            {
                return false;
            }

            if (p_ObjA.m_VStAbzugsberechtigt != p_ObjB.m_VStAbzugsberechtigt)
            {
                return false;
            }

            if (p_ObjA.m_PersonenIdentitaet != p_ObjB.m_PersonenIdentitaet)
            {
                return false;
            }

            if (p_ObjA.m_DirektverbrauchsQuote != p_ObjB.m_DirektverbrauchsQuote)
            {
                return false;
            }

            if (p_ObjA.m_RegelmaessigeKosten != p_ObjB.m_RegelmaessigeKosten)
            {
                return false;
            }

            if (p_ObjA.m_EinmaligeKosten != p_ObjB.m_EinmaligeKosten)
            {
                return false;
            }

            // Hashtable has no == overload, so this compares references. Two instances holding
            // tables with identical contents are unequal unless they share the same table object;
            // an instance reloaded from XML gets new tables and so differs from its source.
            if (p_ObjA.m_PreissteigerungDetail != p_ObjB.m_PreissteigerungDetail)
            {
                return false;
            }

            // The fields are compared in a different order from their declaration, but every field
            // is checked, so the order affects only which check fails first.
            if (p_ObjA.m_PreissteigerungDirektvermarktung != p_ObjB.m_PreissteigerungDirektvermarktung)
            {
                return false;
            }

            if (p_ObjA.m_EEGUmlage_CtProkWh != p_ObjB.m_EEGUmlage_CtProkWh)
            {
                return false;
            }

            if (p_ObjA.m_EEGUmlage_CtProkWhDetail != p_ObjB.m_EEGUmlage_CtProkWhDetail)
            {
                return false;
            }

            if (p_ObjA.m_DirektverbrauchDetail != p_ObjB.m_DirektverbrauchDetail)
            {
                return false;
            }

            if (p_ObjA.m_RegelmaessigeKostenDetail != p_ObjB.m_RegelmaessigeKostenDetail)
            {
                return false;
            }

            if (p_ObjA.m_EinmaligeKostenDetail != p_ObjB.m_EinmaligeKostenDetail)
            {
                return false;
            }

            if (p_ObjA.m_VerguetungDirektverbrauch != p_ObjB.m_VerguetungDirektverbrauch)
            {
                return false;
            }

            if (p_ObjA.m_VerguetungDirektvermarktung != p_ObjB.m_VerguetungDirektvermarktung)
            {
                return false;
            }

            if (p_ObjA.m_DirektvermarktungsMarktPraemie != p_ObjB.m_DirektvermarktungsMarktPraemie)
            {
                return false;
            }

            if (p_ObjA.m_DirektvermarktungsQuote != p_ObjB.m_DirektvermarktungsQuote)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Tests equality between two instances of this class.
        /// </summary>
        /// <param name="p_ObjA">First instance to test.</param>
        /// <param name="p_ObjB">Second instance to test.</param>
        /// <returns>Returns true if the two instances are equal.</returns>
        public static bool operator ==(Eigenstromnutzung p_ObjA, Eigenstromnutzung p_ObjB)
        {
            // Routes through the static Equals, so two null references compare equal and a null
            // against an instance compares unequal.
            return Equals(p_ObjA, p_ObjB);
        }

        /// <summary>
        /// Tests inequality between two instances of this class.
        /// </summary>
        /// <param name="p_ObjA">First instance to test.</param>
        /// <param name="p_ObjB">Second instance to test.</param>
        /// <returns>Returns true if the two instances are not equal.</returns>
        public static bool operator !=(Eigenstromnutzung p_ObjA, Eigenstromnutzung p_ObjB)
        {
            // Defined as the exact negation of the equality test, so == and != never disagree.
            return (Equals(p_ObjA, p_ObjB) == false);
        }

        /// <summary>
        /// Gets the hash code of this instance.
        /// </summary>
        /// <returns>Returns the hash code of this instance.</returns>
        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        /// <summary>
        /// Gets the string representation of this instance.
        /// </summary>
        /// <returns>Return the string representation of this instance.</returns>
        public override string ToString()
        {
            // Returns object's default string, which is the full type name, not any field values.
            return base.ToString();
        }
        #endregion
    }
}
