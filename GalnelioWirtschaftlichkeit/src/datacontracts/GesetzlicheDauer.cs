/*
 * Holds a legal duration in whole years together with a Startgenauigkeit value, both freely
 * settable.
 */
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.datacontracts{
	public class GesetzlicheDauer: IGesetzlicheDauer {
	
		#region IGesetzlicheDauer

		public int Jahre {get; set;}
		public Startgenauigkeit Startgenauigkeit {get;set;}

		#endregion
	}
}
