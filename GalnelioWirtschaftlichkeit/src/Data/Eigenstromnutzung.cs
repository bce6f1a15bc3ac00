using System;
using System.Collections;
using System.Xml;
using System.Windows.Forms;
using Galnelio.Practices;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	/// <summary>
	/// Eigenstromnutzung
	/// </summary>
	public class Eigenstromnutzung: DocData
	{
		/// <summary>
		/// Yearly index of the grid power price (first entry the price, then rates in percent).
		/// </summary>
		public Hashtable EEGCommonIndex { get; } = new Hashtable();

		/// <summary>
		/// Additional investments for self-consumption and the feed-in tariffs of the later years
		/// they are recovered from.
		/// </summary>
		public ArrayList Zusatzinvestitionen { get; } = new ArrayList();

		public ArrayList EnergieEinspeiseverguetungInFolgejahren { get; } = new ArrayList();

		public decimal EnegieEinspeiseverguetungJeKWp { get; set; }

		public decimal AbschlagNachErsterEinspeisung { get; set; }

		protected override string SectionTag
		{
			get { return XmlTag.ENERGYUSAGE; }
		}

		public Eigenstromnutzung(DocData parent)
			: base(parent)
		{
			m_EEGUmlage_CtProkWhDetail = new Hashtable();
			m_PreissteigerungDetail = new Hashtable();
			m_DirektverbrauchDetail = new Hashtable();
			m_RegelmaessigeKostenDetail = new Hashtable();
			m_EinmaligeKostenDetail = new Hashtable();
		}

		#region Felder
		/// <summary>
		/// True: PV-Anlage mit Eigenstromnutzung true, False: ohne Eigenstromnutzung,
		/// </summary>
		private bool		m_Direktverbrauch;
		/// <summary>
		/// Jahr der Inbetriebnahme
		/// </summary>
		private int			m_DirektverbrauchJahr;
		/// <summary>
		/// Kosten brutto oder netto angegegen
		/// </summary>
		private EnumKosten	m_KostenArtNetzbezug;
		/// <summary>
		/// EIstrompreis in ct / kWh
		/// </summary>
		private decimal		m_KostenNetzbezugsstrom;
		/// <summary>
		/// JÄhrliche Preissthciegerung Netzstrom Bezug
		/// </summary>
		private decimal		m_PreissteigerungNetzbezugsstrom;
		/// <summary>
		/// Hat der Eigentümer Vorsteuerabzugsberechtigung?
		/// </summary>
		private EnumJaNein	m_VStAbzugsberechtigt;
		/// <summary>
		/// Ist der EIgentümer identisch mit dem Eigenstromerzeuger
		/// </summary>
		private EnumJaNein	m_PersonenIdentitaet;
				
		/// <summary>
		/// Direktverbrauchsquote in Prozent gerechnet von 0 ... 100 % 
		/// </summary>
		private decimal		m_DirektverbrauchsQuote;
		

		/// <summary>
		/// REgelmäßig anfallende Kosten,  z.B. wenn man einen Stromspeicher hat
		/// Alternative für die gute Alte Annuitätsrechnung
		/// Dann wird eine AnlagenInvestition hinzugerechnet
		/// </summary>
		private decimal		m_RegelmaessigeKosten;
		
		/// <summary>
		/// EEG - Umlage ct/kwh wird fällig wenn vom Netz gekauft wird
		/// </summary>
		private decimal		m_EEGUmlage_CtProkWh;
		/// <summary>
		/// EEG Umlage ct/kwh pro Jahr
		/// </summary>
		private Hashtable	m_EEGUmlage_CtProkWhDetail;
		/// <summary>
		/// Einmalige Investition in €, die anfällt, wenn man einen Stromspeicher nachrüstet
		/// Bei Neuanlagen ist dieser Preis in den Kosten enthalten und muss hier nicht hinzugerechnet werden
		/// </summary>
		private decimal		m_EinmaligeKosten;
		/// <summary>
		/// Preissteigerung pro Jahr des Netzbezugsstromes
		/// </summary>
		private Hashtable	m_PreissteigerungDetail;	// decimal

		private Hashtable	m_DirektverbrauchDetail;	// decimal

		/// <summary>
		/// Regelmäßig anfallende Kosten, z.B. Betriebskosten für Batteriewechsel etc.
		/// </summary>
		private Hashtable	m_RegelmaessigeKostenDetail;	// decimal
		/// <summary>
		/// Einmalige oder kreditfinanzierte Kosten bei Ersatzinvestition eines Richtfunksystems
		/// </summary>
		private Hashtable	m_EinmaligeKostenDetail;	// decimal

		private decimal		m_VerguetungDirektverbrauch;
			
		// Direktvermarktung
		private decimal		m_DirektvermarktungsPreis;
		private decimal		_mDirektvermarktungsMarktPraemie;
		private decimal		m_DirektvermarktungsPreisSteigerung;

		#endregion
		#region properties

			
		/// <summary>
		/// True: PV-Anlage mit Eigenstromnutzung, False: ohne Eigenstromnutzung,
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

		/// <summary>
		/// Jahr der Inbetriebnahme
		/// </summary>
		/// <returns></returns>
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

		/// <summary>
		/// Kosten brutto oder netto angegegen
		/// </summary>
		public EnumKosten KostenArtNetzbezug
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

		/// <summary>
		/// Netto-Kosten Netzbezugsstrom
		/// </summary>
		public decimal KostenNetzbezugsstromNetto
		{
			get
			{
				decimal kosten;

				if(KostenArtNetzbezug == EnumKosten.brutto)
				{
					// This treats 19 % as the tax in the price. Example: 29.75 ct gross / 119 *
					// 100 = 25 ct net. Any other EnumKosten value passes the price through as it
					// is.
					kosten = m_KostenNetzbezugsstrom / 119 * 100;
				}
				else if(KostenArtNetzbezug == EnumKosten.netto)
				{
					kosten = m_KostenNetzbezugsstrom;
				}
				else
				{
					kosten = m_KostenNetzbezugsstrom;
				}
					
				return kosten;
			}
		}

		/// <summary>
		/// Brutto-Kosten des Netzbezugsstromes
		/// </summary>
		public decimal KostenNetzbezugsstromBrutto
		{
			get
			{
				decimal kosten;

				if(KostenArtNetzbezug == EnumKosten.brutto)
				{
					kosten = m_KostenNetzbezugsstrom;
				}
				else if(KostenArtNetzbezug == EnumKosten.netto)
				{
					// This is the reverse of the net conversion. Example: 25 ct net / 100 * 119 =
					// 29.75 ct gross.
					kosten = m_KostenNetzbezugsstrom / 100 * 119;
				}
				else
				{
					kosten = m_KostenNetzbezugsstrom;
				}

				return kosten;
			}
		}
		/// <summary>
		/// Eistrompreis ct / kWh
		/// </summary>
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

		/// <summary>
		/// JÄhrliche Preissthciegerung Netzstrom Bezug
		/// </summary>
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
		/// <summary>
		/// Hat der Eigentümer Vorsteuerabzugsberechtigung?
		/// </summary>
		public EnumJaNein VStAbzugsberechtigt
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
		
		/// <summary>
		/// Ist der EIgentümer identisch mit dem Eigenstromerzeuger
		/// </summary>
		public EnumJaNein PersonenIdentitaet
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
	

		/// <summary>
		/// Direktverbrauchsquote in Prozent gerechnet von 0 ... 100 % 
		/// </summary>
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

		/// <summary>
		/// REgelmäßig anfallende Kosten,  z.B. wenn man einen Stromspeicher hat
		/// Alternative für die gute Alte Annuitätsrechnung.
		/// Dann wird eine AnlagenInvestition hinzugerechnet
		/// </summary>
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

		/// <summary>
		/// EEG - Umlage ct/kwh wird fällig wenn vom Netz gekauft wird
		/// </summary>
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

		/// <summary>
		/// EEG Umlage ct/kwh pro Jahr
		/// </summary>
		public Hashtable EEGUmlage_CtProkWhDetail 
		{
			get
			{
				return m_EEGUmlage_CtProkWhDetail;
			}
			set
			{
				// Null does not store null. It empties the current table, so the field never
				// becomes null, and Read and Write can call Clear and GetEnumerator on it without
				// a check.
				if(value == null) 
				{
					m_EEGUmlage_CtProkWhDetail.Clear();
					DataChanged();
					return;
				}

				m_EEGUmlage_CtProkWhDetail = value;
				DataChanged();
			}
		}
		/// <summary>
		/// Einmalige Investition in €, die anfällt, wenn man einen Stromspeicher nachrüstet
		/// Bei Neuanlagen ist dieser Preis in den Kosten enthalten und muss hier nicht hinzugerechnet werden
		/// </summary>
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
		/// Preissteigerung pro Jahr des Netzbezugsstromes
		/// </summary>
		public Hashtable PreissteigerungDetail 
		{
			get
			{
				return m_PreissteigerungDetail;
			}
			set
			{
				if(value == null) 
				{
					m_PreissteigerungDetail.Clear();
					DataChanged();
					return;
				}
				m_PreissteigerungDetail = value;
				DataChanged();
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
				if(value == null) 
				{
					m_DirektverbrauchDetail.Clear();
					DataChanged();
					return;
				}
				m_DirektverbrauchDetail = value;
				DataChanged();
			}
		}


		/// <summary>
		/// Regelmäßig anfallende Kosten, z.B. Betriebskosten für Batteriewechsel etc.
		/// </summary>
		public Hashtable RegelmaessigeKostenDetail 
		{
			get
			{
				return m_RegelmaessigeKostenDetail;
			}
			set
			{
				if(value == null) 
				{
					m_RegelmaessigeKostenDetail.Clear();
					DataChanged();
					return;
				}
				m_RegelmaessigeKostenDetail = value;
				DataChanged();
			}
		}

		/// <summary>
		/// Einmalige oder kreditfinanzierte Kosten bei Ersatzinvestition eines Richtfunksystems
		/// </summary>
		public Hashtable EinmaligeKostenDetail 
		{
			get
			{
				return m_EinmaligeKostenDetail;
			}
			set
			{
				if(value == null) 
				{
					m_EinmaligeKostenDetail.Clear();
					DataChanged();
					return;
				}
				m_EinmaligeKostenDetail = value;
				DataChanged();
			}
		}
		

		public decimal VerguetungEigennutzung 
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

		/// <summary>
		/// Direktvermarktung
		/// </summary>
		public decimal DirektvermarktungsPreis 
		{
			get
			{
				return m_DirektvermarktungsPreis;
			}
			set
			{
				m_DirektvermarktungsPreis = value;
			}
		}

		/// <summary>
		/// The premium is 0 for plants commissioned before 2014. In 2014 it applies only from month
		/// 9 onward. From 2015 on it always applies.
		/// </summary>
		public decimal getDirektvermarktungsMarktPraemie(int p_inbetriebnahmeJahr, int p_inbetriebnahmeMonat) 
		{
			if(p_inbetriebnahmeJahr == 2014) 
			{
				// Marktprämie erst bei Inbetriebnahme ab September
				if(p_inbetriebnahmeMonat <= 8) 
				{
					return 0;
				}
				else
				{
					return _mDirektvermarktungsMarktPraemie;
				}
			}
			else if (p_inbetriebnahmeJahr > 2014)
			{
				return _mDirektvermarktungsMarktPraemie;
			}
			else 
			{ // vor 2014 keine gesetzlich geregelte Marktprämie
				return 0;
			}

		}
		
		public void setDirektvermarktungsMarktPraemie(decimal p_DirektvermarktungsMarktPraemie) 
		{
			_mDirektvermarktungsMarktPraemie = p_DirektvermarktungsMarktPraemie;
		}

		public decimal DirektvermarktungsPreisSteigerung 
		{
			get
			{
				return m_DirektvermarktungsPreisSteigerung;
			}
			set
			{
				m_DirektvermarktungsPreisSteigerung = value;
			}
		}

		private decimal m_DirektvermarktungsQuote;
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
		#region methods
		public override void Read(XmlReader reader)
		{
			// The tables are emptied first because the detail entries below are added with
			// Hashtable.Add. Reading into filled tables would throw on a year that is already
			// present. For the same reason, a file with two entries for one year throws.
			PreissteigerungDetail.Clear();
			EEGUmlage_CtProkWhDetail.Clear();
			DirektverbrauchDetail.Clear();
			RegelmaessigeKostenDetail.Clear();
			EinmaligeKostenDetail.Clear();

			// The loop relies on each branch consuming its element through ReadElementString. Any
			// element name not listed here throws, so every element that Write emits must have a
			// matching branch.
			while (reader.NodeType != XmlNodeType.EndElement) 
			{
				if(reader.IsStartElement("PVAnlageMitEigenstromnutzung")) 
				{
					Direktverbrauch = XmlConvert.ToBoolean(reader.ReadElementString("PVAnlageMitEigenstromnutzung"));
				}
				else if(reader.IsStartElement("Jahr")) 
				{
					DirektverbrauchJahr = XmlConvert.ToInt32(reader.ReadElementString("Jahr"));
				}
				else if(reader.IsStartElement("KostenNetzstromArt")) 
				{
					// Enums are stored as their int values. Reordering or renumbering EnumKosten
					// or EnumJaNein changes the meaning of existing files.
					KostenArtNetzbezug =    (EnumKosten)XmlConvert.ToInt32(reader.ReadElementString("KostenNetzstromArt"));
				}
				else if(reader.IsStartElement("KostenNetzstrom")) 
				{
					KostenNetzbezugsstrom =  XmlConvert.ToDecimal(reader.ReadElementString("KostenNetzstrom"));
				}
				else if(reader.IsStartElement("PerssteigerungNetzstrom")) 
				{
					PreissteigerungNetzbezugsstrom = XmlConvert.ToDecimal(reader.ReadElementString("PerssteigerungNetzstrom"));
				}
				else if(reader.IsStartElement("VStAbzugsberechtigt")) 
				{
					VStAbzugsberechtigt = (EnumJaNein)XmlConvert.ToInt32(reader.ReadElementString("VStAbzugsberechtigt"));
				}
				else if(reader.IsStartElement("PersonenIdentitaet")) 
				{
					PersonenIdentitaet = (EnumJaNein)XmlConvert.ToInt32(reader.ReadElementString("PersonenIdentitaet"));
				}
				else if(reader.IsStartElement("Direktvermarktung")) 
				{
					DirektvermarktungsQuote = XmlConvert.ToDecimal(reader.ReadElementString("Direktvermarktung"));
				}
				else if(reader.IsStartElement("Direktverbrauchsquote")) 
				{
					DirektverbrauchsQuote = XmlConvert.ToDecimal(reader.ReadElementString("Direktverbrauchsquote"));
				}
				else if(reader.IsStartElement("DirektvermarktungsPreis")) 
				{
					DirektvermarktungsPreis = XmlConvert.ToDecimal(reader.ReadElementString("DirektvermarktungsPreis"));
				}
				else if(reader.IsStartElement("MarktPraemie")) 
				{
					// This goes to the field directly. The getter needs a commissioning date and
					// would apply the date rules when reading.
					_mDirektvermarktungsMarktPraemie = XmlConvert.ToDecimal(reader.ReadElementString("MarktPraemie"));
				}
				else if(reader.IsStartElement("DirektvermarktungsPreissteigung")) 
				{
					DirektvermarktungsPreisSteigerung = XmlConvert.ToDecimal(reader.ReadElementString("DirektvermarktungsPreissteigung"));
				}
				else if(reader.IsStartElement("EEGUmlage_CtProkWh")) 
				{
					EEGUmlage_CtProkWh = XmlConvert.ToDecimal(reader.ReadElementString("EEGUmlage_CtProkWh"));
				}
				else if(reader.IsStartElement("EEGUmlage_CtProkWhDetail")) 
				{
					// The year attribute is required. A detail element without a Jahr attribute
					// fails in XmlConvert.ToInt32.
					int Jahr		= XmlConvert.ToInt32(reader.GetAttribute("Jahr"));
					decimal EEGUmlage	= XmlConvert.ToDecimal(reader.ReadElementString("EEGUmlage_CtProkWhDetail"));
					EEGUmlage_CtProkWhDetail.Add(Jahr, EEGUmlage);
				}
				else if(reader.IsStartElement("EinmaligeKosten")) 
				{
					EinmaligeKosten = XmlConvert.ToDecimal(reader.ReadElementString("EinmaligeKosten"));
				}
				else if(reader.IsStartElement("EinmaligeKostenDetail")) 
				{
					int Jahr			= XmlConvert.ToInt32(reader.GetAttribute("Jahr"));
					decimal Kosten	= XmlConvert.ToDecimal(reader.ReadElementString("EinmaligeKostenDetail"));
					EinmaligeKostenDetail.Add(Jahr, Kosten);
				}
				else if(reader.IsStartElement("DirektverbrauchsquoteDetail")) 
				{
					int Jahr			= XmlConvert.ToInt32(reader.GetAttribute("Jahr"));
					decimal Kosten		= XmlConvert.ToDecimal(reader.ReadElementString("DirektverbrauchsquoteDetail"));
					DirektverbrauchDetail.Add(Jahr, Kosten);
				}
				else if(reader.IsStartElement("PreissteigerungDetail")) 
				{
					int Jahr			= XmlConvert.ToInt32(reader.GetAttribute("Jahr"));
					decimal Preis		= XmlConvert.ToDecimal(reader.ReadElementString("PreissteigerungDetail"));
					PreissteigerungDetail.Add(Jahr, Preis);
				}
				else if(reader.IsStartElement("RegelmaessigeKosten")) 
				{
					RegelmaessigeKosten = XmlConvert.ToDecimal(reader.ReadElementString("RegelmaessigeKosten"));
				}
				else if(reader.IsStartElement("RegelmaessigeKostenDetail")) 
				{
					int Jahr			= XmlConvert.ToInt32(reader.GetAttribute("Jahr"));
					decimal Kosten		= XmlConvert.ToDecimal(reader.ReadElementString("RegelmaessigeKostenDetail"));
					RegelmaessigeKostenDetail.Add(Jahr, Kosten);
				}
				else if(reader.IsStartElement("VerguetungEigennutzung")) 
				{
					VerguetungEigennutzung = XmlConvert.ToDecimal(reader.ReadElementString("VerguetungEigennutzung"));
				}
                   // Unbekanntes Element gefunden...
                else
                {
                    throw new XmlException(string.Format(StringTable.GetString("File Invalid"),
                        reader.Name));
                }
            }
		}
		/// <summary>
		/// Save Data in Xml format into the method's argument.
		/// </summary>
		/// <param name="p_Writer">
		/// Write Eigenstromnutzung data.
		/// </param>
		public override void Write(XmlWriter p_Writer)
		{
			// <PVAnlageMitEigenstromnutzung>true / false
			p_Writer.WriteStartElement("PVAnlageMitEigenstromnutzung");
			p_Writer.WriteString(XmlConvert.ToString(Direktverbrauch));
			p_Writer.WriteEndElement();

			// <Direktvermarktungspreis>
			p_Writer.WriteStartElement("DirektvermarktungsPreis");
			p_Writer.WriteString(XmlConvert.ToString(DirektvermarktungsPreis));
			p_Writer.WriteEndElement();

			// <Marktpraemie>
			p_Writer.WriteStartElement("MarktPraemie");
			p_Writer.WriteString(XmlConvert.ToString(_mDirektvermarktungsMarktPraemie));
			p_Writer.WriteEndElement();

			// <Direktvermarktung>
			p_Writer.WriteStartElement("Direktvermarktung");
			p_Writer.WriteString(XmlConvert.ToString(DirektvermarktungsQuote));
			p_Writer.WriteEndElement();

			// <DirektvermarktungsPreissteigung>
			p_Writer.WriteStartElement("DirektvermarktungsPreissteigung");
			p_Writer.WriteString(XmlConvert.ToString(DirektvermarktungsPreisSteigerung));
			p_Writer.WriteEndElement();

			// <Jahr>2005</Jahr>
			p_Writer.WriteStartElement("Jahr");
			p_Writer.WriteString(XmlConvert.ToString(DirektverbrauchJahr));
			p_Writer.WriteEndElement();

			// <KostenNetzstromArt>
			p_Writer.WriteStartElement("KostenNetzstromArt");
			p_Writer.WriteString(XmlConvert.ToString((int)KostenArtNetzbezug));
			p_Writer.WriteEndElement();

			// <KostenNetzstrom>
			p_Writer.WriteStartElement("KostenNetzstrom");
			p_Writer.WriteString(XmlConvert.ToString(KostenNetzbezugsstrom));
			p_Writer.WriteEndElement();

			// <PreissteigerungNetzstrom>
			p_Writer.WriteStartElement("PerssteigerungNetzstrom");
			p_Writer.WriteString(XmlConvert.ToString(PreissteigerungNetzbezugsstrom));
			p_Writer.WriteEndElement();

			// <VStAbzugsberechtigt>
			p_Writer.WriteStartElement("VStAbzugsberechtigt");
			p_Writer.WriteString(XmlConvert.ToString((int)VStAbzugsberechtigt));
			p_Writer.WriteEndElement();

			// <PersonenIdentitaet>
			p_Writer.WriteStartElement("PersonenIdentitaet");
			p_Writer.WriteString(XmlConvert.ToString((int)PersonenIdentitaet));
			p_Writer.WriteEndElement();

			// <Direktverbrauchsquote>
			p_Writer.WriteStartElement("Direktverbrauchsquote");
			p_Writer.WriteString(XmlConvert.ToString(DirektverbrauchsQuote));
			p_Writer.WriteEndElement();

			// <RegelmaessigeKosten>
			p_Writer.WriteStartElement("RegelmaessigeKosten");
			p_Writer.WriteString(XmlConvert.ToString(RegelmaessigeKosten));
			p_Writer.WriteEndElement();		

			// <EinmaligeKosten>
			p_Writer.WriteStartElement("EinmaligeKosten");
			p_Writer.WriteString(XmlConvert.ToString(EinmaligeKosten));
			p_Writer.WriteEndElement();

			// <EEGUmlage_CtProkWh>
			p_Writer.WriteStartElement("EEGUmlage_CtProkWh");
			p_Writer.WriteString(XmlConvert.ToString(EEGUmlage_CtProkWh));
			p_Writer.WriteEndElement();

			// <PreissteigerungDetail ###>
			IDictionaryEnumerator preE = PreissteigerungDetail.GetEnumerator();
			while(preE.MoveNext()) 
			{
				p_Writer.WriteStartElement("PreissteigerungDetail");
				// The key is written with ToString. Read parses it back as Int32, so only int keys
				// round-trip.
				p_Writer.WriteAttributeString("Jahr", preE.Key.ToString());
				// The cast requires every value in the table to be a decimal. Any other type
				// throws an InvalidCastException while writing.
				p_Writer.WriteString(XmlConvert.ToString((decimal)(preE.Value)));
				p_Writer.WriteEndElement();
			}

			// <EEGUmlage_CtProkWhDetail>
			IDictionaryEnumerator eEEG = EEGUmlage_CtProkWhDetail.GetEnumerator();

			while(eEEG.MoveNext()) 
			{
				p_Writer.WriteStartElement("EEGUmlage_CtProkWhDetail");
				p_Writer.WriteAttributeString("Jahr", eEEG.Key.ToString());
				p_Writer.WriteString(XmlConvert.ToString((decimal)(eEEG.Value)));
				p_Writer.WriteEndElement();
			}

			// <DirektverbrauchsquoteDetail ###>
			IDictionaryEnumerator dE = DirektverbrauchDetail.GetEnumerator();
			while(dE.MoveNext()) 
			{
				p_Writer.WriteStartElement("DirektverbrauchsquoteDetail");
				p_Writer.WriteAttributeString("Jahr", dE.Key.ToString());
				p_Writer.WriteString(XmlConvert.ToString((decimal)(dE.Value)));
				p_Writer.WriteEndElement();
			}

			// <RegelmaessigeKostenDetail ###>
			IDictionaryEnumerator reE = RegelmaessigeKostenDetail.GetEnumerator();
			while(reE.MoveNext()) 
			{
				p_Writer.WriteStartElement("RegelmaessigeKostenDetail");
				p_Writer.WriteAttributeString("Jahr", reE.Key.ToString());
				p_Writer.WriteString(XmlConvert.ToString((decimal)(reE.Value)));
				p_Writer.WriteEndElement();
			}

			// <EinmaligeKostenDetail ###>
			IDictionaryEnumerator e = EinmaligeKostenDetail.GetEnumerator();
			while(e.MoveNext()) 
			{
				p_Writer.WriteStartElement("EinmaligeKostenDetail");
				p_Writer.WriteAttributeString("Jahr", e.Key.ToString());
				p_Writer.WriteString(XmlConvert.ToString((decimal)(e.Value)));
				p_Writer.WriteEndElement();
			}

			// <VerguetungEigennutzung>
			p_Writer.WriteStartElement("VerguetungEigennutzung");
			p_Writer.WriteString(XmlConvert.ToString(VerguetungEigennutzung));
			p_Writer.WriteEndElement();

		}

		#endregion

		#region EigenstromSimulation methods
		public override bool IsModified {
			get 
			{
				// Reading this property always throws.
				throw new Exception("in Eigenstromnutzung fehlt noch die die Implementierung dieser Methode");
			}
		}

		/// <summary>
		/// Calculate 30% Bonus Eigenstromnutzung 
		/// Must be set in Detail before calling
		/// </summary>
		/// <returns></returns>
		public decimal GetVerguetungsSatz32_2Bis30ProzentEigenStromnutzung() 
		{
			decimal vs = new decimal(0);

			Project p = (Project) Parent.Doc;
			// The bonus is added on top of VerguetungEigennutzung, which must already be set. The
			// cast of Parent.Doc throws if the document is not a Project.
			vs = VerguetungEigennutzung + GetBonusEigenverbrauch(30);

			return vs;
		}
		
		/// <summary>
		/// Calculate AbBonusEigenverbrauch
		/// Berechnung bei Eigenstromnutzungsanlagen
		/// Must be set in Detail before calling
		/// </summary>
		/// <returns></returns>
		public decimal GetVerguetungsSatz32_2Ab30ProzentEigenStromnutzung() 
		{
			decimal vs = new decimal(0);

			Project p = (Project) Parent.Doc;
			// Passing 100 always selects the higher bonus rate.
			vs = VerguetungEigennutzung + GetBonusEigenverbrauch(100);
			
			return vs;
		}

		private decimal GetBonusEigenverbrauch(decimal p_AnteilEigenverbrauch) 
		{
			decimal bonus = new decimal(0);

			// Any share up to 30 gets the lower bonus, and any share above 30 gets the higher one.
			// The last branch cannot be reached for a decimal.
			if(p_AnteilEigenverbrauch <= 30) 
			{
				bonus = new decimal(0.0362);
			}
			else if(p_AnteilEigenverbrauch > 30) 
			{
				bonus = new decimal(0.08);
			}
			else
			{
				bonus = new decimal(0);
			}
			
			return bonus;
		}
		

		/// Berechnung der Kosten für den Netzstrom pro Jahr , <year> Jahre ab Inbetriebnahme 
		public decimal GetNetzStromKosten(int year) 
		{
			decimal netzStromKosten = KostenNetzbezugsstrom;
			int jahre = 0;
			// The loop runs over years 0 to year - 1, so year 0 returns the base price unchanged
			// and a negative year does the same.
			while(jahre < year) 
			{
				// A non-empty PreissteigerungDetail replaces the flat rate entirely, and years
				// without an entry are then left at the prior price. Only an empty or null table
				// falls back to PreissteigerungNetzbezugsstrom for every year.
				if(m_PreissteigerungDetail != null && m_PreissteigerungDetail.Count != 0) 
				{
					if(m_PreissteigerungDetail.ContainsKey(jahre))
					{
						// The stored value is a percentage, so 3 means a factor of 1.03. Example:
						// 25 ct with 3 % for years 0 and 1 gives 25 * 1.03 * 1.03 = 26.5225 ct at
						// year 2.
						netzStromKosten = netzStromKosten * (((decimal)m_PreissteigerungDetail[jahre] + 100) / 100);
					}
				}
				else
				{
					netzStromKosten = netzStromKosten * ((m_PreissteigerungNetzbezugsstrom + 100) / 100);
				}
				jahre++;
			}

			return netzStromKosten;
		}
		
		
		/// Berechnung der EEG-Umlage in ct/kWh, <year> Jahre ab Inbetriebnahme 
		public decimal GetEEGUmlage_ctProkWh(int year) 
		{
			decimal EEGUmlage = m_EEGUmlage_CtProkWh;
			int jahre = 0;
			while(jahre <= year) 
			{
				// The field is never null through the setter. This check only matters if the field
				// was never initialised.
				if(m_EEGUmlage_CtProkWhDetail != null) 
				{
					if(m_EEGUmlage_CtProkWhDetail.ContainsKey(jahre))
					{
						// Keeps the entry for year itself or, without one, the latest entry below
						// it. Example: with entries for years 2 and 5, a call with year 6 returns
						// the value for year 5. With no key up to year, the flat
						// EEGUmlage_CtProkWh is returned.
						EEGUmlage = (decimal) m_EEGUmlage_CtProkWhDetail[jahre];
					}
				}
				jahre++;
			}

			return EEGUmlage;
		}

		#endregion
	}
}
