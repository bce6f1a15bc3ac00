/*
 * Gathers one-line static helpers for the Project class; each either casts an object argument to a
 * concrete type and reads or writes a single member, or forwards to one library or helper call.
 * Every method is marked NoInlining, so the JIT keeps each as its own call frame rather than
 * folding it into the caller. Arguments typed as object are cast directly, so an argument of the
 * wrong type throws InvalidCastException, and a null one throws NullReferenceException on member
 * access. No method here holds state of its own; the only shared state touched is the two static
 * PaymentEeg fields reached through the Anlagenzubau getters and setters.
 */
using System;
using System.Xml;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Galnelio.Wirtschaftlichkeit.Helper;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project : Document
	{
		/// <summary>
		/// Writes straight through to the RunningCosts instance passed in, so the change is visible
		/// to every holder of that reference; any validation is whatever the Percentage setter
		/// itself does.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void SetPercentage(object runningCosts, decimal value)
		{
			((RunningCosts)runningCosts).Percentage = value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetPercentage(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Percentage;
		}

		/// <summary>
		/// Exception.StackTrace can be null for an exception object that was created but never
		/// thrown, so callers that format the result should allow for null.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetStackTrace(object exception)
		{
			return ((Exception)exception).StackTrace;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetMessage(object exception)
		{
			return ((Exception)exception).Message;
		}

		/// <summary>
		/// The argument must be a string array; string.Concat treats null elements as empty strings
		/// but throws ArgumentNullException if the array itself is null.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object ConcatStrings(object values)
		{
			return string.Concat((string[])values);
		}

		/// <summary>
		/// MessageBox.Show is modal and blocks the calling thread until the user closes the box,
		/// then returns which button was pressed, for example DialogResult.Yes when buttons is
		/// YesNo.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static DialogResult ShowMessageBox(object text, object caption, MessageBoxButtons buttons, MessageBoxIcon icon)
		{
			return MessageBox.Show((string)text, (string)caption, buttons, icon);
		}

		/// <summary>
		/// XmlConvert formats culture-independently, so the text is the same on every machine, for
		/// example -5 becomes "-5" with no grouping separators.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object IntToXmlString(int value)
		{
			return XmlConvert.ToString(value);
		}

		/// <summary>
		/// Writes a complete element with text content at the writer's current position, so calls
		/// must come while the writer is inside an open element or at document level, in the order
		/// the elements should appear.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void WriteElementString(object writer, object localName, object value)
		{
			((XmlWriter)writer).WriteElementString((string)localName, (string)value);
		}

		/// <summary>
		/// Writes escaped text into whatever element is currently open on the writer; characters
		/// such as '&lt;' are escaped by the writer, not here.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void WriteString(object writer, object text)
		{
			((XmlWriter)writer).WriteString((string)text);
		}

		/// <summary>
		/// Reads a static field of PaymentEeg, so the value is shared by all projects in the
		/// process rather than belonging to this instance.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static AnlagenZubau GetAnlagenzubau2010()
		{
			return PaymentEeg.Anlagenzubau2010;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static AnlagenZubau GetAnlagenzubau2011()
		{
			return PaymentEeg.Anlagenzubau2011;
		}

		/// <summary>
		/// XmlReader.ReadElementString(name) checks that the current element has that name and
		/// holds only text, returns the text and advances past the end tag; a different name or
		/// child elements cause an XmlException.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object ReadElementString(object reader, object name)
		{
			return ((XmlReader)reader).ReadElementString((string)name);
		}

		/// <summary>
		/// XmlConvert.ToInt32 parses culture-independently; text that is not an integer throws
		/// FormatException and a value outside the Int32 range throws OverflowException.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int XmlStringToInt(object text)
		{
			return XmlConvert.ToInt32((string)text);
		}

		/// <summary>
		/// Assigning this static field changes the value for every project that reads
		/// PaymentEeg.Anlagenzubau2010 afterwards, not only the current one.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void SetAnlagenzubau2010(AnlagenZubau value)
		{
			PaymentEeg.Anlagenzubau2010 = value;
		}

		/// <summary>
		/// Like the 2010 setter, this replaces process-wide static state on PaymentEeg.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void SetAnlagenzubau2011(AnlagenZubau value)
		{
			PaymentEeg.Anlagenzubau2011 = value;
		}

		/// <summary>
		/// Returns the qualified name of the node the reader is positioned on; for text or
		/// whitespace nodes XmlReader reports an empty name.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetReaderName(object reader)
		{
			return ((XmlReader)reader).Name;
		}

		/// <summary>
		/// The format must only use placeholder {0}, since exactly one argument is supplied; a {1}
		/// in the format makes string.Format throw FormatException. The argument is passed as
		/// object without a cast.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object FormatString(object format, object arg)
		{
			return string.Format((string)format, arg);
		}

		/// <summary>
		/// Converting decimal to double can lose digits because double holds about 15 to 17
		/// significant decimal digits, while decimal holds 28 or more.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static double DecimalToDouble(decimal value)
		{
			return (double)value;
		}

		/// <summary>
		/// Math.Pow works in double, for example Power(1.05, 2) gives about 1.1025; a negative base
		/// with a fractional exponent yields NaN.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static double Power(double x, double y)
		{
			return Math.Pow(x, y);
		}

		/// <summary>
		/// The explicit double-to-decimal conversion throws OverflowException for NaN, infinity or
		/// values beyond the decimal range, so a NaN coming from Power must not reach this call.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal DoubleToDecimal(double value)
		{
			return (decimal)value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool DecimalEquals(decimal left, decimal right)
		{
			return left == right;
		}

		/// <summary>
		/// The parameter is a copy, so the prefix decrement only changes the local value and
		/// returns value minus one, for example 5 gives 4; the caller's variable is left unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal DecrementDecimal(decimal value)
		{
			return --value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal AddDecimal(decimal left, decimal right)
		{
			return left + right;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetDuration(object installation)
		{
			return ((Installation)installation).Duration;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void SetDuration(object installation, int value)
		{
			((Installation)installation).Duration = value;
		}

		/// <summary>
		/// The int-to-decimal conversion is implicit and exact for every Int32 value, for example
		/// 20 becomes 20m.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal IntToDecimal(int value)
		{
			return value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetAnnualIncreaseDetail(object runningCosts)
		{
			return ((RunningCosts)runningCosts).AnnualIncreaseDetail;
		}

		/// <summary>
		/// Hashtable.ContainsKey throws ArgumentNullException when the key is null.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool HashtableContainsKey(object table, object key)
		{
			return ((Hashtable)table).ContainsKey(key);
		}

		/// <summary>
		/// The Hashtable indexer returns null instead of throwing when the key is absent, so
		/// callers should check with HashtableContainsKey first or handle null.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetHashtableItem(object table, object key)
		{
			return ((Hashtable)table)[key];
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetAnnualIncrease(object runningCosts)
		{
			return ((RunningCosts)runningCosts).AnnualIncrease;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static RunningCostsType GetRunningCostsType(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Type;
		}

		/// <summary>
		/// Returns the detail object without a cast to a specific type, so the caller decides how
		/// to interpret it.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetTotalCostsDetail(object runningCosts)
		{
			return ((RunningCosts)runningCosts).TotalCostsDetail;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetHashtableCount(object table)
		{
			return ((Hashtable)table).Count;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRepair(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Repair;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetService(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Service;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRunningCounter(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Counter;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetAdministration(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Administration;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRunningMisc(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Misc;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetHasVat(object tax)
		{
			return ((Tax)tax).HasVAT;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetVat(object tax)
		{
			return ((Tax)tax).VAT;
		}

		/// <summary>
		/// Forwards the two arguments unchanged, in the same order, to the GrossPrice helper.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal CallGrossPrice(decimal netPrice, decimal vat)
		{
			return GrossPrice(netPrice, vat);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInsurance(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Insurance;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRent(object runningCosts)
		{
			return ((RunningCosts)runningCosts).Rent;
		}

		/// <summary>
		/// Unlike most neighbouring getters, this calls a method on RunningCosts, so the result is
		/// computed anew on each call instead of read from a stored field.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetTotalDurchschnitt(object runningCosts)
		{
			return ((RunningCosts)runningCosts).TotalDurchschnitt();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal SubtractDecimal(decimal left, decimal right)
		{
			return left - right;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetHasTax(object tax)
		{
			return ((Tax)tax).HasTax;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRepairReserve(object runningCosts)
		{
			return ((RunningCosts)runningCosts).RepairReserve;
		}

		/// <summary>
		/// Decimal comparison compares numeric value, so 1.0m and 1.00m count as equal even though
		/// their scales differ.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool DecimalNotEquals(decimal left, decimal right)
		{
			return left != right;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetRepairReserveDetail(object runningCosts)
		{
			return ((RunningCosts)runningCosts).RepairReserveDetail;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetProfitDetail(object installation)
		{
			return ((Installation)installation).ProfitDetail;
		}

		/// <summary>
		/// For a Hashtable, Contains behaves the same as ContainsKey and also rejects a null key
		/// with ArgumentNullException.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool HashtableContains(object table, object key)
		{
			return ((Hashtable)table).Contains(key);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetProfit(object installation)
		{
			return ((Installation)installation).Profit;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static ArtLeistungsminderungTyp GetArtLeistungsminderung(object installation)
		{
			return ((Installation)installation).ArtLeistungsminderung;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetPowerLossDetail(object installation)
		{
			return ((Installation)installation).PowerLossDetail;
		}

		/// <summary>
		/// Math.Max on decimals returns the larger value, for example MaxDecimal(-3, 0) gives 0,
		/// which lets callers clamp a negative amount up to zero.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal MaxDecimal(decimal left, decimal right)
		{
			return Math.Max(left, right);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetPaymentDetail(object installation)
		{
			return ((Installation)installation).PaymentDetail;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetPaymentAfterEegDetails(object installation)
		{
			return ((Installation)installation).PaymentAfterEegDetails;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetPaymentAfterEeg(object installation)
		{
			return ((Installation)installation).PaymentAfterEeg;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static InvestmentCostType GetInvestmentCostType(object investment)
		{
			return ((InvestmentCosts)investment).Type;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetGenerator(object investment)
		{
			return ((InvestmentCosts)investment).Generator;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInverter(object investment)
		{
			return ((InvestmentCosts)investment).Inverter;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetConnection(object investment)
		{
			return ((InvestmentCosts)investment).Connection;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInvestmentCounter(object investment)
		{
			return ((InvestmentCosts)investment).Counter;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInvestmentInstallation(object investment)
		{
			return ((InvestmentCosts)investment).Installation;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInvestmentMisc(object investment)
		{
			return ((InvestmentCosts)investment).Misc;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetSubsidy(object investment)
		{
			return ((InvestmentCosts)investment).Subsidy;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetResidual(object investment)
		{
			return ((InvestmentCosts)investment).Residual;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetWithReserve(object investment)
		{
			return ((InvestmentCosts)investment).WithReserve;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetDeconstruction(object investment)
		{
			return ((InvestmentCosts)investment).Deconstruction;
		}

		/// <summary>
		/// Negation flips the sign only, for example 150.25m becomes -150.25m; zero stays zero.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal NegateDecimal(decimal value)
		{
			return -value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetDepreciationDuration(object tax)
		{
			return ((Tax)tax).DepreciationDuration;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static DepreciationType GetDepreciationType(object tax)
		{
			return ((Tax)tax).DepreciationType;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetDepreciation(object tax)
		{
			return ((Tax)tax).Depreciation;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetSpecialDepreciation(object tax)
		{
			return ((Tax)tax).SpecialDepreciation;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetSpecDeprPer(object tax)
		{
			return ((Tax)tax).SpecDeprPer;
		}

		/// <summary>
		/// Forwards the index unchanged to Tax.GetSpecDeprDivision; the valid range of num is set
		/// by that method.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetSpecDeprDivision(object tax, int num)
		{
			return ((Tax)tax).GetSpecDeprDivision(num);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetDirektverbrauch(object eigenstromnutzung)
		{
			return ((Eigenstromnutzung)eigenstromnutzung).Direktverbrauch;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetSolvency(object financing)
		{
			return ((Financing)financing).Solvency;
		}

		/// <summary>
		/// Returns the credit at the given index from Financing.GetCredit; pairs with
		/// GetCreditCount, which supplies the upper bound for a loop over credits.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetCredit(object financing, int num)
		{
			return ((Financing)financing).GetCredit(num);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetCreditAmount(object credit)
		{
			return ((Credit)credit).Amount;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetCreditCondition(object credit)
		{
			return ((Credit)credit).Condition;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetCreditCount(object financing)
		{
			return ((Financing)financing).CreditCount;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetCreditVariant(object credit)
		{
			return ((Credit)credit).Variant;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static CreditConditionTyp GetConditionTyp(object condition)
		{
			return ((CreditCondition)condition).ConditionTyp;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetConditionName(object condition)
		{
			return ((CreditCondition)condition).Name;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetVariantName(object variant)
		{
			return ((CreditVariant)variant).Name;
		}

		/// <summary>
		/// Joins four strings in order; a null part is treated as empty, so a missing condition
		/// name still yields a string.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object ConcatFourStrings(object first, object second, object third, object fourth)
		{
			return string.Concat((string)first, (string)second, (string)third, (string)fourth);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetHasInterestInc(object condition)
		{
			return ((CreditCondition)condition).HasInterestInc;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetInterestBinding(object variant)
		{
			return ((CreditVariant)variant).InterestBinding;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetVariantInterest(object variant)
		{
			return ((CreditVariant)variant).Interest;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetInterestInc(object condition)
		{
			return ((CreditCondition)condition).InterestInc;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetCreditYear(object credit)
		{
			return ((Credit)credit).Year;
		}

		/// <summary>
		/// Forwards year and MonthBegin unchanged, in that order, to Credit.GetBausparer;
		/// GetTilgung, GetZinsen and GetRestschuld below take the same pair of arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetBausparer(object credit, int year, int MonthBegin)
		{
			return ((Credit)credit).GetBausparer(year, MonthBegin);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static AmortisationMethod GetAmortisationMethod(object condition)
		{
			return ((CreditCondition)condition).AmortisationMethod;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetVariantPeriod(object variant)
		{
			return ((CreditVariant)variant).Period;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetAmortisationFreq(object condition)
		{
			return ((CreditCondition)condition).AmortisationFreq;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int GetPeriodAmortisationFree(object variant)
		{
			return ((CreditVariant)variant).PeriodAmortisationFree;
		}

		/// <summary>
		/// Forwards both decimal arguments, in the same order, to the Annuity helper and returns
		/// its result.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal CallAnnuity(decimal z, decimal n)
		{
			return Annuity(z, n);
		}

		/// <summary>
		/// Returns the larger of two integers, for example MaxInt(0, -2) gives 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static int MaxInt(int left, int right)
		{
			return Math.Max(left, right);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetPayout(object condition)
		{
			return ((CreditCondition)condition).Payout;
		}

		/// <summary>
		/// Math.Round(double) rounds a midpoint to the nearest even number, so 2.5 becomes 2 and
		/// 3.5 becomes 4.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static double RoundDouble(double value)
		{
			return Math.Round(value);
		}

		/// <summary>
		/// Floor rounds toward negative infinity, so 2.7 becomes 2 and -1.5 becomes -2.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static double FloorDouble(double value)
		{
			return Math.Floor(value);
		}

		/// <summary>
		/// Ceiling rounds toward positive infinity, so 2.1 becomes 3 and -1.5 becomes -1.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static double CeilingDouble(double value)
		{
			return Math.Ceiling(value);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetTilgung(object credit, int year, int MonthBegin)
		{
			return ((Credit)credit).GetTilgung(year, MonthBegin);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetZinsen(object credit, int year, int MonthBegin)
		{
			return ((Credit)credit).GetZinsen(year, MonthBegin);
		}

		/// <summary>
		/// Math.Round(decimal) also rounds midpoints to even and drops all fractional digits, so
		/// 10.5m becomes 10m and 11.5m becomes 12m.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal RoundDecimal(decimal value)
		{
			return Math.Round(value);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetRestschuld(object credit, int year, int MonthBegin)
		{
			return ((Credit)credit).GetRestschuld(year, MonthBegin);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static CustomerType GetCustomerType(object tax)
		{
			return ((Tax)tax).CustomerType;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetBusinessTax(object tax)
		{
			return ((Tax)tax).BusinessTax;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetBusinessTax2(object tax)
		{
			return ((Tax)tax).BusinessTax2;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetIncomeTaxDetail(object tax)
		{
			return ((Tax)tax).IncomeTaxDetail;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetIncomeTax(object tax)
		{
			return ((Tax)tax).IncomeTax;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool GetHasCreditInterest(object financing)
		{
			return ((Financing)financing).HasCreditInterest;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetCreditInterest(object financing)
		{
			return ((Financing)financing).CreditInterest;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal GetFinancingInterest(object financing)
		{
			return ((Financing)financing).Interest;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetCreditInterestDetail(object financing)
		{
			return ((Financing)financing).CreditInterestDetail;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static object GetInterestDetail(object financing)
		{
			return ((Financing)financing).InterestDetail;
		}

		/// <summary>
		/// Writes directly to the Eigenstromnutzung instance passed in, so the change affects every
		/// reader of that object.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void SetDirektverbrauch(object eigenstromnutzung, bool value)
		{
			((Eigenstromnutzung)eigenstromnutzung).Direktverbrauch = value;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static bool DecimalGreaterOrEqual(decimal left, decimal right)
		{
			return left >= right;
		}

		/// <summary>
		/// The cash flows must be a decimal array, otherwise the cast throws InvalidCastException;
		/// all three arguments are passed unchanged to Economic.ikv_prozent.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static decimal CalculateInternalRateOfReturn(decimal p_Eigenkapital, object cashFlows, decimal p_Epsilon)
		{
			return Economic.ikv_prozent(p_Eigenkapital, (decimal[])cashFlows, p_Epsilon);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static EnumJaNein GetVStAbzugsberechtigt(object eigenstromnutzung)
		{
			return ((Eigenstromnutzung)eigenstromnutzung).VStAbzugsberechtigt;
		}
	}
}
