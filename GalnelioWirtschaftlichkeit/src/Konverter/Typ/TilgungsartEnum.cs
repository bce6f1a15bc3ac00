/*
 * Static holder exposing the Tilgungsart values Annuitaet and Rate as properties; its private
 * constructor blocks instantiation.
 */
namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
	using Galnelio.Wirtschaftlichkeit.Data;

	public sealed class TilgungsartEnum
	{
		public static Tilgungsart Annuitaet
		{
			get
			{
				return Tilgungsart.Annuitaet;
			}
		}

		public static Tilgungsart Rate
		{
			get
			{
				return Tilgungsart.Rate;
			}
		}

		private TilgungsartEnum()
		{
		}
	}
}
