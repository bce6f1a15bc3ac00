/*
 * Pairs an allowed value's Key with a multilingual Name.
 */
using Galnelio.Contracts.datacontracts;
using Galnelio.Contracts.models;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.datacontracts{
	class ErlaubterWert: IErlaubterWert {

		#region IErlaubterWert

		public string Key {get; set;}
		public IMehrsprachlichkeit Name {get; set;}

		#endregion

		#region Konstruktoren

		public ErlaubterWert(){
			// Name starts non-null, so callers can fill it without a null check.
			Name = new Mehrsprachlichkeit();
		}

		#endregion

	}
}
