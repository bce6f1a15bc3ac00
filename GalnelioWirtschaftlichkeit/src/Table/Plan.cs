/*
 * Abstract table model that turns a Project's per-period financial figures into a grid of CellData
 * rows for display. The year range (YearBegin, YearEnd, YearStep) sets the columns. Column 0 holds
 * the row captions, and each later column holds the period chosen by GetYear; the last column is
 * always YearEnd. Setting Project, YearBegin, YearEnd, YearStep or IgnoredYears calls the
 * subclass's CalculatePlan, which assembles data from the protected Calc* builders. Each builder
 * asks Project for one figure per period, negates most costs, rounds to whole units and tags cells
 * for formatting. removeIgnoredYears can then drop listed columns from data.
 */
using System;
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Helper;

namespace Galnelio.Wirtschaftlichkeit.Table {
  #region Base class for different Plans

  /// <summary>
  /// Base class for different Plans
  /// </summary>
  public abstract class Plan: ITableData {
    /// <summary>
    /// The project that every row builder queries. While it is null the year setters do nothing,
    /// Columns reports only the caption column, and the builders cannot run because they
    /// dereference it.
    /// </summary>
    private Project project;
    /// <summary>
    /// First period shown. Zero selects a mode where the plan starts with a year-0 column followed
    /// by year 1. The YearBegin setter accepts only positive values, so zero comes only from the
    /// initial value or from resetYearBegin.
    /// </summary>
    private int yearBegin = 0;
    /// <summary>
    /// Last period shown. GetYear maps the final data column to this value whatever the step, so it
    /// always gets its own column.
    /// </summary>
    private int yearEnd = 0;
    /// <summary>
    /// Distance between shown periods. It starts at 1, so by default every year has a column.
    /// </summary>
    private int yearStep = 1;
    /// <summary>
    /// Despite the name, removeIgnoredYears compares these entries with column indexes of data, not
    /// with year numbers.
    /// </summary>
    private List<int> ignoredYears;
    private bool checkIgnoredYears;
    /// <summary>
    /// Jagged grid indexed [row][column]; column 0 is the caption and column i shows period
    /// GetYear(i - 1). The base class reads it, replaces it in removeIgnoredYears and hands it out
    /// through GetCellData.
    /// </summary>
    protected CellData[][] data;

    #region implementation of ITableData

    /// <summary>
    /// Title of table
    /// </summary>
    public abstract String Title {
      get;
    }

    /// <summary>
    /// Additional infos for table
    /// </summary>
    public abstract String Info {
      get;
    }

    /// <summary>
    /// Additional infos for table (with EEG information shown)
    /// </summary>
    public abstract String InfoWithEEGInfo { get; }

    /// <summary>
    /// number of rows
    /// </summary>
    public abstract int Rows { get; }

    /// <summary>
    /// Builds the plan data matrix
    /// </summary>
    protected abstract void CalculatePlan();


    /// <summary>
    /// Project of table
    /// </summary>
    public Project Project {
      get {
        return project;
      }

      // Setting a project clamps both bounds to its LastYear before rebuilding, so a range kept
      // from a longer project cannot run past the new one. For example, a range of 22 to 25 with
      // LastYear 20 becomes 20 to 20. A null project is stored without recalculation.
      set {
        project = value;
        if (project != null) {
          if (yearEnd > project.LastYear)
            yearEnd = project.LastYear;
          if (yearBegin > project.LastYear)
            yearBegin = project.LastYear;
          // The rebuild runs after the clamping, so CalculatePlan sees a range inside the
          // project's years.
          CalculatePlan();
        }
      }
    } // Project

    /// <summary>
    /// von
    /// </summary>
    public int YearBegin {
      get {
        return yearBegin;
      }

      set {
        // Zero and negative values are ignored, and so is every value while no project is set, so
        // only resetYearBegin returns to year-0 mode. The value is not checked against LastYear.
        if (Project != null && value > 0) {
          yearBegin = value;
          // Pushing the end forward keeps YearBegin <= YearEnd, which Columns needs for a
          // non-negative span. For example, begin 12 with end 10 sets the end to 12.
          if (yearBegin > yearEnd)
            yearEnd = yearBegin;
          CalculatePlan();
        }
      }
    } // YearBegin

    /// <summary>
    /// Set YearBegin to 0
    /// </summary>
    public void resetYearBegin() {
      // Switches to year-0 mode without rebuilding. Columns and GetYear change layout at once, so
      // data is stale until a setter triggers CalculatePlan.
      yearBegin = 0;
    } // resetYearBegin

    /// <summary>
    /// bis
    /// </summary>
    public int YearEnd {
      get {
        return yearEnd;
      }

      set {
        // Values above the project's LastYear are dropped without notice, as is any value while no
        // project is set.
        if (Project != null && value <= Project.LastYear) {
          yearEnd = value;
          // Pulling the begin back keeps YearBegin <= YearEnd. For example, begin 15 with a new
          // end of 10 sets the begin to 10.
          if (yearBegin > yearEnd)
            yearBegin = yearEnd;
          // The catch rethrows the same exception, so failures in CalculatePlan reach the caller.
          // By then yearEnd and possibly yearBegin have already been changed.
          try { CalculatePlan(); } catch (Exception) { throw; }
        }
      }
    } // YearEnd

    /// <summary>
    /// YearEnd without calculate plan
    /// </summary>
    public int setYearEndWithoutCalculation {
      get {
        return yearEnd;
      }

      set {
        // Same checks and adjustment as YearEnd, but the plan is not rebuilt. data matches the new
        // range only after a later CalculatePlan, for example one triggered by another setter.
        if (Project != null && value <= Project.LastYear) {
          yearEnd = value;
          if (yearBegin > yearEnd)
            yearBegin = yearEnd;
        }
      }
    } // setYearEndWithoutCalculation

    /// <summary>
    /// um 
    /// </summary>
    public int YearStep {
      get {
        return yearStep;
      }

      set {
        // Zero is rejected because Columns divides by the step. Assigning the current value again
        // skips the rebuild.
        if (yearStep != value && value != 0) {
          yearStep = value;
          CalculatePlan();
        }
      }
    } // YearStep

    /// <summary>
    /// IgnoredYears
    /// </summary>
    public List<int> IgnoredYears {
      get { return ignoredYears; }
      set {
        // Assigning always rebuilds, even with null or the same list. Changing the list in place
        // does not trigger a rebuild.
        ignoredYears = value;
        CalculatePlan();
      }
    }

    /// <summary>
    /// CheckIgnoredYears
    /// </summary>
    public bool CheckIgnoredYears {
      get { return checkIgnoredYears; }
      // Toggling this does not rebuild. It only takes effect the next time removeIgnoredYears
      // runs.
      set { checkIgnoredYears = value; }
    }

    /// <summary>
    /// remove IgnoredYears
    /// </summary>
    protected void removeIgnoredYears() {
      // Nothing is removed unless the list has entries and CheckIgnoredYears is on; otherwise data
      // stays as built.
      if (IgnoredYears == null || 0 == IgnoredYears.Count || !CheckIgnoredYears)
        return;

      // The outer array is sized by Rows while the loop runs over data.Length, so data must not
      // have more rows than Rows.
      CellData[][] tmpDataPlan = new CellData[Rows][];
      for (int rows = 0; rows < data.Length; rows++) {
        // Each row shrinks by the full list count. Entries must be distinct column indexes inside
        // the row. A duplicate or out-of-range entry is counted here but never skipped below, so
        // more cells are copied than fit and an IndexOutOfRangeException follows. For example, a
        // 7-column row with the list {2, 4} becomes 5 cells.
        tmpDataPlan[rows] = new CellData[data[rows].Length - IgnoredYears.Count];
        for (int columns = 0, columns2 = 0; columns < data[rows].Length; columns++) {
          // columns walks the old row and columns2 the new one. columns2 advances only on kept
          // cells, so kept cells stay in their order. Index 0 is the caption column and would be
          // dropped like any other if listed.
          if (!IgnoredYears.Contains(columns))
            tmpDataPlan[rows][columns2++] = data[rows][columns];
        }
      }
      // The shortened grid replaces data. Columns still derives from the year range, so after
      // removal it no longer equals the row length.
      data = tmpDataPlan;
    }

    /// <summary>
    /// Year for specified column
    /// </summary>
    /// <param name="column">Column to get year of</param>
    /// <returns>Year</returns>
    protected int GetYear(int column) {
      // The second-to-last period index always maps to YearEnd. This gives YearEnd its own column
      // even when the step does not land on it.
      if (column == Columns - 2)
        return YearEnd;
      // In year-0 mode index 0 is year 0 and later indexes count steps from year 1. For example,
      // with step 5, indexes 0, 1, 2 and 3 give years 0, 1, 6 and 11.
      if (YearBegin == 0) {
        if (column == 0)
          return 0;
        return (column - 1) * YearStep + 1;
      }
      // Otherwise periods start at YearBegin. For example, begin 3 with step 2 gives 3, 5, 7 and 9
      // before the final YearEnd column.
      return column * YearStep + YearBegin;
    } // GetYear


    /// <summary>
    /// number of columns (used in WinForms frontend)
    /// </summary>
    public int Columns {
      get {
        // Without a project there is only the caption column.
        if (Project == null)
          return 1;
        if (YearStep == 0)
          return 1;
        // In year-0 mode the stepped span runs from year 1 to YearEnd. The 3 covers the caption,
        // year 0 and year 1, p / YearStep adds the steps after year 1, and a remainder adds one
        // column so YearEnd still appears. For example, end 20 and step 5 give p = 19 and 3 + 4 =
        // 7 columns for years 0, 1, 6, 11, 16 and 20. End 20 and step 1 give 19 + 3 = 22 columns
        // for years 0 to 20.
        if (YearBegin == 0) {
          int p = YearEnd - YearBegin - 1;
          return p / YearStep + (p % YearStep == 0 ? 3 : 4);
        }
        else {
          // Otherwise the 2 covers the caption and YearBegin, p / YearStep adds the later steps,
          // and a remainder adds the YearEnd column. For example, begin 3, end 10 and step 2 give
          // p = 7 and 3 + 3 = 6 columns for years 3, 5, 7, 9 and 10.
          int p = YearEnd - YearBegin;
          return p / YearStep + (p % YearStep == 0 ? 2 : 3);
        }

      }  // Columns
    }

    /// <summary>
    /// number of fix columns (non scrollable) (used in WinForms frontend)
    /// </summary>
    public int FixColumns {
      get {
        // Matches column 0 holding the row captions.
        return 1;
      }
    }

    /// <summary>
    /// number of fix rows (non scrollable) (used in WinForms frontend)
    /// </summary>
    public int FixRows {
      get {
        return 2;
      }
    }

    /// <summary>
    /// get cell data
    /// </summary>
    /// <param name="row"></param>
    /// <param name="column"></param>
    /// <returns></returns>
    public CellData GetCellData(int row, int column) {
      // There is no bounds check, so indexes outside data throw. After removeIgnoredYears, column
      // indexes refer to the shortened rows.
      return data[row][column];
    }

    /// <summary>
    /// get cell data
    /// </summary>
    /// <returns></returns>
    public CellData[][] GetCellData() {
      // Returns the grid itself, not a copy, so a caller that changes cells changes the plan until
      // the next CalculatePlan.
      return data;
    }

    /// <summary>
    /// Credit infos as tooltip string (used for serious games)
    /// </summary>
    /// <param name="p_row"></param>
    /// <returns></returns>
    public abstract Credit getToolTipCredit(int p_row);

    #endregion

    #region implementation


    private String Decimal2String(decimal val, int digits) {
      return Helper.Helper.Decimal2String(val, digits);
    } // Decimal2String

    /// <summary>
    /// Empty plan line
    /// </summary>
    protected CellData[] EmptyRow() {
      // Every cell, including the caption column, is marked empty; no other field is set.
      CellData[] d = new CellData[Columns];
      // formatting
      for (int i = 0; i < Columns; i++)
        d[i].cellType = CellType.Empty;
      return d;
    }

    /// <summary>
    /// Plan line for caption
    /// </summary>
    protected CellData[] CaptionRow(String caption) {
      // Only column 0 carries text. All other cells are empty and flagged as non-caption.
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Info;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = caption;
      for (int i = 1; i < Columns; i++)
        d[i].cellType = CellType.Empty;
      for (int i = 1; i < Columns; i++)
        d[i].caption = false;
      return d;
    }

    /// <summary>
    /// Plan line for year
    /// </summary>
    protected CellData[] CalcYear() {
      // Column i shows period GetYear(i - 1), the same mapping every Calc* builder uses, so the
      // rows line up column by column.
      CellData[] d = new CellData[Columns];
      // formatting
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Year 0 has no calendar year, so it gets a fixed text instead of a number.
        if (year == 0) {
          d[i].str = StringTable.GetString(95992);
          d[i].valueType = ValueType.String;
        }
        else {
          // Period 1 is the installation year: if the installation year is Y, period 1 shows Y and
          // period 5 shows Y + 4.
          d[i].val = Project.Installation.Year + year - 1;
          d[i].valueType = ValueType.Value;
        }
        d[i].cellType = CellType.Heading;
        d[i].caption = false;
      }
      // The caption cell is filled after the loop, which starts at 1 and leaves column 0 alone.
      d[0].str = StringTable.GetString(96048);
      d[0].cellType = CellType.Heading;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      return d;
    } // CalcYear

    /// <summary>
    /// Plan line for period
    /// </summary>
    protected CellData[] CalcPeriod() {
      CellData[] d = new CellData[Columns];
      // formatting
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Unlike CalcYear, this row shows year 0 as the number 0 rather than as text.
        d[i].val = year;
        d[i].cellType = CellType.Heading;
        d[i].valueType = ValueType.Value;
        d[i].caption = false;
      }
      d[0].str = StringTable.GetString(96070);
      d[0].cellType = CellType.Heading;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      return d;
    } // CalcPeriod

    /// <summary>
    /// Plan line for income
    /// </summary>
    protected CellData[] CalcIncome() {
      CellData[] d = new CellData[Columns];
      // formatting
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // With Direktverbrauch set, only the income for feed-in is taken; otherwise the full
        // Project.Income is used.
        decimal val = (Project.Eigenstromnutzung.Direktverbrauch ? Project.IncomeFuerEinspeisungBeiEigennutzung(year) : Project.Income(year));
        // Currency cells are rounded to whole units with Math.Round, which rounds midpoints to the
        // even neighbour: 2.5 becomes 2 and 3.5 becomes 4.
        d[i].val = Math.Round(val, 0);
        d[i].cellType = CellType.Positive;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      d[0].str = StringTable.GetString(96114);
      d[0].cellType = CellType.Positive;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      return d;
    } // CalcIncome

    /// <summary>
    /// Plan line for RunningCosts
    /// </summary>
    protected CellData[] CalcRunningCosts() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96202);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // The two cost parts are rounded separately and then added, so a cell can differ from the
        // rounded total. For example, -0.5 and -0.5 each round to 0, while their sum of -1 would
        // show -1.
        d[i].val = Math.Round(-Project.BetriebskostenEigenverbrauch(year), 0);
        d[i].val += Math.Round(-Project.RunningCosts(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcRunningCosts

    /// <summary>
    /// Plan line for RepairReserve
    /// </summary>
    protected CellData[] CalcRepairReserve() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96240);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // The reserve is negated so it shows as an outflow. PosNeg styling lets the frontend
        // format either sign.
        d[i].val = Math.Round(-Project.RepairReserve(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcRepairReserve

    /// <summary>
    /// Plan line for balance
    /// </summary>
    protected CellData[] CalcBalance(bool sum) {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = (sum ? CellType.Sum : CellType.Positive);
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96280);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Like every Direktverbrauch-dependent row, the flag switches the whole row to the
        // direct-consumption variant of the Project figure.
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.BalanceDirektverbrauch(year) : Project.Balance(year)), 0);
        d[i].cellType = (sum ? CellType.Sum : CellType.Positive);
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcBalance

    /// <summary>
    /// Plan line for investment costs
    /// </summary>
    protected CellData[] CalcInvestmentCosts() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96354);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Investment costs appear only in the year-0 column and every other period shows 0, so
        // outside year-0 mode the whole row is zeros.
        d[i].val =
          Math.Round((year == 0 ? -(Project.Eigenstromnutzung.Direktverbrauch ? Project.InvestmentCostsDirektverbrauch() : Project.InvestmentCosts()) : new decimal(0)), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcInvestmentCosts

    /// <summary>
    /// Plan line for deconstruction and residual value
    /// </summary>
    protected CellData[] CalcDeconstrAndResidual() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96446);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.DeconstrAndResidual(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcDeconstrAndResidual

    /// <summary>
    /// Plan row for credit
    /// </summary>
    /// <param name="credit">Number of credit</param>
    protected CellData[] CalcCreditPayment(int credit) {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // A named credit shows its name with a suffix text. Otherwise a generic label with a 1-based
      // number is used, so credit index 0 appears as 1.
      string name = Project.GetCreditName(credit);
      if (name != "")
        d[0].str = name + " - " + StringTable.GetString(167054);
      else
        d[0].str = StringTable.GetString(96560) + " " + (credit + 1);
      for (int i = 1; i < Columns; i++) {
        // The payment is negated so outflows display as negative amounts.
        decimal val = Project.CreditPayment(credit, GetYear(i - 1));
        d[i].val = Math.Round(-val, 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcCreditPayment

    /// <summary>
    /// Plan line for balance after investment costs and credit
    /// </summary>
    protected CellData[] CalcBalance2() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96600);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.Balance2Direktverbrauch(year) : Project.Balance2(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcBalance2

    /// <summary>
    /// Plan line for account interest
    /// </summary>
    protected CellData[] CalcAccountInterest() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(96732);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.AccountInterestDirektverbrauch(year) : Project.AccountInterest(year)), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcAccountInterest

    /// <summary>
    /// Plan line for account balance
    /// </summary>
    protected CellData[] CalcAccountBalance() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // The label depends on whether the project has account interest, but the values do not.
      d[0].str = (Project.HasAccountInterest() ? StringTable.GetString(96840) : StringTable.GetString(96944));
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.AccountBalanceDirektverbrauch(year) : Project.AccountBalance(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcAccountBalance

    /// <summary>
    /// Plan line for tax
    /// </summary>
    protected CellData[] CalcTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97084);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Tax is negated, so tax owed shows negative and a refund shows positive.
        d[i].val = Math.Round(-Project.TaxSum(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcTax

    /// <summary>
    /// Plan line for tax payment
    /// </summary>
    protected CellData[] CalcTaxPayment() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97000);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.TaxPayment(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcTaxPayment

    /// <summary>
    /// Plan line for balance after investment costs, credit, account interest and tax payment
    /// </summary>
    protected CellData[] CalcAccountBalanceAfterIntTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // Same label choice by HasAccountInterest as CalcAccountBalance.
      d[0].str = (Project.HasAccountInterest() ? StringTable.GetString(97208) : StringTable.GetString(97110));
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.AccountBalanceAfterIntTax(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcAccountBalanceAfterIntTax

    /// <summary>
    /// Plan line for residual
    /// </summary>
    protected CellData[] CalcResidual() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97328);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Residual values are taken with the sign Project returns.
        d[i].val = Math.Round(Project.Residual(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcResidual

    /// <summary>
    /// Plan line for income for tax
    /// </summary>
    protected CellData[] CalcIncomeForTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97358);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.IncomeForTax(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcIncomeForTax

    /// <summary>
    /// Plan line for deconstruction
    /// </summary>
    protected CellData[] CalcDeconstruction() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97448);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Unlike the other cost rows, deconstruction is not negated here; it keeps the sign
        // Project returns even though the row is styled negative.
        d[i].val = Math.Round(Project.Deconstruction(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcDeconstruction

    /// <summary>
    /// Plan line for credit interest
    /// </summary>
    protected virtual CellData[] CalcCreditInterest(int credit) {
      // Virtual, so a subclass may replace this row. The base version prefixes the interest text
      // to both the named and the numbered label.
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      String name = Project.GetCreditName(credit);
      if (name != "")
        d[0].str = StringTable.GetString(97490) + " " + name + " - " + StringTable.GetString(167054);
      else
        d[0].str = StringTable.GetString(97490) + " " + (credit + 1);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Interest is negated so it shows as an outflow.
        d[i].val = Math.Round(-Project.CreditInterest(credit, year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcCreditInterest

    /// <summary>
    /// Plan line for depreciation
    /// </summary>
    protected CellData[] CalcDepreciation() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97548);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.Depreciation(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcDepreciation

    /// <summary>
    /// Plan line for special depreciation
    /// </summary>
    protected CellData[] CalcSpecialDepreciation() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97642);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.SpecialDepreciation(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcSpecialDepreciation

    /// <summary>
    /// Plan line for expenses for tax
    /// </summary>
    protected virtual CellData[] CalcExpensesForTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97756);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Expenses are negated, so positive expenses from Project show as negative amounts in this
        // total row.
        d[i].val = Math.Round(-Project.ExpensesForTax(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcExpensesForTax

    /// <summary>
    /// Plan line for balance before tax
    /// </summary>
    protected CellData[] CalcBalanceBeforeTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97848);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.BalanceBeforeTax(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcBalanceBeforeTax

    /// <summary>
    /// Plan line for tax business
    /// </summary>
    protected CellData[] CalcTaxBusiness() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97952);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.TaxBusiness(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcTaxBusiness

    /// <summary>
    /// Plan line for balance after tax
    /// </summary>
    protected virtual CellData[] CalcBalanceAfterTax() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(97988);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.BalanceAfterTax(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcBalanceAfterTax

    /// <summary>
    /// Plan line for tax-income in percents
    /// </summary>
    protected CellData[] CalcTaxIncomePer() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // The caption appends the project's income tax name to a fixed prefix.
      d[0].str = StringTable.GetString(98068) + " " + Project.GetIncomeTaxName();
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Cells hold preformatted text with two decimals and a unit suffix, so valueType is
        // String, val is left unset, and the figure is not rounded to whole units.
        d[i].str = Helper.Helper.Decimal2String(Project.TaxIncomePer(year), 2) + " " +
          StringTable.GetString(1940);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.String;
        d[i].caption = false;
      }
      return d;
    } // CalcTaxIncomePer

    /// <summary>
    /// Plan line for tax-income 
    /// </summary>
    protected CellData[] CalcTaxIncome() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = Project.GetIncomeTaxName();
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.TaxIncome(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcTaxIncome

    /// <summary>
    /// Plan line for investment costs gross
    /// </summary>
    protected CellData[] CalcInvestmentCostsGross() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // Uses the same caption text as CalcInvestmentCosts; only the gross amounts differ, and
      // again only in the year-0 column.
      d[0].str = StringTable.GetString(96354);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((year == 0 ? -(Project.Eigenstromnutzung.Direktverbrauch ? Project.InvestmentCostsGrossDirektverbrauch() : Project.InvestmentCostsGross()) : new decimal(0)), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcInvestmentCostsGross

    /// <summary>
    /// Plan line for balance of vat
    /// </summary>
    protected CellData[] CalcVatPayment() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.PosNeg;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(98106);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // The VAT payment is negated, so payments show negative and refunds positive.
        d[i].val = Math.Round(-Project.VatPayment(year), 0);
        d[i].cellType = CellType.PosNeg;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcVatPayment

    /// <summary>
    /// Plan line for gross cash flow
    /// </summary>
    protected CellData[] CalcGrossCashFlow() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(98204);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.GrossCashFlow(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcGrossCashFlow

    /// <summary>
    /// Plan line for net cash flow
    /// </summary>
    protected CellData[] CalcNetCashFlow() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(98280);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(Project.NetCashFlow(year), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcNetCashFlow

    /// <summary>
    /// Plan line for RunningCostsLiq
    /// </summary>
    protected CellData[] CalcRunningCostsLiq() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // Same as CalcRunningCosts, with the same caption and separate rounding, but it uses the
      // liquidity-based running costs.
      d[0].str = StringTable.GetString(96202);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val = Math.Round(-Project.BetriebskostenEigenverbrauch(year), 0);
        d[i].val += Math.Round(-Project.RunningCostsLiq(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcRunningCostsLiq

    /// <summary>
    /// Plan line for GrossCashFlowLiq
    /// </summary>
    protected CellData[] CalcGrossCashFlowLiq() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // Shares its caption with CalcGrossCashFlow; only the figures and the Direktverbrauch switch
      // differ.
      d[0].str = StringTable.GetString(98204);

      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.GrossCashFlowLiqDirektverbrauch(year) : Project.GrossCashFlowLiq(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcGrossCashFlowLiq

    /// <summary>
    /// Plan line for NetCashFlowLiq 
    /// </summary>
    protected CellData[] CalcNetCashFlowLiq() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      // Shares its caption with CalcNetCashFlow.
      d[0].str = StringTable.GetString(98280);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.NetCashFlowLiqDirektverbrauch(year) : Project.NetCashFlowLiq(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcNetCashFlowLiq

    /// <summary>
    /// Plan line for Liquidity
    /// </summary>
    protected CellData[] CalcLiquidity() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(98350);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.LiquidityDirektverbrauch(year) : Project.Liquidity(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcLiquidity

    /// <summary>
    /// Plan line for LiquidityAcc
    /// </summary>
    protected CellData[] CalcLiquidityAcc() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Sum;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(98382);

      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // The Direktverbrauch flag selects the direct-consumption variant of the accumulated
        // liquidity.
        d[i].val =
          Math.Round((Project.Eigenstromnutzung.Direktverbrauch ? Project.LiquidityAccDirektverbauch(year) : Project.LiquidityAcc(year)), 0);
        d[i].cellType = CellType.Sum;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcLiquidityAcc


    /// <summary>
    /// Plan line for Entnahme Strom Bewertet
    /// </summary>
    protected CellData[] CalcEntnahmeStromBewertet() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(41906);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Taken with Project's sign and not negated, although the row is styled negative.
        d[i].val = Math.Round(Project.EntnahmeStromBewertet(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcEntnahmeStromBewertet

    /// <summary>
    /// Plan line for FotovoltaikEigenstromnutzung Erloese
    /// </summary>
    protected CellData[] CalcErloeseEigenstromnutzung() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(41802);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // As with CalcEntnahmeStromBewertet, the value keeps Project's sign.
        d[i].val = Math.Round(Project.Direktverbauch(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcErloeseEigenstromnutzung

    /// <summary>
    /// Plan line for FotovoltaikEigenstromnutzung vermiedene Strombezugskosten
    /// </summary>
    protected CellData[] CalcVermiedeneStrombezugskosten() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(41996);
      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Kept with Project's sign, not negated.
        d[i].val = Math.Round(Project.VermiedeneStrombezugskosten(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcVermiedeneStrombezugskosten

    /// <summary>
    /// Plan line for FotovoltaikEigenstromnutzung EEG Umlage
    /// </summary>
    protected CellData[] CalcEegUmlage() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(52068);


      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // The deductions are negated so they display as outflows.
        d[i].val = Math.Round(-Project.get_EEGUmLAgeAbzuege(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcEegUmlage

    /// <summary>
    /// Plan line for Erloese Direktvermarktung
    /// </summary>
    protected CellData[] CalcErloeseDirektvermarktung() {
      CellData[] d = new CellData[Columns];
      // formatting
      d[0].cellType = CellType.Negative;
      d[0].valueType = ValueType.String;
      d[0].caption = true;
      d[0].str = StringTable.GetString(165932);


      for (int i = 1; i < Columns; i++) {
        int year = GetYear(i - 1);
        // Revenue keeps Project's sign; only the styling is negative.
        d[i].val = Math.Round(Project.ErloeseDirektvermarktung(year), 0);
        d[i].cellType = CellType.Negative;
        d[i].valueType = ValueType.Currency;
        d[i].caption = false;
      }
      return d;
    } // CalcErloeseDirektvermarktung

    /// <summary>
    /// True wenn Spalte mit etwas größer Null
    /// </summary>
    /// <returns></returns>
    protected bool DirektvermarktungEinblenden() {
      //Alle Jahre durchsuchen - gibt es etwas größer Null
      for (int year = 0; year < Project.LastYear; year++) {
        // Scans project years 0 through LastYear - 1, regardless of the shown range and step, and
        // stops at the first positive value. LastYear itself is not checked.
        if (Project.ErloeseDirektvermarktung(year) > 0) {
          return true;
        }
      }

      // Also returned when LastYear is 0 or less, since the loop then never runs.
      return false;
    } // DirektvermarktungEinblenden

    #endregion
  }

  #endregion
}
