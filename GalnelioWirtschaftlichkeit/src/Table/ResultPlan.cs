/*
 * Builds a year-by-year result table for a project. CalculatePlan first sizes the row array with
 * CalcRows, then fills it row by row and finally calls removeIgnoredYears. In each row, column 0
 * holds the caption and every other column holds one currency value per year. Which optional rows
 * appear depends on project flags and on the setting that shows unfilled table rows. The same
 * conditions are repeated in CalcRows, CalculatePlan and getToolTipCredit, so they must be changed
 * together. Rows and getToolTipCredit read m_Rows, which only CalculatePlan sets.
 */
using System;
using System.Runtime.CompilerServices;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Table;

public class ResultPlan : Plan
{
	/// <summary>
	/// Row count of the last calculated table; it stays 0 until CalculatePlan runs with a project.
	/// </summary>
	private int m_Rows;

	public override string Title
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		get
		{
			return StringTable.GetString("wirtschaftlichkeit_1111");
		}
	}

	public override string Info
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		get
		{
			string result = string.Empty;
			// A step of one year gets a fixed text; any other step is formatted into its text, so
			// a step of 5 fills 5 into the placeholder.
			if (YearStep == 1)
			{
				result = result + StringTable.GetString("berechnung_185") + " " + StringTable.GetString("berechnung_186");
			}
			else
			{
				result = result + StringTable.GetString("berechnung_185") + " " + string.Format(StringTable.GetString("berechnung_187"), YearStep);
			}
			if (Project.Eigenstromnutzung.Direktverbrauch)
			{
				result = result + Environment.NewLine + StringTable.GetString("berechnung_188");
			}
			// The extra note appears only for installations strictly after month 7 of the
			// threshold year, so that month itself is excluded.
			if (Project.Installation.Year > 2014 || (Project.Installation.Year == 2014 && Project.Installation.Month > 7))
			{
				result = result + Environment.NewLine + StringTable.GetString("berechnung_216");
			}
			return result;
		}
	}

	public override string InfoWithEEGInfo
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		get
		{
			string result = Info;
			// Unlike the check in Info, this comparison includes the threshold month itself (Month
			// >= 4); earlier installations get the other note instead.
			if (Project.Installation.Year > 2012 || (Project.Installation.Year == 2012 && Project.Installation.Month >= 4))
			{
				result = result + Environment.NewLine + StringTable.GetString("berechnung_217");
			}
			else
			{
				result = result + Environment.NewLine + StringTable.GetString("berechnung_215");
			}
			return result;
		}
	}

	public override int Rows
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		get
		{
			return m_Rows;
		}
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	private int CalcRows()
	{
		if (Project == null)
		{
			return 0;
		}
		// The base of 16 counts the fixed rows written by CalculatePlan, including its four empty
		// rows, and each credit adds one interest row. For example, two credits, a residual and
		// self-consumption give 16 + 2 + 1 + 3 = 22.
		int rows = 0;
		rows += 16 + Project.CreditCount;
		if (Project.HasResidual())
		{
			rows++;
		}
		if (Project.HasRepairReserve())
		{
			rows++;
		}
		if (Project.HasDeconstruction())
		{
			rows++;
		}
		if (Project.HasTaxBusiness())
		{
			rows++;
		}
		// The self-consumption block is three rows and is kept when unfilled rows are set visible,
		// even without self-consumption.
		if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			rows += 3;
		}
		if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			rows++;
		}
		return rows;
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	public override Credit getToolTipCredit(int p_row)
	{
		// The first credit interest row sits at index 7 plus one for each of residual, repair
		// reserve and deconstruction, plus the self-consumption block and the direct marketing
		// row when CalculatePlan writes them.
		int firstCreditRow = 7;
		if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			firstCreditRow += 3;
		}
		if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			firstCreditRow++;
		}
		if (Project.HasResidual())
		{
			firstCreditRow++;
		}
		if (Project.HasRepairReserve())
		{
			firstCreditRow++;
		}
		if (Project.HasDeconstruction())
		{
			firstCreditRow++;
		}
		// Having no credits, or a table too short to reach the offset, yields no tooltip credit;
		// since m_Rows is 0 before CalculatePlan, calls made before it also return null.
		if (Project.CreditCount <= 0)
		{
			return null;
		}
		if (m_Rows <= firstCreditRow)
		{
			return null;
		}
		// Maps p_row back to credit index p_row - firstCreditRow; rows outside the credit range
		// fall through to null.
		for (int i = 0; i < Project.CreditCount; i++)
		{
			if (i + firstCreditRow == p_row)
			{
				return Project.GetCredit(i);
			}
		}
		return null;
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	protected override void CalculatePlan()
	{
		int count = 0;
		if (Project == null)
		{
			return;
		}
		// The array is sized once from CalcRows, and every conditional write below must use the
		// same condition as CalcRows; otherwise count runs past the array or leaves rows null.
		m_Rows = CalcRows();
		data = new CellData[m_Rows][];
		data[count++] = CalcYear();
		data[count++] = CalcPeriod();
		data[count++] = CalcIncome();
		if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			data[count++] = CalcErloeseEigenstromnutzung();
			data[count++] = CalcEntnahmeStromBewertet();
			data[count++] = CalcEegUmlage();
		}
		if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
		{
			data[count++] = CalcErloeseDirektvermarktung();
		}
		if (Project.HasResidual())
		{
			data[count++] = CalcResidual();
		}
		data[count++] = CalcIncomeForTax();
		data[count++] = EmptyRow();
		data[count++] = CalcRunningCosts();
		if (Project.HasRepairReserve())
		{
			data[count++] = CalcRepairReserve();
		}
		if (Project.HasDeconstruction())
		{
			data[count++] = CalcDeconstruction();
		}
		// One interest row per credit, in credit index order.
		for (int i = 0; i < Project.CreditCount; i++)
		{
			data[count++] = CalcCreditInterest(i);
		}
		data[count++] = CalcDepreciation();
		data[count++] = CalcSpecialDepreciation();
		data[count++] = CalcExpensesForTax();
		data[count++] = EmptyRow();
		if (Project.HasTaxBusiness())
		{
			data[count++] = CalcTaxBusiness();
		}
		data[count++] = CalcBalanceAfterTax();
		data[count++] = EmptyRow();
		data[count++] = CalcTaxIncomePer();
		data[count++] = CalcTaxIncome();
		data[count++] = EmptyRow();
		data[count++] = CalcTaxPayment();
		removeIgnoredYears();
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	protected override CellData[] CalcExpensesForTax()
	{
		int i = 1;
		CellData[] array = new CellData[Columns];
		array[0].str = StringTable.GetString("wirtschaftlichkeit_1022");
		array[0].cellType = CellType.Sum;
		array[0].valueType = ValueType.String;
		array[0].caption = true;
		for (i = 1; i < Columns; i++)
		{
			int year = GetYear(i - 1);
			array[i].cellType = CellType.Sum;
			array[i].caption = false;
			array[i].valueType = ValueType.Currency;
			// Expenses are stored negated, so they show as negative amounts; column i shows the
			// year from GetYear(i - 1) because column 0 holds the caption.
			array[i].val = -Project.ExpensesForTax_ResultPlan(year);
		}
		return array;
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	protected override CellData[] CalcCreditInterest(int credit)
	{
		CellData[] array = new CellData[Columns];
		string str = Project.GetCreditName(credit);
		// A named credit gets its name between two texts, while an unnamed one falls back to its
		// one-based number, so index 0 shows 1.
		if (str != "")
		{
			array[0].str = StringTable.GetString("wirtschaftlichkeit_123") + " " + str + " " + StringTable.GetString("wirtschaftlichkeit_1008");
		}
		else
		{
			array[0].str = StringTable.GetString("wirtschaftlichkeit_123") + " " + (credit + 1);
		}
		array[0].cellType = CellType.Negative;
		array[0].valueType = ValueType.String;
		array[0].caption = true;
		for (int i = 1; i < Columns; i++)
		{
			int year = GetYear(i - 1);
			array[i].cellType = CellType.Negative;
			array[i].caption = false;
			array[i].valueType = ValueType.Currency;
			array[i].val = -Project.CreditInterest_ResultPlan(credit, year);
		}
		return array;
	}

	[MethodImpl(MethodImplOptions.NoInlining)]
	protected override CellData[] CalcBalanceAfterTax()
	{
		int i = 1;
		CellData[] array = new CellData[Columns];
		array[0].str = StringTable.GetString("wirtschaftlichkeit_1023");
		array[0].cellType = CellType.Sum;
		array[0].valueType = ValueType.String;
		array[0].caption = true;
		for (i = 1; i < Columns; i++)
		{
			int year = GetYear(i - 1);
			array[i].cellType = CellType.Sum;
			array[i].caption = false;
			array[i].valueType = ValueType.Currency;
			// Unlike the expense and interest rows, the balance keeps the sign that Project
			// returns, with no negation.
			array[i].val = Project.BalanceAfterTax(year);
		}
		return array;
	}
}
