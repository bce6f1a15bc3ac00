/*
 * Holds one finding of a check on a DocData: a numeric code, a message, a CheckFaultType and the
 * affected DocData, all set by the constructor and read-only afterwards, plus a list of Controls
 * linked to the finding. The public static ints are the codes passed as number.
 * CheckResult.AddFault skips a fault whose Number it already holds, so each code appears at most
 * once per result.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Galnelio.Wirtschaftlichkeit;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	/// <summary>
	/// Ein Fehler im DocData.
	/// </summary>
	public class CheckFault
	{
		/// <summary>
		/// Codes come in groups with gaps between them, for example 17 then 20, 24 then 30 and 34
		/// then 40. A new code must differ from every existing one, because CheckResult treats
		/// equal numbers as the same fault.
		/// </summary>
		public static int PROFIT = 1;
		public static int DURATION_EEG = 2;
		public static int POWER_LOSS = 3;
		public static int PAYMENT_AFTER_EEG = 4;
		public static int SIZE = 5;
		public static int DURATION_TOO_SHORT = 6;
		public static int RESIDUAL = 7;
		public static int MISSING_VALUES = 8;
		public static int MISSING_COSTS = 9;
		public static int REPAIR_RESERVE = 10;
		public static int INT_GR_CREDIT = 11;
		public static int INTEREST_RATE = 12;
		public static int CREDIT_RATE = 13;
		public static int BUSINESS_TAX = 14;
		public static int CREDIT = 15;
		public static int SPECIAL_DEPR = 16;
		public static int SPECIAL_DEPR_MIN = 17;
		public static int MISSING_INVESTMENT = 20;
		public static int COSTS_TOO_HIGH = 21;
		public static int MISSING_INCOME_TAX = 22;
		public static int CREDIT_INVEST_GROSS = 23;
		public static int CREDIT_INVEST_GROSS2 = 24;
		public static int SIZE_TOO_HIGH = 30;
		public static int PROFIT_TOO_HIGH = 31;
		public static int PAYMENT_EEG_TOO_HIGH = 32;
    public static int PAYMENT_AFTER_EEG_TOO_HIGH = 33;
    public static int PLANT_SIZE_TO_LOW = 34;
    public static int PAYMENT_USER_TIPP_AFTER2009 = 40;
    public static int PAYMENT_USER_TIPP_AFTER2009_SETTING = 41;
    public static int EIGENSTROMNUTZUNG_NETZBEZUGSSTROMPREIS_NACHTEILIG = 42;
    public static int EIGENSTROMNUTZUNG_NETZBEZUGSSTROMPREIS_UNREALISTISCH = 43;
    public static int EIGENSTROMNUTZUNG_NICHT_VST_ABZUGSBERECHTIGT = 44;
    public static int BAUSPARER = 45;
    public static int KEINEVERGUETUNG_AUFGRUNDANLAGENGROESE_MOEGLICH = 46;
    public static int DIREKTVERBRAUCH_UND_EIGENVERBRAUCH_LIEGT_UEBERHALB_HUNDERTPROZENT = 47;
    private CheckFaultType type;
		private int number;
		private string message;
		private DocData docData;

		/// <summary>
		/// Keeps Controls in insertion order without filtering duplicates. A fresh fault has an
		/// empty list, so GetControls enumerates nothing until AddControl is called.
		/// </summary>
		private ArrayList ctrls;
		/// <summary>
		/// Fehlertyp (für Warnung/Fehler.
		/// </summary>
		public CheckFaultType Type
		{
			get{return type;}
		}

		/// <summary>
		/// Nummer des Fehlers.
		/// </summary>
		public int Number
		{
			get{return number;}
		}

		/// <summary>
		/// Fehlermeldung.
		/// </summary>
		public string Message
		{
			get{return message;}
		}

		/// <summary>
		/// betroffene Eingabedelten.
		/// </summary>
		public DocData DocData
		{
			get{return docData;}
		}

		public CheckFault(int number, string message, CheckFaultType type, DocData docData)
		{
			this.number = number;
			this.type = type;
			this.message = message;
			this.docData = docData;

			// The list is created here, so AddControl and GetControls never meet a null list.
			this.ctrls = new ArrayList();
		}

		/// <summary>
		/// Fügt ein Control hinzu.
		/// </summary>
		/// <param name="ctrl"></param>
		public void AddControl(Control ctrl)
		{
			this.ctrls.Add(ctrl);
		}

		/// <summary>
		/// Gibt ein Enumerator über Controls zurück.
		/// </summary>
		/// <returns></returns>
		public IEnumerator GetControls()
		{
			// This is an ArrayList enumerator, so calling AddControl while it is in use makes its
			// next MoveNext throw.
			return this.ctrls.GetEnumerator();
		}
	}
}
