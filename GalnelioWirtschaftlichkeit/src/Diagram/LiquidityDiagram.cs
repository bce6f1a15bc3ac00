/*
 * Supplies the data for a project's economic chart: yearly liquidity as side-by-side bars and
 * accumulated liquidity as lines, read from Project for each x position, with titles taken from
 * StringTable. The line and block counts use the same rule, so there are always equal numbers of
 * bars and lines, either one or two.
 */
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
	public  class LiquidityDiagram : ProjectDiagramData
	{
		public LiquidityDiagram()
			: base()
		{
		}

		public override string Title
		{
			get { return StringTable.GetString("Wirtschaftlichkeit"); }
		}

		public override string TitleXAxis
		{
			get { return StringTable.GetString("Jahre"); }
		}

		public override string TitleYAxis
		{
			get { return StringTable.GetString("Euro"); }
		}

		public override int LineCount
		{
			get
			{
				// Without a project, a single series is reported, and every data getter below
				// returns 0 in that case.
				if (Project == null) return 1;
				// Any installation from April 2012 on, including January to March of a later year,
				// e.g. 2013/2, shows a single line.
				if (Project.Installation.Year > 2012 || (Project.Installation.Year == 2012 && Project.Installation.Month >= 4)) return 1;
				// Two series appear only for an installation before April 2012 with
				// Direktverbrauch set; for example, 2011/6 with Direktverbrauch gives 2.
				if (!Project.Eigenstromnutzung.Direktverbrauch) return 1;

				return 2;
			}
		}

		public override int LineCountZweiteSkala
		{
			get
			{
				// No series uses the second scale, so its getters at the end return 0 and "".
				return 0;
			}
		}

		public override int BlockCount
		{
			get
			{
				if (Project == null) return 1;
				// This is the same date test as in LineCount, which keeps bar and line series
				// paired.
				if (Project.Installation.Year > 2012 || (Project.Installation.Year == 2012 && Project.Installation.Month >= 4)) return 1;
				if (Project.Eigenstromnutzung.Direktverbrauch) return 2;

				return 1;
			}
		}

		public override bool BloeckeNebeneinanderZeichnen
		{
			get { return true; }
		}

		public override decimal GetBlockData(int block, int xValue)
		{
			int year = GetYear(xValue);

			if (Project == null) return 0;

			switch (block)
			{
				case 0:
					{
						// Year 0 is drawn as an empty bar rather than a liquidity value.
						if (year == 0) return 0;

						return Project.LiquidityDirektverbrauch(year);
					}
				case 1:
					{
						if (year == 0) return 0;

						return Project.Liquidity(year);
					}
			}
			return 0;
		}

		public override string GetBlockTitle(int block)
		{
			switch (block)
			{
				case 0:
					return StringTable.GetString("Anteil Direktverbrauch");
				case 1:
					return StringTable.GetString("Anteil Netzeinspeisung");
			}
			return "";
		}

		public override decimal GetLineData(int line, int xValue)
		{
			int year = GetYear(xValue);

			if (Project == null) return 0;
			// These bounds are checked on xValue, not on the year from GetYear, so positions past
			// LastYear or below 0 give 0.
			if (xValue > Project.LastYear) return 0;
			if (0 > xValue) return 0;

			switch (line)
			{
				case 0:
					return Project.LiquidityAccDirektverbauch(year);
				case 1:
					return Project.LiquidityAcc(year);
				default:
					return 0;
			}
		}

		public override string GetLineTitle(int line)
		{
			switch (line)
			{
				case 0:
					return StringTable.GetString("Finanzielle Entwicklung Anteil Direktverbrauch kumuliert");
				case 1:
					return StringTable.GetString("Finanzielle Entwicklung Anteil Netzeinspeisung kumuliert");
				default:
					return "";
			}
		}

		public override decimal GetLineDataZweiteSkala(int line, int xValue)
		{
			return 0;
		}

		public override string GetLineTitleZweiteSkala(int line)
		{
			return "";
		}
	}
}
