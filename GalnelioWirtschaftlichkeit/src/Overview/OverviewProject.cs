/*
 * Builds the rows of a project overview and keeps them in three ordered sections: head, main and
 * foot. Assigning Project clears every section and, if the project is not null, calls the
 * subclass's Generate. Generate uses the protected Create methods to turn project figures into
 * OverviewValue rows, each made of a label, a formatted value and an optional unit. It then places
 * OverviewBlock objects in a section with the AddBlock methods. Callers read the result per
 * section through BlockCount and GetBlock. Most Create methods read the current project, so they
 * need a non-null project, which Generate is only called with.
 */
using System;
using System.Collections;
using Galnelio.Wirtschaftlichkeit;
using Galnelio.Wirtschaftlichkeit.Controls;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
	public abstract class OverviewProject : IOverviewData
	{
		/// <summary>
		/// The project the overview is built from. It stays null until the Project setter runs, and
		/// while it is null GenerateOverview leaves all three sections empty.
		/// </summary>
		private Galnelio.Wirtschaftlichkeit.Data.Project project;
		/// <summary>
		/// The main, head and foot sections as untyped lists. Only the AddBlock methods insert into
		/// them, and those accept only OverviewBlock, so the cast in GetBlock holds. The index of a
		/// block is the order in which Generate added it.
		/// </summary>
		private ArrayList blocks;
		private ArrayList blocksHead;
		private ArrayList blocksFoot;
		/// <summary>
		/// Heading text that each subclass supplies for its own overview.
		/// </summary>
		public abstract string Title
		{
			get;
		}

		public Galnelio.Wirtschaftlichkeit.Data.Project Project
		{
			get
			{
				return this.project;
			}
			// Every assignment rebuilds the overview at once, even when the same project is
			// assigned again. Assigning null empties every section.
			set
			{
				this.project = value;
				this.GenerateOverview();
			}
		}

		protected abstract void Generate();

		/// <summary>
		/// The lists are created here, before any project is set, so BlockCount and GetBlock work
		/// on a fresh instance and return 0 and null.
		/// </summary>
		public OverviewProject()
		{
			this.blocks = new ArrayList();
			this.blocksHead = new ArrayList();
			this.blocksFoot = new ArrayList();
		}

		/// <summary>
		/// Most numeric values in this class pass through this shared helper with a fixed number of
		/// decimal digits. A few figures use decimal.ToString instead and so skip it.
		/// </summary>
		protected string Decimal2String(decimal val, int digits)
		{
			return DocDataControl.Decimal2String(val, digits);
		}

		/// <summary>
		/// All three sections are cleared before Generate runs, so calling this twice does not
		/// duplicate blocks. A subclass that changes the project's data must call this again to
		/// refresh the overview.
		/// </summary>
		public void GenerateOverview()
		{
			blocks.Clear();
			blocksHead.Clear();
			blocksFoot.Clear();

			if (project != null)
				Generate();
		}

		/// <summary>
		/// Head, main and foot blocks are kept apart. Within each section, the order of these calls
		/// is the order GetBlock returns the blocks in.
		/// </summary>
		protected void AddBlockHead(OverviewBlock block)
		{
			this.blocksHead.Add(block);
		}

		protected void AddBlock(OverviewBlock block)
		{
			this.blocks.Add(block);
		}

		protected void AddBlockFoot(OverviewBlock block)
		{
			this.blocksFoot.Add(block);
		}

		/// <summary>
		/// The figure is only computed when EigenkapitalAnteil is greater than zero. At zero or
		/// below, the fixed text "nicht ermittelbar" is shown instead, and the " Prozent" unit is
		/// still attached in that case.
		/// </summary>
		protected OverviewValue CreateDynamicROI()
		{
			string s, label, eval;
			label = StringTable.GetString("Rentabilität (dyn.)");
			if (project.EigenkapitalAnteil() > 0.0M)
				s = Decimal2String(project.DynamicROI(), 1);
			else
				s = "nicht ermittelbar";
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// Uses the same EigenkapitalAnteil guard and fallback text as CreateDynamicROI, but takes
		/// its value from DynamicEKR.
		/// </summary>
		protected OverviewValue CreateDynamicEKR()
		{
			string s, label, eval;
			label = StringTable.GetString("Eigenkapitalrendite (dyn.)");
			if (project.EigenkapitalAnteil() > 0.0M)
				s = Decimal2String(project.DynamicEKR(), 1);
			else
				s = "nicht ermittelbar";
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// The value is clamped for display to the range -15 to 15. A failed calculation becomes
		/// "nicht ermittelbar" instead of throwing.
		/// </summary>
		protected OverviewValue CreateCapIkV()
		{
			string s, sEval, sLabel = StringTable.GetString("Interner Zinsfuss");

			decimal dInternalInterest;

			if (project.EigenkapitalAnteil() > 0.0M)
			{
				// Any exception from the calculation is turned into decimal.MinValue. That value
				// then serves as a single marker, together with a MinValue that the calculation
				// might return itself.
				try
				{
					dInternalInterest = project.GetInternerZinsfuss();
				}
				catch(Exception)
				{
					dInternalInterest = decimal.MinValue;
				}

				// Example: a result of -20 gives "<" followed by -15 formatted to one digit, and
				// 22 gives ">" followed by 15. A result of 7.456 is first rounded to 7.46 and then
				// passed to Decimal2String with one digit.
				if (dInternalInterest == decimal.MinValue)
					s = "nicht ermittelbar";
				else if (dInternalInterest < -15)
					s = "<" + Decimal2String(-15M, 1);
				else if (dInternalInterest > 15)
					s = ">" + Decimal2String(15M, 1);
				else
					s = Decimal2String(Math.Round(dInternalInterest, 2), 1);

				// When direct consumption is switched on, this second result replaces the string
				// built above, using the same marker and clamp rules. This call is not inside the
				// try block, so an exception from it reaches the caller.
				if (project.Eigenstromnutzung.Direktverbrauch)
				{
					decimal dInternalInterestDirektverbrauch = project.GetInternerZinsfussDirektverbrauch();

					if (dInternalInterestDirektverbrauch == decimal.MinValue)
						s = "nicht ermittelbar";
					else if (dInternalInterestDirektverbrauch < -15)
						s = "<" + Decimal2String(-15M, 1);
					else if (dInternalInterestDirektverbrauch > 15)
						s = ">" + Decimal2String(15M, 1);
					else
						s = Decimal2String(Math.Round(dInternalInterestDirektverbrauch, 2), 1);
				}
			}
			else
				s = "nicht ermittelbar";

			sEval = StringTable.GetString(" Prozent");

			return new OverviewValue(sLabel, s, sEval);
		}
		
		/// <summary>
		/// The label shows either the single rate or the "d-b" text when the rates vary per year.
		/// The value is the capital value from the project.
		/// </summary>
		protected OverviewValue CreateCapValue()
		{
			string label, s;
			bool hasVariableInterest = false;
			decimal cap = -1;

			// ermitteln, ob es sich um eine inhomogene Berechnung handelt
			if (Project.Financing.InterestDetail != null && Project.Financing.InterestDetail.Count > 0)
			{
				// A table counts as variable as soon as any entry differs from Financing.Interest,
				// because the first test against the previous entry can only be true if an entry
				// also differs from Interest. Example: with Interest 4 and entries 4, 4, 5, the
				// third entry ends the loop as variable. With entries 4, 4, 4, cap ends at 4 and
				// the label reads "4%".
				foreach (DictionaryEntry entry in Project.Financing.InterestDetail)
				{
					if (((decimal)entry.Value != cap && cap != -1) || (decimal)entry.Value != Project.Financing.Interest)
					{
						hasVariableInterest = true;
						break;
					}

					cap = (decimal)entry.Value;
				}

				if (hasVariableInterest)
					label = string.Format(StringTable.GetString("Kapitalwert in 20 Jahren bei {0}"), StringTable.GetString("d-b"));
				else
					label = string.Format(StringTable.GetString("Kapitalwert in 20 Jahren bei {0}"), cap + "%");
			}
			else
				label = string.Format(StringTable.GetString("Kapitalwert in 20 Jahren bei {0}"), Decimal2String(Project.Financing.Interest, 2) + "%");

			// The plain capital value is replaced by CapitalValueEigenstromNutzung when direct
			// consumption is on, so only one of the two figures is ever shown.
			s = Decimal2String(project.CapitalValue(), 2);

			// Kapitalwert bei Verwertung des Direktverbrauchs
			if (project.Eigenstromnutzung.Direktverbrauch)
				s = Decimal2String(project.CapitalValueEigenstromNutzung(), 2);
			
			return new OverviewValue(label, s, StringTable.GetString("EUR"));
		}

		// Dynamische Amortisation
		protected OverviewValue CreateDynamicAmort()
		{
			// The amortisation value is written with decimal.ToString rather than Decimal2String,
			// so it appears without a fixed number of digits.
			string s, sLabel = StringTable.GetString("Dynamische Amortisation"), sEval;

			try
			{
				// The direct-consumption setting picks which of the two amortisation calculations
				// runs. The other one is not evaluated.
				if(project.Eigenstromnutzung.Direktverbrauch)
				{
					decimal dDynamAmortDirektverbrauch = project.DynamicAmortisationDirektverbrauch();
					s = dDynamAmortDirektverbrauch.ToString();
				}
				else
				{
					decimal dDynamAmort = project.DynamicAmortisation();
					s = dDynamAmort.ToString();
				}

				sEval = StringTable.GetString("Jahre");

				return new OverviewValue(sLabel, s, sEval);
			}
			catch(Exception)
			{
				// If either calculation throws, the row carries only the label and the fallback
				// text, with no unit.
				return new OverviewValue(sLabel, "nicht ermittelbar");
			}
		}

		/// <summary>
		/// Maps the installation type to a display name. Which table is used depends on the
		/// commissioning year and month. A type that the chosen table does not list yields an empty
		/// value.
		/// </summary>
		protected OverviewValue CreateInstType()
		{
			string eval, s;
			InstallationType type;

			eval = StringTable.GetString("Anlagentyp ");
			type = project.Installation.Type;

			// Applies when the year is after the threshold year, or it is the threshold year and
			// the month is above 7. In that case only the five types below are recognised and
			// every other type shows as empty. Note that FreiflaecheSonstige maps to "Freifläche"
			// here but to "Sonstige Freifläche" in the second table.
			if (project.Installation.Year > 2014 || (project.Installation.Year == 2014 && project.Installation.Month > 7))
			{
				switch (type)
				{
					case InstallationType.RoofInstallation:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.FreiflaecheSonstige:
						s = StringTable.GetString("Freifläche");
						break;
					case InstallationType.NichtBewohntenFlaechen_September2014:
						s = StringTable.GetString("Nicht zu Wohnzwecken genutzte Gebäudeflächen");
						break;
					case InstallationType.RoofInstallation_September2014:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.Inselanlagen_September2014:
						s = StringTable.GetString("Aufdachanlage");
						break;
					default:
						s = "";
						break;
				}
			}
			else
			{
				// The broader table for earlier commissioning dates. Several distinct types share
				// a display name here, such as the roof and facade variants.
				switch (type)
				{
					case InstallationType.RoofInstallation:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.RoofInstallation_September2014:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.ClearanceSurface:
						s = StringTable.GetString("Freifläche");
						break;
					case InstallationType.Soundproofing:
						s = StringTable.GetString("Lärmschutzwand");
						break;
					case InstallationType.Aufdach_April2012:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.Dachintegriert_April2012:
						s = StringTable.GetString("Dachintegrierte Anlage");
						break;
					case InstallationType.FreiflaecheFreiflaeche_April2012:
						s = StringTable.GetString("Freifläche");
						break;
					case InstallationType.FreiflaecheKonversionsflaeche:
						s = StringTable.GetString("Konversionsfläche");
						break;
					case InstallationType.NichtBewohntenFlaechen_September2014:
						s = StringTable.GetString("Nicht zu Wohnzwecken genutzte Gebäudeflächen");
						break;
					case InstallationType.FreiflaecheSonstige_April2012:
						s = StringTable.GetString("Sonstige bauliche Anlage");
						break;
					case InstallationType.Inselanlagen_September2014:
						s = StringTable.GetString("Aufdachanlage");
						break;
					case InstallationType.Fassade_April2012:
						s = StringTable.GetString("Fassadenanlage");
						break;
					case InstallationType.Facade:
						s = StringTable.GetString("Fassadenanlage");
						break;
					case InstallationType.FreiflaecheAckerflaeche:
						s = StringTable.GetString("Acker- und Grünflächen");
						break;
					case InstallationType.FreiflaecheAckerflaeche_April2012:
						s = StringTable.GetString("Freifläche (Flächennutzung 2012- 2013)");
						break;
					case InstallationType.FreiflaecheKonversionsflaeche_April2012:
						s = StringTable.GetString("Konversionsfläche (Versiegelte Flächen)");
						break;
					case InstallationType.FreiflaecheSonstige:
						s = StringTable.GetString("Sonstige Freifläche");
						break;
					default: 
						s = "";
						break;
				}
			}

			return new OverviewValue(eval, s);
		}

		protected OverviewValue CreateInstDate()
		{
			string s, sLabel = StringTable.GetString("Inbetriebnahme");
			// The month is not zero-padded. For example, month 3 gives "3." followed by the year.
			s = project.MonthBegin().ToString() + "." + project.Installation.Year.ToString();
		
			return new OverviewValue(sLabel, s);
		}

		protected OverviewValue CreateInstDuration()
		{
			string s, sLabel, sEval;
			Galnelio.Wirtschaftlichkeit.Data.DurationType type;

			sLabel = StringTable.GetString("Laufzeit");
			// Only the Years duration type produces a number with a unit. EegDuration shows a
			// fixed label text without a unit, and any other type shows "nicht ermittelbar".
			type = project.Installation.DurationType;
			if(type == Galnelio.Wirtschaftlichkeit.Data.DurationType.Years)
			{
				decimal tick = project.Duration();
				s = tick.ToString();
				sEval = StringTable.GetString("Jahre");
			}
			else if(type == Galnelio.Wirtschaftlichkeit.Data.DurationType.EegDuration)
			{
				s = StringTable.GetString("Eegdauer");
				return new OverviewValue(sLabel, s);
			}
			else
				return new OverviewValue(sLabel, "nicht ermittelbar");

			return new OverviewValue(sLabel, s, sEval);
		}

		protected OverviewValue CreateInstSize()
		{
			string s = Decimal2String(project.Installation.Size, 3);
			return new OverviewValue(StringTable.GetString("Anlagengröße"), s, StringTable.GetString("kWp Nennleistung"));
		}

		protected OverviewValue CreateInstProfit()
		{
			string s, label;
			label = StringTable.GetString("Anfängliche Leistung");
			// A non-empty ProfitDetail only changes the label. The value shown is still the single
			// Profit figure.
			if (project.Installation.ProfitDetail != null && project.Installation.ProfitDetail.Count > 0)
				label = StringTable.GetString("Anfängliche Leistung (variabel)");
			s = Decimal2String(project.Installation.Profit, 2);
			return new OverviewValue(label, s, StringTable.GetString("MWh pro Jahr"));
		}

		protected OverviewValue CreateInstPowerLoss()
		{
			string s, sLabel = StringTable.GetString("Leistungsminderung") + " ", sEval;

			// The label suffix depends on how the power loss is given. Any other kind leaves the
			// label ending in a bare space.
			switch(project.Installation.ArtLeistungsminderung)
			{
				case Galnelio.Wirtschaftlichkeit.Data.ArtLeistungsminderungTyp.perAnno:
					sLabel += StringTable.GetString("% pro Jahr");
					break;
				case Galnelio.Wirtschaftlichkeit.Data.ArtLeistungsminderungTyp.gesamt:
					sLabel += StringTable.GetString("% gesamt");
					break;
			}

			s =  Decimal2String(project.Installation.PowerLoss, 2);
			sEval = StringTable.GetString(" Prozent");

			return new OverviewValue(sLabel, s, sEval);
		}

		/// <summary>
		/// Produces one row for each run of equal feed-in payments, and a final row that reaches
		/// the installation duration. The row label gives the start and end year, and the value is
		/// the payment with four digits.
		/// </summary>
		protected System.Collections.Generic.List<OverviewValue> CreateInstPaymentEegListe()
		{
			System.Collections.Generic.List<OverviewValue> liste = new System.Collections.Generic.List<OverviewValue>();
			decimal cmpVal = -1;
			int beginMonth = 1;
			
			// The comparison starts from the entry at index 1. The loop condition re-checks
			// PaymentDetail for null, so a missing table gives an empty list.
			if(project.Installation.PaymentDetail != null && project.Installation.PaymentDetail.Count > 0)
				cmpVal = (decimal)project.Installation.PaymentDetail[1];

			for(int i = 0; project.Installation.PaymentDetail != null && i < project.Installation.PaymentDetail.Count; i++)
			{
				// A null entry never closes a run. When the value changes, the previous run is
				// emitted and a new one starts at i. Trace: for entries a, a, a, b, b and a
				// duration of 20, step 3 emits "Jahr 1 zu 2" with value a, and the last step emits
				// "Jahr 3 zu 20" with value b.
				if (project.Installation.PaymentDetail[i] != null && cmpVal != ((decimal)project.Installation.PaymentDetail[i]))
				{
					string s1 = string.Format(StringTable.GetString("Jahr {0} zu {1}"), beginMonth, i - 1);
					string s2 = Decimal2String(cmpVal, 4);
					string s3 = StringTable.GetString("EUR pro kWh");

					liste.Add(new OverviewValue(s1, s2, s3));
					cmpVal = (decimal)project.Installation.PaymentDetail[i];
					beginMonth = i;
				}
				// The last index always emits the run that is still open, ending at
				// Installation.Duration instead of at an index.
				if (i == project.Installation.PaymentDetail.Count - 1)
				{
					string s1 = string.Format(StringTable.GetString("Jahr {0} zu {1}"), beginMonth, project.Installation.Duration);
					string s2 = Decimal2String(cmpVal, 4);
					string s3 = StringTable.GetString("EUR pro kWh");

					liste.Add(new OverviewValue(s1, s2, s3));
				}
			}

			return liste;
		}

		protected OverviewValue CreateInstPaymentEeg()
		{
			string s, label, eval;

			label = StringTable.GetString("Einspeisevergütung");
			s = Decimal2String(project.Installation.Payment, 4);
			eval = StringTable.GetString("EUR pro kWh");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDirektverbrauch()
		{
			string s, label, eval;

			label = StringTable.GetString("Eigenstromverbrauch");
			s = Decimal2String(project.Eigenstromnutzung.DirektverbrauchsQuote, 0);		
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDirektvermarktung()
		{
			string s, label, eval;

			label = StringTable.GetString("Eigenstromlieferung");
			s = Decimal2String(project.Eigenstromnutzung.DirektvermarktungsQuote, 0);		
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateGesparteStrombezugsKostenTotal()
		{
			string s, label, eval;

			label = StringTable.GetString("Gesparte (Netto-)Stromkosten");
			s = Decimal2String(project.Eigenstromnutzung.KostenNetzbezugsstromNetto,4);		
			eval = StringTable.GetString(" EUR für die Projektdauer");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInstPaymentAfterEeg()
		{
			string s, label, eval;

			// This row has content only when the duration is more than 20 years. Otherwise a row
			// of three empty strings is returned, so the caller still gets a value object rather
			// than null.
			if(project.Installation.Duration > 20)
			{
				label = StringTable.GetString("Einspeisevergütung nach ersten 20 Jahren");
				s = Decimal2String(project.Installation.PaymentAfterEeg, 4);
				eval = StringTable.GetString("EUR pro kWh");
				return new OverviewValue(label, s, eval);
			}
			else
				return new OverviewValue(string.Empty, string.Empty, string.Empty);
		}

		protected OverviewValue CreateInstPaymentEegSum()
		{
			string s, label, eval;

			label = StringTable.GetString("Einspeisevergütung gesamt");
			// The total comes from the project's PaymentEegSum calculation, not from the single
			// Payment rate shown by CreateInstPaymentEeg.
			s = Decimal2String(project.PaymentEegSum(), 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestmenCosts()
		{
			string s, label, eval;

			label = StringTable.GetString("Investitionskosten (Netto)");
			// The value comes from InvestmentCosts(), whereas the total row in
			// CreateInvestTotCosts uses InvestmentCostsNet(). The two rows can therefore show
			// different figures.
			s = Decimal2String(project.InvestmentCosts(), 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestGenerator()
		{
			string s, label, eval;

			label = StringTable.GetString("Generator");
			s = Decimal2String(project.Installation.InvestmentCosts.Generator, 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestInverter()
		{
			string s, label, eval;

			label = StringTable.GetString("Wechselrichter");
			s = Decimal2String(project.Installation.InvestmentCosts.Inverter, 2); 
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestCounter()
		{
			string s, label, eval;

			label = StringTable.GetString("Einspeisezähler");
			s = Decimal2String(project.Installation.InvestmentCosts.Counter, 2); 
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestConnection()
		{
			string s, label, eval;

			label = StringTable.GetString("Netzanschlusskosten");
			s = Decimal2String(project.Installation.InvestmentCosts.Connection, 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestInstallation()
		{
			string s, label, eval;

			label = StringTable.GetString("Inbetriebnahme");
			s = Decimal2String(project.Installation.InvestmentCosts.Installation, 2); 
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestMisc()
		{
			string s, label, eval;

			label = StringTable.GetString("Sonstige Investitionskosten");
			s = Decimal2String(project.Installation.InvestmentCosts.Misc, 2); 
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestTotCosts()
		{
			string s, label, eval;

			label = StringTable.GetString("Investitionskosten (Netto) gesamt");
			s = Decimal2String(project.InvestmentCostsNet(), 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateInvestTotalPerSize()
		{
			string s, label, eval;

			// The label is left empty, so this row shows only the per-kWp value and its unit.
			label = "";
			s = Decimal2String(project.InvestCostPerSize(), 2);
			eval = StringTable.GetString("EUR pro kWp Nennleistung");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsRepair()
		{
			string s, label, eval;

			label = StringTable.GetString("Instandhaltung");
			s = Decimal2String(project.Installation.RunningCosts.Repair, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsService()
		{
			string s, label, eval;

			label = StringTable.GetString("Wartung und Betriebsführung");
			s = Decimal2String(project.Installation.RunningCosts.Service, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsCounter()
		{
			string s, label, eval;

			label = StringTable.GetString("Betriebs- und Messkosten");
			s = Decimal2String(project.Installation.RunningCosts.Counter, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsRent()
		{
			string s, label, eval;

			label = StringTable.GetString("Pacht");
			s = Decimal2String(project.Installation.RunningCosts.Rent, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsInsurance()
		{
			string s, label, eval;

			label = StringTable.GetString("Versicherungen");
			s = Decimal2String(project.Installation.RunningCosts.Insurance, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsAdmin()
		{
			string s, label, eval;

			label = StringTable.GetString("Kaufmännische Betriebsführung");
			s = Decimal2String(project.Installation.RunningCosts.Administration, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsMisc()
		{
			string s, label, eval;

			label = StringTable.GetString("Sonstige Kosten");
			s = Decimal2String(project.Installation.RunningCosts.Misc, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateCostsPercentage()
		{
			string s, label, eval;

			label = StringTable.GetString("Minderung Einspeisevergütung");
			s = Decimal2String(project.Installation.RunningCosts.Percentage, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// A non-empty TotalCostsDetail switches both the label and the call, from
		/// RunningCostsNet(false) to RunningCostsNet(true). The value and its label therefore
		/// always match.
		/// </summary>
		protected OverviewValue CreateCostsTotal()
		{
			string s, label, eval;

			label = StringTable.GetString("Betriebskosten gesamt");
			s = Decimal2String(Project.RunningCostsNet(false), 2);

			if (project.Installation.RunningCosts.TotalCostsDetail != null && project.Installation.RunningCosts.TotalCostsDetail.Count > 0)
			{
				label = StringTable.GetString("Betriebskosten durchschnittlich");
				s = Decimal2String(Project.RunningCostsNet(true), 2);
			}

			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// Builds the label as the condition name followed by the interest in brackets. Example: a
		/// name N and interest 2.5 give "N (2.5 Prozent Zinssatz)". The interest uses
		/// decimal.ToString instead of Decimal2String, and the unit gets a trailing full stop.
		/// </summary>
		protected OverviewValue CreateCredit(Galnelio.Wirtschaftlichkeit.Data.Credit credit)
		{
			string s, label, eval;
			string[] str = new string[7];

			str[0] = credit.Condition.Name;
			str[1] = " (";
			str[2] = credit.Variant.Interest.ToString();
			str[3] = StringTable.GetString(" Prozent");
			str[4] = " ";
			str[5] = StringTable.GetString("Zinssatz");
			str[6] = ")";

			label = string.Concat(str);
			// The credit amount comes from the argument, not from the project, so this row can be
			// built for each credit separately.
			s = Decimal2String(credit.Amount, 2);
			eval = StringTable.GetString("EUR") + ".";

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateSubsidy()
		{
			string s, label, eval;

			label = StringTable.GetString("Zuschuss");
			s = Decimal2String(project.Installation.InvestmentCosts.Subsidy, 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateOwnCapital()
		{
			// Shares its label with CreateAddOwnCapital, but its value comes from OwnCapital()
			// instead of AdditionalOwnCap().
			string s = Decimal2String(project.OwnCapital(), 2);
			return new OverviewValue(StringTable.GetString("Davon Eigenkapital"), s, StringTable.GetString("EUR"));
		}

		/// <summary>
		/// A non-empty InterestDetail only renames the label. The value stays the single
		/// Financing.Interest rate.
		/// </summary>
		protected OverviewValue CreateInterest()
		{
			string s, label, eval;

			label = StringTable.GetString("Zinssatz");
			s = Decimal2String(project.Financing.Interest, 2);

			if (project.Financing.InterestDetail != null && project.Financing.InterestDetail.Count > 0)
				label = StringTable.GetString("Kombinierter Zinssatz");

			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}
		
		protected OverviewValue CreateCreditInterest()
		{
			string s, label, eval;

			label = StringTable.GetString("Bankzinssatz");
			// Works like CreateInterest but for the bank rate. A non-empty CreditInterestDetail
			// changes only the label.
			s = Decimal2String(project.Financing.CreditInterest, 2);

			if (project.Financing.CreditInterestDetail != null && project.Financing.CreditInterestDetail.Count > 0)
				label = StringTable.GetString("Gesamtzinssatz");

			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// A non-empty AnnualIncreaseDetail replaces the label, while the value stays
		/// AnnualIncrease with the percent unit.
		/// </summary>
		protected OverviewValue CreateAnnualIncrease()
		{
			string s, label, eval;

			label = StringTable.GetString("Betriebskosten Preissteigerung");
			s = Decimal2String(project.Installation.RunningCosts.AnnualIncrease, 2);

			if (project.Installation.RunningCosts.AnnualIncreaseDetail != null && project.Installation.RunningCosts.AnnualIncreaseDetail.Count > 0)
				label = StringTable.GetString("Betriebskosten-aufwand im 1. Projektjahr");

			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateRepairReserve()
		{
			string s, label, eval;

			label = StringTable.GetString("Rücklage Instandhaltung");
			// A non-empty RepairReserveDetail switches the label to the average wording. The value
			// remains the single RepairReserve figure.
			s = Decimal2String(project.Installation.RunningCosts.RepairReserve, 2);

			if (project.Installation.RunningCosts.RepairReserveDetail != null && project.Installation.RunningCosts.RepairReserveDetail.Count > 0)
				label = StringTable.GetString("Rücklage Instandhaltung durchschnittlich");

			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDepreciation()
		{
			string s, label;
			int i;

			label = StringTable.GetString("Offizielle Abnutzungsdauer");
			// The value combines the duration in years with the depreciation method name. Example:
			// 20 with linear depreciation gives "20 Jahre Lineare Abschreibung". Any other method
			// leaves just the duration.
			i = project.Tax.DepreciationDuration;
			s = i.ToString() + " " + StringTable.GetString("Jahre");

			switch(project.Tax.DepreciationType)
			{
				case Galnelio.Wirtschaftlichkeit.Data.DepreciationType.Linear : 
					s += " " + StringTable.GetString("Lineare Abschreibung");
					break;
				case Galnelio.Wirtschaftlichkeit.Data.DepreciationType.Declining : 
					s += " " + StringTable.GetString("Degressive Abschreibung");
					break;
			}

			return new OverviewValue(label, s);
		}

		protected OverviewValue CreateCustomerType()
		{
			string s, label;

			label = StringTable.GetString("Kunde steuerlich");

			switch(project.Tax.CustomerType)
			{
				case Galnelio.Wirtschaftlichkeit.Data.CustomerType.Company:
					s = StringTable.GetString("Unternehmer");
					break;
				case Galnelio.Wirtschaftlichkeit.Data.CustomerType.Person:
					s = StringTable.GetString("Privatperson");
					break;
				default:
					s = "";
					break;
			}

			return new OverviewValue(label, s);
		}

		protected OverviewValue CreateIncomeTax()
		{
			string s, label, eval;

			// Both branches format the same IncomeTax value. Only the label tells whether a
			// per-year table exists.
			if (project.Tax.IncomeTaxDetail != null && project.Tax.IncomeTaxDetail.Count > 0 )
			{
				label = StringTable.GetString("Einkommensteuersatz über Projektlaufzeit veränderlich");
				s = Decimal2String(project.Tax.IncomeTax, 2);
				eval = StringTable.GetString(" Prozent");
				return new OverviewValue(label, s, eval);
			}
			else	
			{
				label = StringTable.GetString("Einkommenssteuersatz");
				s = Decimal2String(project.Tax.IncomeTax, 2);
				eval = StringTable.GetString(" Prozent");
				return new OverviewValue(label, s, eval);
			}
		}

		/// <summary>
		/// Returns an OverviewInfo that carries text only. It reads no project data, unlike the
		/// other Create methods.
		/// </summary>
		protected OverviewInfo CreateNoTax()
		{
			string s = StringTable.GetString("Kein Steuermodell");

			return new OverviewInfo(s);
		}

		/// <summary>
		/// Shows the same MIT or OHNE text as CreateTax, depending on HasTax. Only the label
		/// differs.
		/// </summary>
		protected OverviewValue CreateWithTax()
		{
			string s, s1;

			s = StringTable.GetString("Steuermodell");

			if(Project.Tax.HasTax)
				s1 = StringTable.GetString("MIT Steuer");
			else
				s1 = StringTable.GetString("OHNE Steuer");

			return new OverviewValue(s, s1);
		}

		protected OverviewValue CreateInvestCostsVat()
		{
			string s, label, eval;

			label = StringTable.GetString("Investitionskosten (Brutto) gesamt");
			// The value is the difference between gross and net investment costs. For example,
			// 11900 gross and 10000 net give 1900.
			s = Decimal2String(project.InvestmentCostsGross() - project.InvestmentCostsNet(), 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}
		
		protected OverviewValue CreateAddOwnCapital()
		{
			string s, label, eval;

			label = StringTable.GetString("Davon Eigenkapital");
			s = Decimal2String(project.AdditionalOwnCap(), 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateResidual()
		{
			string s, label, eval;

			label = StringTable.GetString("Residualwert nach 20 Jahren inkl. Steuern");
			s = Decimal2String(project.Installation.InvestmentCosts.Residual, 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDeconstrRes()
		{
			string s, label, eval;

			label = StringTable.GetString("Rückbaurücklage");
			s = Decimal2String(project.Installation.InvestmentCosts.DeconstrReserve, 2);
			eval = StringTable.GetString("EUR pro Jahr");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDeconstrResYears()
		{
			string s, label, eval;

			label = StringTable.GetString("Rückbaurücklage aufgezinst in");
			s = Decimal2String(project.Installation.InvestmentCosts.Years, 0);
			eval = StringTable.GetString("Jahre");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDeconstr()
		{
			string s, label, eval;

			label = StringTable.GetString("Rückbaukosten");
			s = Decimal2String(project.Installation.InvestmentCosts.Deconstruction, 2);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateVat()
		{
			string s, label;
			string[] sTmp = new string[8];

			// The value only says whether VAT applies. The rate always appears inside the label,
			// even when HasVAT is false.
			if(project.Tax.HasVAT)
				s = StringTable.GetString("MIT Steuer");
			else
				s = StringTable.GetString("OHNE Steuer");

			sTmp[0] = StringTable.GetString("Mehrwertsteuer");
			sTmp[1] = " (";
			sTmp[2] = StringTable.GetString("Mehrwertsteuersatz");
			sTmp[3] = " ";
			sTmp[4] = Decimal2String(project.Tax.VAT, 2);
			sTmp[5] = " ";
			sTmp[6] = StringTable.GetString(" Prozent");
			sTmp[7] = ")";

			// The eight parts are joined in order, so the label reads the VAT heading, the rate
			// term, the formatted rate and the percent unit in brackets.
			label = string.Concat(sTmp);

			return new OverviewValue(label, s);
		}

		protected OverviewValue CreateTax()
		{
			string label, s;

			label = StringTable.GetString("Steuersatz");
			s = project.Tax.HasTax ? StringTable.GetString("MIT Steuer") : StringTable.GetString("OHNE Steuer");

			return new OverviewValue(label, s);
		}

		protected OverviewValue CreateDeprTypeDeclining()
		{
			string s, label, eval;

			label = StringTable.GetString("Degressive Abschreibung");
			s = Decimal2String(project.Tax.Depreciation, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDeprType()
		{
			string s, eval;

			eval = StringTable.GetString("Abschreibungsmethode");

			switch(project.Tax.DepreciationType)
			{
				case Galnelio.Wirtschaftlichkeit.Data.DepreciationType.Linear : 
					s = StringTable.GetString("Lineare Abschreibung");
					break;
				case Galnelio.Wirtschaftlichkeit.Data.DepreciationType.Declining : 
					s = StringTable.GetString("Degressive Abschreibung");
					break;
				default: 
					s = "";
					break;
			}
			return new OverviewValue(eval, s);
		}

		protected OverviewValue CreateDeprDur()
		{
			string s;
			int i;

			i = project.Tax.DepreciationDuration;

			s = i.ToString();

			return new OverviewValue(StringTable.GetString("Offizielle Abnutzungsdauer"), s, StringTable.GetString("Jahre"));
		}

		protected OverviewValue CreateSpecialDepr()
		{
			string s, label, eval;

			label = StringTable.GetString("Sonderabschreibung");
			s = Decimal2String(project.Tax.SpecDeprPer, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// num is a zero-based year index, and the label shows num + 1. For example, num 0 gives
		/// "im Jahr 1" with the share GetSpecDeprDivision(0), formatted without decimals.
		/// </summary>
		protected OverviewValue CreateSpecialDeprVal(int num)
		{
			string s, label, eval;
			string[] s2 = new string[5];

			s2[0] = StringTable.GetString("Sonderabschreibung in Höhe von");
			s2[1] = " ";
			s2[2] = StringTable.GetString("im Jahr");
			s2[3] = " ";
			s2[4] = (num + 1).ToString();

			label = string.Concat(s2);
			s = Decimal2String(project.Tax.GetSpecDeprDivision(num), 0);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateBusinessTax()
		{
			string s, label, eval;

			label = StringTable.GetString("Gewerbesteuer");
			s = Decimal2String(project.Tax.BusinessTax, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateBusiness2Tax()
		{
			string s, label, eval;

			label = StringTable.GetString("Gewerbesteuer2");
			s = Decimal2String(project.Tax.BusinessTax2, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateTaxAllowance()
		{
			string s, label, eval;

			label = StringTable.GetString("Freibetrag");
			s = Decimal2String(project.Tax.TaxAllowance, 0);
			eval = StringTable.GetString("EUR");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateOwnConsumption()
		{
			string s, label, eval;

			label = StringTable.GetString("Verwertung des Eigenstrombedarfs");
			// Uses the same quote as CreateDirektverbrauch, formatted with two digits instead of
			// none.
			s = Decimal2String(project.Eigenstromnutzung.DirektverbrauchsQuote, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		protected OverviewValue CreateDirektVermartkung()
		{
			string s, label, eval;

			label = StringTable.GetString("Direktvermarktung");
			// Uses the same quote as CreateDirektvermarktung, with two digits and a different
			// label.
			s = Decimal2String(project.Eigenstromnutzung.DirektvermarktungsQuote, 2);
			eval = StringTable.GetString(" Prozent");

			return new OverviewValue(label, s, eval);
		}

		/// <summary>
		/// A section value outside the three handled cases gives 0, so a loop over it does nothing.
		/// </summary>
		public int BlockCount(OverviewSection section)
		{
			switch (section)
			{
				case OverviewSection.Main:
					return blocks.Count;
				case OverviewSection.Head:
					return blocksHead.Count;
				case OverviewSection.Foot:
					return blocksFoot.Count;
			}
			return 0;
		}

		/// <summary>
		/// An index at or past the end of the section, or an unhandled section, yields null instead
		/// of an exception. A negative index is not checked, and ArrayList throws
		/// ArgumentOutOfRangeException for it.
		/// </summary>
		public OverviewBlock GetBlock(OverviewSection section, int index)
		{
			switch (section)
			{
				case OverviewSection.Main:
					if (index < blocks.Count)
						return (OverviewBlock)blocks[index];
					break;
				case OverviewSection.Head:
					if (index < blocksHead.Count)
						return (OverviewBlock)blocksHead[index];
					break;
				case OverviewSection.Foot:
					if (index < blocksFoot.Count)
						return (OverviewBlock)blocksFoot[index];
					break;
			}

			return null;
		}
	}
}
