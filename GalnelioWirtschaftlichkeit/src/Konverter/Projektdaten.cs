using System;
using System.Collections;
using System.Xml;
using Galnelio.Wirtschaftlichkeit;
using Galnelio.Wirtschaftlichkeit.Helper;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
	/// <summary>
	/// Implementierung der Klasse Projektdaten.
	/// </summary>
	public class Projektdaten
	{
		#region Felder
			private Anlagentyp m_Anlagentyp;
			private decimal m_Anlagengroesse;
			private int m_SpezJahresertrag;
			private decimal m_LeistungsminderungGesamt;
			private int m_InbetriebnahmeMonat;
			private int m_InbetriebnahmeJahr;
			private int m_Nutzungsdauer;
			private decimal m_EinspeiseverguetungManuell;
			private decimal m_EinspeiseverguetungVoreinstellungen;
			private decimal m_EinspeiseverguetungNachEEGZeitraum;
			private string m_Projektbezeichnung;
			private EinspeiseverguetungBerechnenAus m_VerguetungBerechnenAus;
			private Kontakt m_Betreiberdaten;
			private int m_EinspeiseverguetungManuellCombo;
			private int m_EinspeiseverguetungVoreinstellungenCombo;
			private int m_EinspeiseverguetungNachEEGZeitraumCombo;
			private Hashtable m_VerguetungsDetail;
		#endregion

		#region Konstruktoren

			/// <summary>
			/// Implementierung des Default-Konstruktors.
			/// </summary>
			public Projektdaten()
			{
				// A new record has no plant type. WriteXml then omits the Anlagentyp element.
				this.Anlagentyp = null;
				this.Anlagengroesse = 0;
				this.SpezJahresertrag = 0;
				this.LeistungsminderungGesamt = 0;
				// The commissioning month defaults to the current month, so two default instances
				// made in different months do not compare equal.
				this.InbetriebnahmeMonat = System.DateTime.Now.Month;
				this.InbetriebnahmeJahr = 2011;
				this.Nutzungsdauer = 20;
				this.EinspeiseverguetungManuell = 0;
				this.EinspeiseverguetungVoreinstellungen = 0;
				// The tariff after the EEG period defaults to 0.2, unlike the other tariffs, which
				// default to 0.
				this.EinspeiseverguetungNachEEGZeitraum = 0.2m;
				this.Projektbezeichnung = "";
				this.VerguetungBerechnenAus = EinspeiseverguetungBerechnenAus.ManuelleEingabe;
				this.Betreiberdaten = new Kontakt ();
				// The combo fields are not set here and stay 0.
				this.Verguetungsdetail = new Hashtable ();
			}

			/// <summary>
			/// Implementierung des Copy-Konstruktors.
			/// </summary>
			/// <param name="p_Projektdaten">zu kopierende Projektdaten</param>
			public Projektdaten(Projektdaten p_Projektdaten)
			{
			    // Anlagentyp is assigned by reference, not duplicated, so changes through the copy
			    // reach the source. Betreiberdaten is copied as a new contact.
			    this.Anlagentyp = p_Projektdaten.Anlagentyp;
			    this.Anlagengroesse = p_Projektdaten.Anlagengroesse;
			    this.SpezJahresertrag = p_Projektdaten.SpezJahresertrag;
				this.LeistungsminderungGesamt = p_Projektdaten.LeistungsminderungGesamt;
				this.InbetriebnahmeMonat = p_Projektdaten.InbetriebnahmeMonat;
			    this.InbetriebnahmeJahr = p_Projektdaten.InbetriebnahmeJahr;
			    this.Nutzungsdauer = p_Projektdaten.Nutzungsdauer;
			    this.EinspeiseverguetungManuell = p_Projektdaten.EinspeiseverguetungManuell;
			    this.EinspeiseverguetungVoreinstellungen = p_Projektdaten.EinspeiseverguetungVoreinstellungen;
			    this.EinspeiseverguetungNachEEGZeitraum = p_Projektdaten.EinspeiseverguetungNachEEGZeitraum;
			    this.Projektbezeichnung = p_Projektdaten.Projektbezeichnung;
			    this.VerguetungBerechnenAus = p_Projektdaten.VerguetungBerechnenAus;
			    this.Betreiberdaten = p_Projektdaten.Betreiberdaten == null ? null : new Kontakt(p_Projektdaten.Betreiberdaten);
				this.EinspeiseverguetungManuellCombo = p_Projektdaten.EinspeiseverguetungManuellCombo;
				this.EinspeiseverguetungVoreinstellungenCombo = p_Projektdaten.EinspeiseverguetungVoreinstellungenCombo;
			    // Verguetungsdetail is copied as a new table, so the copy and the source do not
			    // share tariff entries.
			    this.EinspeiseverguetungNachEEGZeitraumCombo = p_Projektdaten.EinspeiseverguetungNachEEGZeitraumCombo;
			    this.Verguetungsdetail = p_Projektdaten.Verguetungsdetail == null ? null : (Hashtable)p_Projektdaten.Verguetungsdetail.Clone();
			}
			
			/// <summary>
			/// Original-Konstruktor
			/// </summary>
			/// <param name="p_Anlagentyp"></param>
			/// <param name="p_Anlagengroesse"></param>
			/// <param name="p_SpezJahresertrag"></param>
			/// <param name="p_LeistungsminderungGesamt"></param>
			/// <param name="p_InbetriebnahmeMonat"></param>
			/// <param name="p_InbetriebnahmeJahr"></param>
			/// <param name="p_Nutzungsdauer"></param>
			/// <param name="p_EinspeiseverguetungManuell"></param>
			/// <param name="p_EinspeiseverguetungVoreinstellungen"></param>
			/// <param name="p_EinspeiseverguetungNachEEG"></param>
			/// <param name="p_Projektbezeichnung"></param>
			/// <param name="p_VerguetungBerechnenAus"></param>
			/// <param name="p_Betreiberdaten"></param>
			public Projektdaten(Anlagentyp p_Anlagentyp,
				decimal p_Anlagengroesse,
				int p_SpezJahresertrag,
				decimal p_LeistungsminderungGesamt,
				int p_InbetriebnahmeMonat,
				int p_InbetriebnahmeJahr,
				int p_Nutzungsdauer,
				decimal p_EinspeiseverguetungManuell,
				decimal p_EinspeiseverguetungVoreinstellungen,
				decimal p_EinspeiseverguetungNachEEG,
				string p_Projektbezeichnung,
				EinspeiseverguetungBerechnenAus p_VerguetungBerechnenAus,
				Kontakt p_Betreiberdaten)
			{
				// This constructor leaves Verguetungsdetail null and the three combo fields at 0.
				this.Anlagentyp = p_Anlagentyp;
				this.Anlagengroesse = p_Anlagengroesse;
				this.SpezJahresertrag = p_SpezJahresertrag;
				this.LeistungsminderungGesamt = p_LeistungsminderungGesamt;
				this.InbetriebnahmeMonat = p_InbetriebnahmeMonat;
				this.InbetriebnahmeJahr = p_InbetriebnahmeJahr;
				this.Nutzungsdauer = p_Nutzungsdauer;
				this.EinspeiseverguetungManuell = p_EinspeiseverguetungManuell;
				this.EinspeiseverguetungVoreinstellungen = p_EinspeiseverguetungVoreinstellungen;
				this.EinspeiseverguetungNachEEGZeitraum = p_EinspeiseverguetungNachEEG;
				this.Projektbezeichnung = p_Projektbezeichnung;
				this.VerguetungBerechnenAus = p_VerguetungBerechnenAus;
				this.Betreiberdaten = p_Betreiberdaten;
			}
		#endregion

		#region Properties

			/// <summary>
			/// Property für das Feld: Anlagentyp
			/// </summary>
			public Anlagentyp Anlagentyp
			{
				get
				{
					return m_Anlagentyp;
				}
				set
				{
					m_Anlagentyp = value;
				}
			}

			/// <summary>
			/// Property für das Feld: Anlagengroesse
			/// </summary>
			public decimal Anlagengroesse
			{
				get
				{
					return m_Anlagengroesse;
				}
				set
				{
					m_Anlagengroesse = value;
				}
			}

			/// <summary>
			/// Property für das Feld: SpezJahresertrag
			/// </summary>
			public int SpezJahresertrag
			{
				get
				{
					return m_SpezJahresertrag;
				}
				set
				{
					m_SpezJahresertrag = value;
				}
			}

			/// <summary>
			/// Property für das Feld: LeistungsminderungGesamt
			/// </summary>
			public decimal LeistungsminderungGesamt
			{
				get
				{
					return m_LeistungsminderungGesamt;
				}
				set
				{
					m_LeistungsminderungGesamt = value;
				}
			}

			/// <summary>
			/// Property für das Feld: InbetriebnahmeMonat
			/// </summary>
			public int InbetriebnahmeMonat
			{
				get
				{
					return m_InbetriebnahmeMonat;
				}
				set
				{
					m_InbetriebnahmeMonat = value;
				}
			}

			/// <summary>
			/// Property für das Feld: InbetriebnahmeJahr
			/// </summary>
			public int InbetriebnahmeJahr
			{
				get
				{
					return m_InbetriebnahmeJahr;
				}
				set
				{
					m_InbetriebnahmeJahr = value;
				}
			}

			/// <summary>
			/// Property für das Feld: Nutzungsdauer
			/// </summary>
			public int Nutzungsdauer
			{
				get
				{
					return m_Nutzungsdauer;
				}
				set
				{
					m_Nutzungsdauer = value;
				}
			}

			/// <summary>
			/// Property für das Feld: EinspeiseverguetungManuell
			/// </summary>
			public decimal EinspeiseverguetungManuell
			{
				get
				{
					return m_EinspeiseverguetungManuell;
				}
				set
				{
					m_EinspeiseverguetungManuell = value;
				}
			}

			/// <summary>
			/// Property für das Feld: EinspeiseverguetungVoreinstellungen
			/// </summary>
			public decimal EinspeiseverguetungVoreinstellungen
			{
				get
				{
					return m_EinspeiseverguetungVoreinstellungen;
				}
				set
				{
					m_EinspeiseverguetungVoreinstellungen = value;
				}
			}

			/// <summary>
			/// Property für das Feld: EinspeiseverguetungNachEEGZeitraum
			/// </summary>
			public decimal EinspeiseverguetungNachEEGZeitraum
			{
				get
				{
					return m_EinspeiseverguetungNachEEGZeitraum;
				}
				set
				{
					m_EinspeiseverguetungNachEEGZeitraum = value;
				}
			}

			/// <summary>
			/// Property für das Feld: Projektbezeichnung
			/// </summary>
			public string Projektbezeichnung
			{
				get
				{
					return m_Projektbezeichnung;
				}
				set
				{
					m_Projektbezeichnung = value;
				}
			}

			/// <summary>
			/// Property für das Feld: VerguetungBerechnenAus
			/// </summary>
			public EinspeiseverguetungBerechnenAus VerguetungBerechnenAus
			{
				get
				{
					return m_VerguetungBerechnenAus;
				}
				set
				{
					m_VerguetungBerechnenAus = value;
				}
			}

			/// <summary>
			/// Property für das Feld: Betreiberdaten
			/// </summary>
			public Kontakt Betreiberdaten
			{
				get
				{
					return m_Betreiberdaten;
				}
				set
				{
					m_Betreiberdaten = value;
				}
			}
		
			/// <summary>
			/// Property für das Feld: EinspeiseverguetungManuellCombo
			/// </summary>
			public int EinspeiseverguetungManuellCombo
			{
				get
				{
					return m_EinspeiseverguetungManuellCombo;
				}
				set
				{
					m_EinspeiseverguetungManuellCombo = value;
				}
			}

			/// <summary>
			/// Property für das Feld: EinspeiseverguetungVoreinstellungenCombo
			/// </summary>
			public int EinspeiseverguetungVoreinstellungenCombo
			{
				get
				{
					return m_EinspeiseverguetungVoreinstellungenCombo;
				}
				set
				{
					m_EinspeiseverguetungVoreinstellungenCombo = value;
				}
			}

			/// <summary>
			/// Property für das Feld: EinspeiseverguetungNachEEGZeitraumCombo
			/// </summary>
			public int EinspeiseverguetungNachEEGZeitraumCombo
			{
				get
				{
					return m_EinspeiseverguetungNachEEGZeitraumCombo;
				}
				set
				{
					m_EinspeiseverguetungNachEEGZeitraumCombo = value;
				}
			}

			/// <summary>
			/// Property für das Feld: VerguetungsDetail
			/// </summary>
			public Hashtable Verguetungsdetail
			{
				get
				{
					return m_VerguetungsDetail;
				}
				set
				{
					m_VerguetungsDetail = value;
				}
			}
		#endregion

		#region Methoden der XML-Serialisierung

			/// <summary>
			/// Liest die Projektdaten aus dem XML.
			/// </summary>
			/// <param name="reader">XmlReader</param>
			public void ReadXml(XmlReader reader)
			{

				string root = null;

				try
				{

				// An empty root element carries no data. It is consumed, and every field keeps its
				// current value.
				if(reader.IsEmptyElement)
				{
					reader.ReadElementString();
				}
				else
				{
					// The root name is taken from the input, so any wrapper element name is
					// accepted. The loop below stops at the matching end tag.
					root = reader.LocalName;
					reader.ReadStartElement(root);

					//Bis zum endblock lesen
					while(reader.LocalName != root || reader.NodeType != System.Xml.XmlNodeType.EndElement)
					{
						if(reader.NodeType == System.Xml.XmlNodeType.Element)
						{
							// Elements unknown to ReadXmlSelect are skipped whole, so newer or
							// foreign elements do not stop loading.
							if(!this.ReadXmlSelect(reader))
							{
								reader.ReadElementString();
							}
						}
						else
						{
							//Wenn keine weitere Node gelesen werden kann
							if(!reader.Read())
							{
								// End of input before the closing root tag leaves the object
								// partly filled, with no error.
								return;
							}
						}
					}

					reader.ReadEndElement();
				}
			}
			catch(Exception)
			{
				throw;
			}
		}

			/// <summary>
			/// Liest ein einzelnes Element der Projektdaten.
			/// </summary>
			/// <param name="reader">XmlReader</param>
			/// <returns>true, wenn das Element bekannt ist</returns>
			public bool ReadXmlSelect(XmlReader reader)
			{
				int start;
				int number;
				int readIndex;
				int index;

				string attr = reader.LocalName;

				#region Tag-Select
				// The "MES_..." and "Kropinian..." cases read the older file layout; each fills a
				// current property, so an old file and a new file load into the same fields.
				// Element order does not matter here, because each case matches only on the local
				// name.
				switch(attr)
				{
					case "MES_StaerkeBesondereAuflagen":
						this.LeistungsminderungGesamt = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "MES_StaerkeSchnittstelleBetriebsfuehrung":
						this.InbetriebnahmeJahr = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "MES_StaerkeKritischeInfrastruktur":
						this.InbetriebnahmeMonat = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					// Older layout: the tariff sits as attributes on a nested element, not as
					// element text. The two Read calls advance two nodes from the start tag to
					// reach that element, so this case assumes that exact nesting.
					case "MES_KropinianBKWLeistungskennzahlen":
						reader.Read();
						reader.Read();
						//Wenn Anzahl der verfügbaren Attribute größer als 0 ist
						if(reader.AttributeCount > 0)
						{
							start = 0;
							number = 0;
							// Attributes are handled in document order. VonIndex and BisIndex only
							// take effect if they come before Verguetung; otherwise the value is
							// stored under key 1 alone.
							while(reader.MoveToNextAttribute())
							{
								switch(reader.Name)
								{
									case "Verguetung":
										// The older layout stores the tariff scaled by 100, so
										// "28.74" becomes 0.2874. The last Verguetung attribute
										// read also stays in EinspeiseverguetungVoreinstellungen.
										this.EinspeiseverguetungVoreinstellungen = Helper.XML.ToDecimal(reader.Value) / 100;
										// With no usable range (start below 0 or BisIndex at 0 or
										// less), the single value goes under key 1.
										if(start < 0 || number <= 0)
										{
											this.Verguetungsdetail.Add(1,EinspeiseverguetungVoreinstellungen);
										}
										else
										{
											//Wert für alle Indizes des Bereichs zuweisen
											for (readIndex = start; readIndex < number; readIndex++ ) 
											{
												// Hashtable.Add throws on a key already present.
												// That exception ends reading and goes on to the
												// caller of ReadXml.
												this.Verguetungsdetail.Add(readIndex,EinspeiseverguetungVoreinstellungen);
											}
										}
										break;
									case "VonIndex":
										start = Helper.XML.ToInt32(reader.Value);
										break;
									case "BisIndex":
										number = Helper.XML.ToInt32(reader.Value);
										break;
								}
							}
						}
						break;
					case "Anlagentyp":
						this.Anlagentyp = new Anlagentyp();
						this.Anlagentyp.ReadXml(reader);
						break;
					case "Anlagengroesse":
						this.Anlagengroesse = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "SpezJahresertrag":
						this.SpezJahresertrag = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "LeistungsminderungGesamt":
						this.LeistungsminderungGesamt = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "InbetriebnahmeMonat":
						this.InbetriebnahmeMonat = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "InbetriebnahmeJahr":
						this.InbetriebnahmeJahr = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "Nutzungsdauer":
						this.Nutzungsdauer = Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "EinspeiseverguetungVoreinstellungen":
						this.EinspeiseverguetungVoreinstellungen = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "EinspeiseverguetungManuell":
						this.EinspeiseverguetungManuell = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "EinspeiseverguetungNachEEGZeitraum":
						this.EinspeiseverguetungNachEEGZeitraum = Helper.XML.ToDecimal(reader.ReadElementString());
						break;
					case "Projektbezeichnung":
						this.Projektbezeichnung = reader.ReadElementString();
						break;
					case "Betreiberdaten":
						this.Betreiberdaten = new Kontakt();
						this.Betreiberdaten.ReadXml(reader);
						break;
					case "VerguetungBerechnenAus":
						this.VerguetungBerechnenAus = (EinspeiseverguetungBerechnenAus)Helper.XML.ToInt32(reader.ReadElementString());
						break;
					case "EinspeiseverguetungNachEEGZeitraumCombo":
						this.EinspeiseverguetungNachEEGZeitraumCombo = Helper.XML.ToInt16(reader.ReadElementString());
						break;
					case "EinspeiseverguetungManuellCombo":
						this.EinspeiseverguetungManuellCombo = Helper.XML.ToInt16(reader.ReadElementString());
						break;
					case "EinspeiseverguetungVoreinstellungenCombo":
						this.EinspeiseverguetungVoreinstellungenCombo = Helper.XML.ToInt16(reader.ReadElementString());
						break;
					// Current layout: one attribute per year, named "Wert" plus an index. "Wert3"
					// is stored under int key 3. Attribute names that do not parse to an int after
					// removing "Wert" are ignored.
					case "VerguetungsDetail":
						if(reader.HasAttributes)
						{
							// The table is replaced only when attributes exist, so an empty
							// VerguetungsDetail element keeps the previous table.
							this.Verguetungsdetail = new Hashtable();
							while(reader.MoveToNextAttribute())
							{
								index = -1;
								//Index aus dem Attributnamen lesen
								if(int.TryParse(reader.Name.Replace("Wert", ""), out index))
								{
									// Keys are boxed ints and values decimals. WriteXml relies on
									// exactly these types when it looks entries up by int and
									// casts them to decimal.
									this.Verguetungsdetail.Add(index,Helper.XML.ToDecimal(reader.Value));
								}
							}
						}
						else
						{
							reader.Skip();
						}
						break;
					default:
						return false;
				}
				#endregion

				return true;
			}

			/// <summary>
			/// Schreibt die Projektdaten als XML.
			/// </summary>
			/// <param name="writer">XmlWriter</param>
			public void WriteXml(XmlWriter writer)
			{
				// Anlagentyp is written only when set. On reading, a file without it leaves
				// Anlagentyp as left by the constructor, which is null for the default
				// constructor.
				if(Anlagentyp != null)
				{	
					writer.WriteStartElement("Anlagentyp");
					Anlagentyp.WriteXml(writer);
					writer.WriteEndElement();
				}

				writer.WriteElementString("Anlagengroesse",XmlConvert.ToString(this.Anlagengroesse));
				writer.WriteElementString("SpezJahresertrag",XmlConvert.ToString(this.SpezJahresertrag));
				writer.WriteElementString("LeistungsminderungGesamt",XmlConvert.ToString(this.LeistungsminderungGesamt));
				writer.WriteElementString("InbetriebnahmeMonat",XmlConvert.ToString(this.InbetriebnahmeMonat));
				writer.WriteElementString("InbetriebnahmeJahr",XmlConvert.ToString(this.InbetriebnahmeJahr));
				writer.WriteElementString("Nutzungsdauer",XmlConvert.ToString(this.Nutzungsdauer));
				writer.WriteElementString("EinspeiseverguetungManuell",XmlConvert.ToString(this.EinspeiseverguetungManuell));
				writer.WriteElementString("EinspeiseverguetungVoreinstellungen",XmlConvert.ToString(this.EinspeiseverguetungVoreinstellungen));
				writer.WriteElementString("EinspeiseverguetungNachEEGZeitraum",XmlConvert.ToString(this.EinspeiseverguetungNachEEGZeitraum));
				writer.WriteElementString("EinspeiseverguetungManuellCombo",XmlConvert.ToString(this.EinspeiseverguetungManuellCombo));
				writer.WriteElementString("EinspeiseverguetungVoreinstellungenCombo",XmlConvert.ToString(this.EinspeiseverguetungVoreinstellungenCombo));
				writer.WriteElementString("EinspeiseverguetungNachEEGZeitraumCombo",XmlConvert.ToString(this.EinspeiseverguetungNachEEGZeitraumCombo));
				writer.WriteElementString("Projektbezeichnung",this.Projektbezeichnung);
				// The enum is stored as its int value. ReadXmlSelect casts it back without a range
				// check, so renumbering EinspeiseverguetungBerechnenAus changes the meaning of
				// saved files.
				writer.WriteElementString("VerguetungBerechnenAus",((int)this.VerguetungBerechnenAus).ToString());

				try
				{
					if(this.Verguetungsdetail != null)
					{
						if(Verguetungsdetail.Count > 0)
						{
							writer.WriteStartElement("VerguetungsDetail");
							// Entries are written as Wert plus their int key, in ascending key
							// order, so a table with gaps or not starting at 0 is kept as it is.
							// Every value must hold a decimal, otherwise the cast throws. The catch
							// below reports that on the console and the remaining elements are
							// still written.
							ArrayList keys = new ArrayList(Verguetungsdetail.Keys);
							keys.Sort();
							foreach(object key in keys)
							{
								writer.WriteAttributeString("Wert"+key,XmlConvert.ToString((decimal)Verguetungsdetail[key]));
							}
							writer.WriteEndElement();
						}
					}
				}
				catch(Exception e)
				{
					Console.WriteLine(e.Message + "\n" + "Konverter.Projektdaten.WriteXML" + "\n" + e.StackTrace);
				}
			
				// Betreiberdaten is written last, after VerguetungsDetail. ReadXmlSelect accepts
				// the elements in any order.
				if(this.Betreiberdaten != null)
				{
					writer.WriteStartElement("Betreiberdaten");
					Betreiberdaten.WriteXml(writer);
					writer.WriteEndElement();
				}
			}
		#endregion
		#region Methoden Equals

			/// <summary>
			/// Vergleicht diese Projektdaten mit anderen Projektdaten
			/// </summary>
			/// <param name="p_obj">Projektdaten</param>
			/// <returns>is equals</returns>
			public bool Equals(Projektdaten p_obj)
			{
				return Projektdaten.Equals(this, p_obj);
			}

			/// <summary>
			/// Vergleicht zwei Projektdaten
			/// </summary>
			/// <param name="p_objA">Projektdaten</param>
			/// <param name="p_objB">Projektdaten</param>
			/// <returns>true, false</returns>
			public static bool Equals(Projektdaten p_objA, Projektdaten p_objB)
			{
				// Two null references are equal. A null and a non-null reference are not.
				if (Object.ReferenceEquals(p_objA, null)) 
				{
					if (!Object.ReferenceEquals(p_objB, null))
					{
						return false;
					}
				} 
				else
				{
					if (Object.ReferenceEquals(p_objB, null)) 
					{
						return false;
					} 
				else 
					{
						// Work out whether they're really equal
						if(p_objA.LeistungsminderungGesamt != p_objB.LeistungsminderungGesamt)
							return false;
						if(p_objA.SpezJahresertrag != p_objB.SpezJahresertrag)
							return false;
						if(p_objA.EinspeiseverguetungManuell != p_objB.EinspeiseverguetungManuell)
							return false;
						if(p_objA.EinspeiseverguetungVoreinstellungen != p_objB.EinspeiseverguetungVoreinstellungen)
							return false;
						if(p_objA.Projektbezeichnung != p_objB.Projektbezeichnung)
							return false;
						if(p_objA.Nutzungsdauer != p_objB.Nutzungsdauer)
							return false;
						if(p_objA.EinspeiseverguetungNachEEGZeitraum != p_objB.EinspeiseverguetungNachEEGZeitraum)
							return false;
						if(p_objA.InbetriebnahmeJahr != p_objB.InbetriebnahmeJahr)
							return false;
						if(p_objA.Anlagengroesse != p_objB.Anlagengroesse)
							return false;
						// Anlagentyp and Betreiberdaten are compared with their own == and !=
						// operators, which decide whether this means identity or contents.
						if(p_objA.Anlagentyp != p_objB.Anlagentyp)
							return false;
						if(p_objA.VerguetungBerechnenAus != p_objB.VerguetungBerechnenAus)
							return false;
						if(p_objA.Betreiberdaten != p_objB.Betreiberdaten)
							return false;
						if(p_objA.InbetriebnahmeMonat != p_objB.InbetriebnahmeMonat)
							return false;
					}
				}
				return true;
			}
			#endregion
			#region Kopieren

			/// <summary>
			/// Erstellt eine Kopie der Projektdaten
			/// </summary>
			/// <returns>Kopierte Objektreferenz</returns>
			public object Copy()
			{
				// This uses the copy constructor, so the same sharing of Anlagentyp and the
				// copied Betreiberdaten and Verguetungsdetail apply to the result.
				return new Projektdaten(this);
			}

		#endregion
		#region Operatoren und Überschreibungen

			#region Properties für den Operator
				/// <summary>
				/// Operator Überladung ==
				/// </summary>
				/// <param name="p_objA">P obj A.</param>
				/// <param name="p_objB">P obj B.</param>
				/// <returns></returns>
				public static bool operator == (Projektdaten p_objA, Projektdaten p_objB)
				{
					return Projektdaten.Equals(p_objA, p_objB);
				}

				/// <summary>
				/// Operator Überladung !=
				/// </summary>
				/// <param name="p_objA">P obj A.</param>
				/// <param name="p_objB">P obj B.</param>
				/// <returns></returns>
				public static bool operator != (Projektdaten p_objA, Projektdaten p_objB) 
				{
					return !Projektdaten.Equals(p_objA, p_objB);
				}

				/// <summary>
				/// Vergleicht die Projektdaten mit einem Objekt
				/// </summary>
				/// <param name="obj">Projektdaten</param>
				/// <returns>is equals</returns>
				public override bool Equals(object obj)
				{
					// A non-Projektdaten argument becomes null, so it is equal only if this were
					// null, which cannot happen for an instance call.
					return this.Equals(obj as Projektdaten);
				}

				/// <summary>
				/// Liefert den Hash-Code
				/// </summary>
				/// <returns>Hash-Code</returns>
				public override int GetHashCode()
				{
					return base.GetHashCode();
				}
			#endregion
			#region Überschreibung ToString
				/// <summary>
				/// Liefert die Textdarstellung des Objekts
				/// </summary>
				/// <returns>Text</returns>
				public override string ToString()
				{
					return base.ToString();
				}

				#endregion

	#endregion
}
}
