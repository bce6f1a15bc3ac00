/*
 * Computes statutory feed-in tariffs for solar generators and loads the tariff data from an XML
 * file. Loading checks the file, builds an EinspeiseverguetungFromXml model, injects the target
 * data object into it and reads either the plain file or a reader over decrypted and decompressed
 * bytes. The model's Eingelesen notification is passed on through
 * EinlesenDerLaenderMitGesetzlicherFoerderungFertig with a list of log lines. The tariff methods
 * look up the matching country, year and plant type in the given country list, then evaluate
 * threshold lists with SchwelleList.BerechneWertAusSchwellenListe, returning 0 when nothing
 * matches.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.IO;
using Galnelio.Practices;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.adapter;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.enums;


namespace Galnelio.Wirtschaftlichkeit.services
{
	public partial class EinspeiseverguetungService : IEinspeiseverguetungService
	{

		/// <summary>
		/// Created lazily on the first Instance access and shared by all later callers.
		/// </summary>
		private static EinspeiseverguetungService s_Instance;


		private EinspeiseverguetungService()
		{
		}

		public static EinspeiseverguetungService Instance 
		{
			get
			{
				return (s_Instance ?? (s_Instance = new EinspeiseverguetungService()));
			}
		}
		
		
		/// <summary>
		/// The file bytes are first decrypted with the shared transformation and then decompressed;
		/// only the result of both steps is parsed as XML.
		/// </summary>
		internal static XmlReader ToXmlReader(string p_Dateiname)
		{
			byte[] l_ByteArrayReadFromFile = File.ReadAllBytes(p_Dateiname);
			ByteTransformation l_CryptClass = EinspeiseverguetungByteTransformation.Singleton;
			l_ByteArrayReadFromFile = l_CryptClass.Decrypt(l_ByteArrayReadFromFile);
			l_ByteArrayReadFromFile = ByteTransformation.Decompress(l_ByteArrayReadFromFile);

			MemoryStream l_Mem = new MemoryStream(l_ByteArrayReadFromFile);
			// The reader starts at the beginning of the decompressed bytes.
			l_Mem.Position = 0;

			
			return XmlReader.Create(l_Mem);
		}

		/// <summary>
		/// Raised after reading, with the log lines the model passes on.
		/// </summary>
		public event Action<List<string>> EinlesenDerLaenderMitGesetzlicherFoerderungFertig;

		/// <summary>
		/// Throws ArgumentNullException for a null file and FileNotFoundException for a missing
		/// one; p_UseByteTransformation chooses between the transformed and the plain reader.
		/// </summary>
		public void LeseXmlDateiDerEinspeiseverguetungEin(FileInfo p_Dateiname,
																								bool p_UseByteTransformation,
																								IEinspeiseverguetungsdaten p_Einspeiseverguetungsdaten)
		{
			if (p_Dateiname == null) throw new ArgumentNullException("p_Dateiname");

			if (p_Dateiname.Exists)
			{
				EinspeiseverguetungFromXml l_Model = new EinspeiseverguetungFromXml();
				// Subscribed before reading starts so that the model's notification is forwarded
				// to this service's event.
				l_Model.Eingelesen += (Logging) => InformGesetzlicheFoerderungsdatenHabenEingelesen(Logging);

				l_Model.Inject(p_Einspeiseverguetungsdaten);

				l_Model.Einlesen(p_UseByteTransformation ? ToXmlReader(p_Dateiname.FullName) : new XmlTextReader(p_Dateiname.FullName), 0);
			}
			else
			{
				throw new FileNotFoundException("p_Dateiname", p_Dateiname.FullName);
			}
		}

		
		/// <summary>
		/// Evaluates one threshold list for the nominal power and commissioning date, with no
		/// weighting.
		/// </summary>
		public double CalcEinspeiseverguetung(IAnlagentyp p_anlagentyp,
																					List<ISchwelle> p_ListeSchwellen,
																					DateTime p_Inbetriebnahme,
																					double p_NennleistungSolargenerator_kWp)
		{
			return SchwelleList.BerechneWertAusSchwellenListe(p_anlagentyp,
																												p_ListeSchwellen,
																												p_NennleistungSolargenerator_kWp,
																												p_Inbetriebnahme);
		}
		
		/// <summary>
		/// Up to the yearly self-consumption threshold only the lower list applies; above it both
		/// results are weighted by their share. Example: threshold 30, share 50, lower 10, upper 8
		/// gives (30·10 + 20·8) / 50 = 9.2.
		/// </summary>
		public double CalcEinspeiseverguetung(IAnlagentyp p_anlagentyp,
																					List<ISchwelle> p_ListeSchwellenUnterhalb,
																					List<ISchwelle> p_ListeSchwellenOberhalb,
																					double p_EigenverbrauchsSchwelleIndemJahr_prozent,
																					DateTime p_Inbetriebnahme,
																					double p_NennleistungSolargenerator_kWp,
																					double p_EigenverbrauchsAnteil_prozent)
		{
			if (p_EigenverbrauchsAnteil_prozent <= p_EigenverbrauchsSchwelleIndemJahr_prozent)
			{
				return CalcEinspeiseverguetung(p_anlagentyp,
																		 p_ListeSchwellenUnterhalb,
																		 p_Inbetriebnahme,
																		 p_NennleistungSolargenerator_kWp);
			}
			else
			{
				double l_EinspeisungBisEigenverbrauchsschwelle = CalcEinspeiseverguetung(p_anlagentyp,
																		 p_ListeSchwellenUnterhalb,
																		 p_Inbetriebnahme,
																		 p_NennleistungSolargenerator_kWp);

				double l_EinspeisungAbEigenverbrauchsschwelle = CalcEinspeiseverguetung(p_anlagentyp,
																		 p_ListeSchwellenOberhalb,
																		 p_Inbetriebnahme,
																		 p_NennleistungSolargenerator_kWp);

				return ((p_EigenverbrauchsSchwelleIndemJahr_prozent * l_EinspeisungBisEigenverbrauchsschwelle + (p_EigenverbrauchsAnteil_prozent - p_EigenverbrauchsSchwelleIndemJahr_prozent) * l_EinspeisungAbEigenverbrauchsschwelle) / p_EigenverbrauchsAnteil_prozent);
			}
		}
		
		/// <summary>
		/// Returns 0 when neither the commissioning year nor the year before holds the plant type.
		/// </summary>
		public double CalcGesetzlicheVerguetungNetzeinspeisungEurocentProkWh(List<ILand> p_Laender,
																														ILand p_Land,
																														DateTime p_Inbetriebnahme,
																														IAnlagentyp p_Anlagentyp,
																														double p_NennleistungSolargenerator_kWp)
		{
			if (p_Laender == null) throw new ArgumentNullException("p_Laender");
			if (p_Land == null) throw new ArgumentNullException("p_Land");
			if (p_Anlagentyp == null) throw new ArgumentNullException("p_Anlagentyp");


			IAnlagentyp l_Anlagentyp = GetAnlagentypMitSchwellen(p_Laender,
																													 p_Land,
																													 p_Inbetriebnahme,
																													 p_Anlagentyp);


			if (l_Anlagentyp == null) return 0;

			return SchwelleList.BerechneWertAusSchwellenListe(l_Anlagentyp,
																												l_Anlagentyp.SchwellenNetzeinspeisung,
																												p_NennleistungSolargenerator_kWp,
																												p_Inbetriebnahme);
		}
		
		/// <summary>
		/// Returns 0 when the country has no entry for the exact commissioning year, so the
		/// previous-year fallback of the plant type lookup only helps when that year exists; the
		/// year supplies the self-consumption threshold.
		/// </summary>
		public double CalcGesetzlicheVerguetungDirektverbrauchEurocentProkWh(List<ILand> p_Laender,
																																				 ILand p_Land,
																																				 DateTime p_Inbetriebnahme,
																																				 IAnlagentyp p_Anlagentyp,
																																				 double p_NennleistungSolargenerator_kWp,
																																				 double p_EigenverbrauchsAnteil_prozent)
		{
			if (p_Laender == null) throw new ArgumentNullException("p_Laender");
			if (p_Land == null) throw new ArgumentNullException("p_Land");
			if (p_Anlagentyp == null) throw new ArgumentNullException("p_Anlagentyp");

			IJahr l_Jahr = GetJahr(p_Laender,
														 p_Land,
														 p_Inbetriebnahme);

			if (l_Jahr == null) return 0;



			IAnlagentyp l_Anlagentyp = GetAnlagentypMitSchwellen(p_Laender,
																													 p_Land,
																													 p_Inbetriebnahme,
																													 p_Anlagentyp);


			if (l_Anlagentyp == null) return 0;

			return CalcEinspeiseverguetung(l_Anlagentyp,
																		 l_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten,
																		 l_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten,
																		 l_Jahr.Eigenverbrauchsquote,
																		 p_Inbetriebnahme,
																		 p_NennleistungSolargenerator_kWp,
																		 p_EigenverbrauchsAnteil_prozent);
		}


		/// <summary>
		/// Tagesgenau gives 20 years for a January commissioning and 21 otherwise;
		/// Inbetriebnahmejahr always gives 21; any other value gives 0.
		/// </summary>
		public int GetZeitraumDerGesetzlichenFoerderunginJahren(DateTime p_Inbetriebnahmedatum,
																														Startgenauigkeit p_Startgenauigkeit)
		{
			switch (p_Startgenauigkeit)
			{
					case Startgenauigkeit.Tagesgenau:
					if (p_Inbetriebnahmedatum.Month == 1)
					{
						return 20;	
					}
					return 21;

					case Startgenauigkeit.Inbetriebnahmejahr:
					return 21;
					
			}
			return 0;
			
		}


		/// <summary>
		/// Countries match by Key, years by Name against the four-digit commissioning year, plant
		/// types by Key ignoring case. The flag zusatzlichesJahr is set on the returned object
		/// itself, so it stays on the shared data and tells callers whether the previous year was
		/// used.
		/// </summary>
		private IAnlagentyp GetAnlagentypMitSchwellen(IEnumerable<ILand> p_Laender,
																									ILand p_Land,
																									DateTime p_Inbetriebnahme,
																									IAnlagentyp p_Anlagentyp)
		{
			foreach (ILand l_Land in p_Laender)
			{
				if (l_Land.Key != p_Land.Key) continue;
				
				string l_Inbetriebnahmejahr = p_Inbetriebnahme.ToString("yyyy");

				foreach (IJahr l_Jahr in l_Land.Jahre)
				{
					if (l_Jahr.Name != l_Inbetriebnahmejahr) continue;
					
					foreach (IAnlagentyp l_Anlagentyp in l_Jahr.Anlagentypen)
					{
						if (l_Anlagentyp.Key.ToUpper() != p_Anlagentyp.Key.ToUpper()) continue;

						l_Anlagentyp.zusatzlichesJahr = false;

						return l_Anlagentyp;
					}
				}

				// Now, search now for the last year:
				l_Inbetriebnahmejahr = (int.Parse(l_Inbetriebnahmejahr) - 1).ToString();

				foreach (IJahr l_Jahr in l_Land.Jahre)
				{
					if (l_Jahr.Name != l_Inbetriebnahmejahr) continue;
					
					foreach (IAnlagentyp l_Anlagentyp in l_Jahr.Anlagentypen)
					{
						if (l_Anlagentyp.Key.ToUpper() != p_Anlagentyp.Key.ToUpper()) continue;

						l_Anlagentyp.zusatzlichesJahr = true;

						return l_Anlagentyp;
					}
				}
			}

			return null;
		}
		
		
		/// <summary>
		/// Only the exact commissioning year is matched; there is no previous-year fallback here.
		/// </summary>
		private IJahr GetJahr(IEnumerable<ILand> p_Laender,
													ILand p_Land,
													DateTime p_Inbetriebnahme)
		{
			foreach (ILand l_Land in p_Laender)
			{
				if (l_Land.Key != p_Land.Key) continue;

				string l_Inbetriebnahmejahr = p_Inbetriebnahme.ToString("yyyy");

				foreach (IJahr l_Jahr in l_Land.Jahre)
				{
					if (l_Jahr.Name != l_Inbetriebnahmejahr) continue;

					return l_Jahr;
				}
			}

			return null;
		}

		private void InformGesetzlicheFoerderungsdatenHabenEingelesen(List<string> p_Logging)
		{
			// Raised only when someone has subscribed.
			if (EinlesenDerLaenderMitGesetzlicherFoerderungFertig != null) EinlesenDerLaenderMitGesetzlicherFoerderungFertig(p_Logging);
		}
	}


	
}
