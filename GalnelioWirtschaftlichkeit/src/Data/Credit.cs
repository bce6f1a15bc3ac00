/*
 * Holds one credit (amount, start year, condition and chosen variant), writes and reads it as XML,
 * and for home-savings (Bausparer) conditions builds a schedule of savings entries followed by
 * loan entries. CalcBausparer fills ListeBausparer with one entry per payment period, and the Get*
 * methods add up the entries whose Jahr equals the requested year. Most Get* methods rebuild the
 * schedule when called with year 0 and only read the stored list otherwise. So a year-0 call, or
 * GetBausparer (which builds the list when it is null), must come first. Property setters set the
 * modified flag and call DataChanged; Write and Read clear it.
 */
using System;
using System.Xml;
using System.Collections.Generic;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	public class Credit : DocData, IDocDataChange
	{
		#region Felder
		/// <summary>
		/// Set by every property setter and cleared only by a completed Write or Read.
		/// </summary>
		private bool isModified;
		private decimal amount;
		private int year;
		private CreditCondition condition;
		private CreditVariant variant;
		/// <summary>
		/// Schedule built by CalcBausparer, one entry per payment period in year order; it is null
		/// until the first build, and every rebuild replaces it.
		/// </summary>
		private List<Bausparer> ListeBausparer;
		#endregion

		#region Eigenschaften
		public override bool IsModified
		{
			get
			{
				return this.isModified;
			}
		}

		public decimal Amount
		{
			get
			{
				return this.amount;
			}
			set
			{
				this.amount = value;
				isModified = true;
				this.DataChanged();
			}
		}

		public int Year
		{
			get
			{
				return this.year;
			}
			set
			{
				this.year = value;
				isModified = true;
				this.DataChanged();
			}
		}

		public CreditCondition Condition
		{
			get
			{
				return this.condition;
			}
			set
			{
				// Unregisters from the old condition's Doc and registers with the new one, so the
				// credit stays attached only to the document of its current condition.
				if (this.condition != null)
				{
					this.condition.Doc.RemoveControl(this);
				}

				this.condition = value;

				if (value != null)
				{
					value.Doc.AddControl(this);
				}

				isModified = true;
				this.DataChanged();
			}
		}

		public CreditVariant Variant
		{
			get
			{
				return this.variant;
			}
			set
			{
				this.variant = value;
				isModified = true;
				this.DataChanged();
			}
		}
		#endregion

		#region Erzeugung und Destruktion
		public Credit(DocData parent)
			: base(parent)
		{
		}

		public Credit(DocData parent, Credit credit)
			: base(parent)
		{
			// Assigns the fields directly, bypassing the setters, so the copy neither registers
			// with the condition's Doc nor starts out modified.
			this.condition = credit.condition;
			this.variant = credit.variant;
			this.amount = credit.amount;
			this.year = credit.year;
		}
		#endregion

		#region Methoden
		public override void Write(XmlWriter p_Writer)
		{
			// Without both a condition and a variant nothing is written, and isModified stays set.
			if (this.condition == null || this.variant == null)
			{
				return;
			}

			p_Writer.WriteStartElement(SR.Get(SR.Strings.SC0074));
			// Only a non-Bausparer condition is written together with the selected variant.
			if (this.condition.ConditionTyp != CreditConditionTyp.Bausparer)
			{
				this.condition.Write(p_Writer, this.variant);
			}
			else
			{
				this.condition.Write(p_Writer);
			}
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement(SR.Get(SR.Strings.SC0283));
			p_Writer.WriteString(XmlConvert.ToString(this.amount));
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement(SR.Get(SR.Strings.SC0087));
			p_Writer.WriteString(XmlConvert.ToString(this.year));
			p_Writer.WriteEndElement();

			this.isModified = false;

		}

		public override void Read(XmlReader reader)
		{
			CreditCondition cc;

			cc = new CreditCondition(this);

			// Reads child elements until the closing tag of the credit; any unknown element aborts
			// with an XmlException.
			while (reader.NodeType != XmlNodeType.EndElement)
			{
				if (reader.IsStartElement(SR.Get(SR.Strings.SC0074)))
				{
					reader.ReadStartElement(SR.Get(SR.Strings.SC0074));
					cc.Read(reader);
					reader.ReadEndElement();

					// The setters register the new condition and take its first variant; they also
					// flag the credit modified, which the reset below undoes.
					Condition = cc;
					Variant = cc.GetVariant(0);
				}
				else if (reader.IsStartElement(SR.Get(SR.Strings.SC0283)))
				{
					// Amount and year go to the fields directly, so DataChanged is not raised for
					// them.
					amount = XmlConvert.ToDecimal(reader.ReadElementString(SR.Get(SR.Strings.SC0283)));
				}
				else if (reader.IsStartElement(SR.Get(SR.Strings.SC0087)))
				{
					year = XmlConvert.ToInt32(reader.ReadElementString(SR.Get(SR.Strings.SC0087)));
				}
				else
				{
					throw new XmlException(String.Format(StringTable.GetString(SR.Get(SR.Strings.PMNOXMLIL)), reader.Name));
				}
			}

			this.isModified = false;

		}

		public bool DocDataChanged(Document doc, DocData data)
		{
			// Wenn im Dokument der Einstellungen die CreditVariant oder
			// die CreditCondition geändert wird,
			// muss eine Kreditänderung angezeigt werden
			if ((doc is AppSettings) && ((data == this.variant) || (data == this.condition)))
			{
				this.DataChanged();
				return true;
			}
			return false;
		}

		public void CalcBausparer(int MonthBegin)
		{

			Bausparer LBausparer;
			Bausparer LDarlehen;
			int monthLoop, months;
			int monthCounter;
			decimal summeDarlehen;
			int varLoop;
			int jahr;

			// Liste der Bausparer wird neu angelegt
			ListeBausparer = new List<Bausparer>();
			monthLoop = MonthBegin;
			monthCounter = 0;

			// Die Berechnung benötigt eine Anspar- und eine Darlehensvariante
			if (this.Condition.VariantCount != 2)
			{
				return;
			}

			if (this.Year > 0)
			{
				MonthBegin = 1;
			}

			summeDarlehen = this.SummeDarlehen();
			varLoop = 0;
			// A Year-0 credit starting after January spills into one extra calendar year, so
			// varLoop lengthens the loop and both phase boundaries by one.
			if (monthLoop != 1 && this.Year == 0)
			{
				varLoop = 1;
			}

			// Berechne Bausparer tabelle
			for (jahr = 1; jahr <= this.Condition.GetVariant(0).Period + this.Condition.GetVariant(1).Period + this.Year + varLoop; jahr++)
			{
				// Years up to the credit's start year get a placeholder entry with no amounts.
				if (jahr <= this.year)
				{
					this.ListeBausparer.Add(new Bausparer());
				}
				else
				{
					while (monthLoop <= 12)
					{
						// Period length in months, e.g. AmortisationFreq 0.25 gives 3, so
						// 1/AmortisationFreq = 4 payments a year.
						months = (int)Math.Round(12 * this.Condition.AmortisationFreq, 0);

						// monthCounter carries over between years, so entries are spaced every
						// `months` months across year ends; starting in month 1 with quarterly
						// payments gives entries in months 1, 4, 7 and 10.
						if (monthCounter % months == 0)
						{
							if (jahr <= this.Condition.GetVariant(0).Period + this.Year + varLoop)
							{
								// Ansparphase
								LBausparer = new Bausparer();
								LBausparer.Jahr = jahr;
								// Total savings spread evenly over all periods, e.g. 40000 over 10
								// years quarterly gives 1000 per period.
								LBausparer.Ansparrate = this.AnsparsummeGesamt() / this.Condition.GetVariant(0).Period / (1 / this.Condition.AmortisationFreq);

								if (jahr == this.Condition.GetVariant(0).Period && monthLoop == MonthBegin)
								{
									// Restrate ergibt sich aus der Ansparsumme abzüglich der übrigen Raten
									LBausparer.Ansparrate = this.AnsparsummeGesamt() - LBausparer.Ansparrate * (this.Condition.GetVariant(0).Period * (1 / this.Condition.AmortisationFreq) - 1);
								}

								// The running savings balance adds each rate to the previous
								// entry's balance.
								if (ListeBausparer.Count == 0)
								{
									LBausparer.Ansparsumme = LBausparer.Ansparrate;
								}
								else
								{
									LBausparer.Ansparsumme = ListeBausparer[ListeBausparer.Count - 1].Ansparsumme + LBausparer.Ansparrate;
								}

								// Credit interest per period is earned on the balance before this
								// period's rate.
								LBausparer.ZinsGuthaben = (LBausparer.Ansparsumme - LBausparer.Ansparrate) * this.Condition.GetVariant(0).Guthabenzins / 100 / (1 / this.Condition.AmortisationFreq);
								// Interest for interim financing of the gross amount (Amount /
								// Payout * 100) at the savings variant's rate, for one period.
								LBausparer.ZinsZwFinanz = this.Amount / this.condition.Payout * 100 * this.Condition.GetVariant(0).Interest / 100 / (1 / this.Condition.AmortisationFreq);
								this.ListeBausparer.Add(LBausparer);
							}
							else if (jahr < this.Condition.GetVariant(1).Period + this.Condition.GetVariant(0).Period + varLoop + this.Year
								|| monthLoop < MonthBegin || MonthBegin == 1)
							{
								// Darlehensphase
								LDarlehen = new Bausparer();
								LDarlehen.Jahr = jahr;

								// The first loan entry takes the whole loan sum; zeroing
								// summeDarlehen means an entry after a fully repaid one starts
								// from 0, not a new loan.
								if (ListeBausparer[ListeBausparer.Count - 1].Kreditsumme == 0)
								{
									LDarlehen.Kreditsumme = summeDarlehen;
									summeDarlehen = 0;
								}
								else
								{
									// The balance is clamped at 0, and entries with a zero balance
									// carry no interest or repayment.
									LDarlehen.Kreditsumme = Math.Max(ListeBausparer[ListeBausparer.Count - 1].Kreditsumme - ListeBausparer[ListeBausparer.Count - 1].Tilgung, 0);
								}

								if (LDarlehen.Kreditsumme > 0)
								{
									LDarlehen.Zins = LDarlehen.Kreditsumme * this.Condition.GetVariant(1).Interest / (1 / this.Condition.AmortisationFreq) / 100;
									// Repayment is the fixed annuity minus this period's interest.
									LDarlehen.Tilgung = this.Annuitaet() - LDarlehen.Zins;
								}

								this.ListeBausparer.Add(LDarlehen);
							}

							monthCounter = 0;
						}

						monthCounter++;
						monthLoop++;
					}
				}

				monthLoop = 1;
			}
		}

		private decimal AnsparsummeGesamt()
		{
			decimal result;

			if (this.Condition == null)
			{
				result = 0;
			}
			else if (this.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
			{
				// Payout scales the gross amount; e.g. Amount 100000, Payout 100, Ansparanteil 40
				// gives 40000 to save.
				result = (this.Amount / this.condition.Payout * 100 / 100) * this.Condition.Ansparanteil;
			}
			else
			{
				result = 0;
			}
			return result;
		}

		private decimal SummeDarlehen()
		{
			decimal result;

			if (this.Condition == null)
			{
				result = 0;
			}
			else if (this.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
			{
				// The gross amount minus the savings share; with the numbers above, 100000 - 40000
				// = 60000.
				result = (this.amount / this.condition.Payout * 100) -
						 ((this.amount / this.condition.Payout * 100 / 100) * this.Condition.Ansparanteil);
			}
			else
			{
				result = 0;
			}
			return result;
		}

		private decimal Annuitaet()
		{
			decimal result;
			decimal i;

			if (this.Condition == null)
			{
				result = 0;
			}
			else if (this.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
			{
				// i = (1 + r/n)^(P·n) for loan rate r, n periods a year and P years; the result is
				// the annuity per period, i·(r/n)/(i−1) times the loan sum.
				i = (decimal)Math.Pow((double)(1 + (this.Condition.GetVariant(1).Interest / 100 /
							  (1 / this.Condition.AmortisationFreq))),
							  (double)(this.Condition.GetVariant(1).Period * (1 / this.Condition.AmortisationFreq)));

				// With a loan rate of 0, i is 1 and the decimal division by (i − 1) throws, so the
				// annuity falls back to 0.
				try
				{
					result = i * this.Condition.GetVariant(1).Interest / 100 /
					   (1 / this.Condition.AmortisationFreq) / (i - 1) * this.SummeDarlehen();
				}
				catch (Exception e)
				{
					result = 0;
					Console.WriteLine(e.Message + "\n" + e.StackTrace);
				}
			}
			else
			{
				result = 0;
			}
			return result;
		}

		public decimal GetBausparer(int year, int MonthBegin)
		{
			decimal LZinss;
			decimal LAnsparrate;
			decimal LGuthaben;
			decimal LTilgung;
			decimal LZwFinanz;
			int lLoop;

			LZinss = 0;
			LAnsparrate = 0;
			LGuthaben = 0;
			LTilgung = 0;
			LZwFinanz = 0;

			if (ListeBausparer == null)
			{
				this.CalcBausparer(MonthBegin);
			}

			// In the credit's start year the full amount is returned, rounded to cents.
			if (year == this.year)
			{
				return Math.Round(this.amount, 2);
			}

			for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
			{
				if (ListeBausparer[lLoop].Jahr > year)
				{
					break;
				}
				else
				{
					if (ListeBausparer[lLoop].Jahr == year)
					{
						LZinss += ListeBausparer[lLoop].Zins;
						LZwFinanz += ListeBausparer[lLoop].ZinsZwFinanz;
						LAnsparrate += ListeBausparer[lLoop].Ansparrate;
						LGuthaben += ListeBausparer[lLoop].ZinsGuthaben;
						LTilgung += ListeBausparer[lLoop].Tilgung;
					}
				}
			}

			// Net cash flow of the year: savings rates, interim interest, repayment and loan
			// interest are outflows, and credit interest is an inflow; each part is rounded to
			// whole units before summing.
			return Math.Round(Math.Round(-LAnsparrate, 0) + Math.Round(LGuthaben, 0) - Math.Round(LZwFinanz, 0) - Math.Round(LTilgung, 0) - Math.Round(LZinss, 0), 0);
		}

		public decimal GetAnsparung(int year, int MonthBegin)
		{
			decimal result;
			int lLoop;

			result = 0;
			if (year == 0)
			{
				this.CalcBausparer(MonthBegin);
				return 0;
			}

			for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
			{
				if (ListeBausparer[lLoop].Jahr > year)
				{
					break;
				}
				if (ListeBausparer[lLoop].Jahr == year)
				{
					result += ListeBausparer[lLoop].Ansparrate;
				}
			}

			return result;
		}

		public decimal GetZinszahlungGuthaben(int year, int MonthBegin)
		{
			decimal result;
			int lBausparerLoop;

			result = 0;

			if (year == 0)
			{
				this.CalcBausparer(MonthBegin);
				return 0;
			}
			else
			{
				for (lBausparerLoop = 0; lBausparerLoop < ListeBausparer.Count; lBausparerLoop++)
				{
					if (ListeBausparer[lBausparerLoop].Jahr > year)
					{
						break;
					}

					if (ListeBausparer[lBausparerLoop].Jahr == year)
					{
						result += ListeBausparer[lBausparerLoop].ZinsGuthaben;
					}
				}
				return result;
			}
		}

		public decimal GetZinszahlungZwischenFinanzierung(int year, int MonthBegin)
		{
			decimal result;
			int lLoop;

			result = 0;
			if (year == 0)
			{
				this.CalcBausparer(MonthBegin);
				return 0;
			}
			else
			{
				for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
				{
					if (ListeBausparer[lLoop].Jahr > year)
					{
						break;
					}

					if (ListeBausparer[lLoop].Jahr == year)
					{
						result += ListeBausparer[lLoop].ZinsZwFinanz;
					}
				}
				return result;
			}
		}

		public decimal GetTilgung(int year, int MonthBegin)
		{
			decimal result;
			int lLoop;

			result = 0;
			if (year == 0)
			{
				this.CalcBausparer(MonthBegin);
				return 0;
			}
			else
			{
				for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
				{
					if (ListeBausparer[lLoop].Jahr > year)
					{
						break;
					}

					if (ListeBausparer[lLoop].Jahr == year)
					{
						result += ListeBausparer[lLoop].Tilgung;
					}
				}

				return result;
			}
		}

		public decimal GetZinszahlungBausparer(int year, int MonthBegin)
		{
			decimal result;
			int lLoop;

			result = 0;
			if (year == 0)
			{
				// Berechne alle Bausparer
				this.CalcBausparer(MonthBegin);
				return 0;
			}
			else
			{
				for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
				{
					if (ListeBausparer[lLoop].Jahr > year)
					{
						break;
					}

					if (ListeBausparer[lLoop].Jahr == year)
					{
						result += ListeBausparer[lLoop].Zins;
					}
				}
			}
			return result;
		}

		public decimal GetZinsen(int year, int MonthBegin)
		{
			decimal result;
			decimal LZins;
			decimal LZinsZwFinanz;
			decimal LZinsGuthaben;
			int lLoop;

			LZinsGuthaben = 0;
			LZinsZwFinanz = 0;
			LZins = 0;

			if (year == 0)
			{
				this.CalcBausparer(MonthBegin);
				return 0;
			}
			else
			{
				for (lLoop = 0; lLoop < ListeBausparer.Count; lLoop++)
				{
					if (ListeBausparer[lLoop].Jahr > year)
					{
						break;
					}

					if (ListeBausparer[lLoop].Jahr == year)
					{
						LZinsGuthaben = LZinsGuthaben + ListeBausparer[lLoop].ZinsGuthaben;
						LZinsZwFinanz = LZinsZwFinanz + ListeBausparer[lLoop].ZinsZwFinanz;
						LZins = LZins + ListeBausparer[lLoop].Zins;
					}
				}

				// Sign-flipped sum giving interim and loan interest minus credit interest, each
				// part rounded to cents.
				result = -(Math.Round(LZinsGuthaben, 2) + Math.Round(-LZinsZwFinanz, 2) + Math.Round(-LZins, 2));
			}
			return result;
		}

		public decimal GetRestschuld(int year, int MonthBegin)
		{
			decimal result;
			int lLoop;

			result = 0;

			if (this.condition.ConditionTyp == CreditConditionTyp.Kredit)
			{
				// A loan has no home-savings schedule: its remaining debt is the one that the
				// project's amortisation tables give the liquidity plan, 0 outside its term.
				for (lLoop = 0; lLoop < ((Financing)this.Parent).CreditCount; lLoop++)
				{
					if (((Financing)this.Parent).GetCredit(lLoop) == this)
					{
						return ((Project)this.Parent.Parent).CreditResidualDebt(lLoop, year);
					}
				}
				return result;
			}
			else if (this.condition.ConditionTyp == CreditConditionTyp.Bausparer)
			{
				// Outside the years from the start year to the end of both phases, the remaining
				// debt is 0.
				if (year < this.year)
				{
					return result;
				}
				if (year > this.year + this.Condition.GetVariant(0).Period + this.Condition.GetVariant(1).Period)
				{
					return result;
				}
			}
			else
			{
				return result;
			}

			// Starts from the gross amount and subtracts savings and repayment of every earlier
			// year; the first pass with lLoop 0 rebuilds the schedule through GetAnsparung.
			result = this.amount / this.condition.Payout * 100;
			for (lLoop = 0; lLoop < year; lLoop++)
			{
				result = result - this.GetAnsparung(lLoop, MonthBegin);
				result = result - this.GetTilgung(lLoop, MonthBegin);
			}

			return result;
		}
		#endregion
	}
}
