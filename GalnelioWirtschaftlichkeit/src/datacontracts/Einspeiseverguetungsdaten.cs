/*
 * Holds a list of countries, each with named years, plus four lists of allowed values, all created
 * empty by the constructor. Both lookups select countries by Key and years by the four-digit year
 * of a date.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Galnelio.Practices;
using Galnelio.Contracts.datacontracts;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Helper;
using System.Security.Cryptography;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.datacontracts{
	public class Einspeiseverguetungsdaten: IEinspeiseverguetungsdaten {

		public Einspeiseverguetungsdaten(){

			//initalisieren der verschachtelten Listen
			ErlaubteWerteVonSchwellentyp = new List<IErlaubterWert>();
			ErlaubteWerteVonStartgenauigkeit = new List<IErlaubterWert>();
			ErlaubteWerteVonLand = new List<IErlaubterWert>();
			ErlaubteWerteVonAnlagentyp = new List<IErlaubterWert>();

			Laender = new List<ILand>();
		}

		#region IEinspeiseverguetungsdaten

		public List<ILand> Laender {get; set;}
		public List<IErlaubterWert> ErlaubteWerteVonAnlagentyp {get; set;}
		public List<IErlaubterWert> ErlaubteWerteVonStartgenauigkeit {get; set;}
		public List<IErlaubterWert> ErlaubteWerteVonLand {get; set;}
		public List<IErlaubterWert> ErlaubteWerteVonSchwellentyp {get; set;}

		/// <summary>
		/// Returns the matching year's MaximalerProzentsatzDerFoerderung, or null when nothing
		/// matches; break leaves only the inner loop, so if several countries share the key, the
		/// last with a matching year wins.
		/// </summary>
		public ISchwelleList GetSchwellenMaximalerProzentsatzDerFoerderung(
			string p_LandKey,
			DateTime p_Inbetriebnahmedatum)
		{
			ISchwelleList l_SchwellenReturnValue = null;

			foreach(ILand l_Land in Laender.Where(p_Land => p_Land.Key == p_LandKey)){
				// Years match as text: a date of 2012-05-03 formats as "2012" and is compared with
				// Jahr.Name.
				foreach(IJahr l_Jahr in l_Land.Jahre.Where(p_Jahr => p_Jahr.Name == p_Inbetriebnahmedatum.ToString("yyyy"))){

					l_SchwellenReturnValue = l_Jahr.MaximalerProzentsatzDerFoerderung;
					break;
				}
			}

			return l_SchwellenReturnValue;
		}

		/// <summary>
		/// Collects, over every matching country and year, only plant types whose Gruppe is set;
		/// returns an empty list when nothing matches.
		/// </summary>
		public List<IAnlagentyp> GetAlleAnlagentypenOhneGruppentypen(
			string p_LandKey,
			DateTime p_Inbetriebnahmedatum)
		{
			List<IAnlagentyp> l_ReturnValue = new List<IAnlagentyp>();

			foreach(ILand l_Land in Laender.Where(p_Land => p_Land.Key == p_LandKey)){
				foreach(IJahr l_Jahr in l_Land.Jahre.Where(p_Jahr => p_Jahr.Name == p_Inbetriebnahmedatum.ToString("yyyy"))){
					foreach(IAnlagentyp l_Anlagentyp in l_Jahr.Anlagentypen){
						if(l_Anlagentyp.Gruppe != null){
							l_ReturnValue.Add(l_Anlagentyp);
						}
					}
				}
			}

			return l_ReturnValue;
		}

		#endregion

	}

}
