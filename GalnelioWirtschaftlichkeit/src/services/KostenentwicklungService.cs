/*
 * Projects a cost over a runtime by compounding a yearly percentage change from a start value,
 * through one shared lazily created instance.
 */
using System;
using System.Collections.Generic;


namespace Galnelio.Wirtschaftlichkeit.services
{
	public class KostenentwicklungService : IKostenentwicklungService
	{

		private static KostenentwicklungService s_Instance;


		private KostenentwicklungService()
		{
		}

		public static KostenentwicklungService Instance 
		{
			get
			{
				return (s_Instance ?? (s_Instance = new KostenentwicklungService()));
			}
		}

		/// <summary>
		/// The result holds the start value plus one value per further year, so it has
		/// p_LaufzeitInJahren entries, but at least one. Example: 100, 2 %, 3 years gives 100, 102,
		/// 104.04.
		/// </summary>
		public double[] CalcKostenentwicklung(double p_Startwert,
																					double p_AnpassungDesStartwertesProJahrinProzent,
																					int p_LaufzeitInJahren)
		{
			List<Double> l_List = new List<Double>();

			l_List.Add(p_Startwert);

			if (p_LaufzeitInJahren > 0)
			{
				for (int i = 1; i < p_LaufzeitInJahren; ++i)
				{
					l_List.Add(l_List[i - 1] * (1 + p_AnpassungDesStartwertesProJahrinProzent / 100));
				}
			}
			return l_List.ToArray();
		}
		
		
	}


	
}
