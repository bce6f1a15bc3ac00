using System;
using System.Globalization;
using System.Collections;
using System.Windows.Forms;

using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Controls
{
	/// <summary>
	/// Base class for DataChange user controls
	/// </summary>
	public abstract partial class DocDataControl : Panel, IDocDataChange
	{
		private CheckResult					checkResult;
		private decimal						plantSize;

		#region IDocDataChange Member
		/// <summary>
		/// Title of data control
		/// </summary>
		public abstract string Title				{					get ;}
		public abstract DocData DocData				{					get ;}
		public abstract bool HasCheck				{					get ;}
	
		/// <summary>
		/// all changes are commit to the database
		/// </summary>
		public abstract bool	CommitData();
		/// <param name="doc">Ref. to document</param>
		/// <param name="data">Ref to calculate DocData</param>
		public abstract bool DocDataChanged(Document doc, DocData data);
		/// <summary>
		/// Overwritable by derived class
		/// </summary>
		public virtual void Check()
		{
				
		}
		/// <summary>
		/// Get/Set plant size
		/// </summary>
		public decimal PlantSize
		{
			get																	{	return plantSize;					}
			set																	{ plantSize=value;							}
		}
		/// <summary>
		/// Get/set check override
		/// </summary>
		public CheckResult CheckResult
		{
			get																	{ return checkResult;						}
			set
			{
				checkResult=value;
				// Setting the result triggers Check at once for derived controls that declare
				// HasCheck.
				if(HasCheck)
					Check();
			}
		}
		#endregion

		#region Constructor/Destructor, Dispose Patterns
		/// <summary>
		/// Ctor
		/// </summary>
		public DocDataControl()
		{
			// this call is required by the Windows.Forms Designer.
			InitializeComponent();
		}
		/// <summary>
		/// Dispose
		/// </summary>
		/// <param name="disposing">cleanup all components, too</param>
		protected override void Dispose( bool disposing )
		{
			base.Dispose(disposing);
		}
		#endregion

		#region methods for converting, checking strings
		//============================================================
		public static bool IsDecimal(string text)
		{
			// Empty or null text is reported as not a number rather than thrown; any parse
			// failure, including overflow, yields false.
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;

				decimal.Parse(text);
			}
			catch (Exception)
			{
				return false;
			}
			return true;
		}

		public static bool IsDecimal(string text, NumberStyles style)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;

				decimal.Parse(text, style);
			}
			catch (Exception)
			{
				return false;
			}
			return true;
		}

		//============================================================
		public static bool IsPositiveDecimal(string text)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				
				// Zero counts as positive here, so this accepts every non-negative value.
				decimal val = decimal.Parse(text);
				return (val >= 0);
			}
			catch(Exception)
			{
				return false;
			}
		}

		public static bool IsPositiveDecimal(string text, NumberStyles style)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				
				decimal val = decimal.Parse(text, style);
				return (val >= 0);
			}
			catch(Exception)
			{
				return false;
			}
		}

		//============================================================
		public static decimal String2Decimal(string text, NumberStyles style)
		{
			decimal val;
			try
			{
				// Empty text and any text that fails to parse both give 0, so callers cannot tell
				// a typed zero from bad input.
				if (String.IsNullOrEmpty(text))
					val = 0;
				else
					val = decimal.Parse(text, style);
			}
			catch(Exception)
			{
				val = 0;
			}

			return val;
		}

		public static decimal String2Decimal(string text)
		{
			decimal val;
			try
			{
				if (String.IsNullOrEmpty(text))
					val = 0;
				else
					val = decimal.Parse(text);
			}
			catch(Exception)
			{
				val = 0;
			}

			return val;
		}


		//============================================================
		/// <summary>
		/// Check int
		/// </summary>
		public static bool IsInt(string text)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				
				int.Parse(text);
			}
			catch(Exception)
			{
				return false;
			}
			
			return true;
		}
		/// <summary>
		/// Check int
		/// </summary>
		public static bool IsInt(string text, NumberStyles style)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				
				int.Parse(text, style);
			}
			catch(Exception)
			{
				return false;
			}
			
			return true;
		}
		/// <summary>
		/// check for positive int
		/// </summary>
		public static bool IsPositiveInt(string text)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				int val = int.Parse(text);
				return (val >= 0);
			}
			catch(Exception)
			{
				return false;
			}
		}
		/// <summary>
		/// check for positive int
		/// </summary>
		public static bool IsPositiveInt(string text, NumberStyles style)
		{
			try
			{
				if (String.IsNullOrEmpty(text))
					return false;
				int val = int.Parse(text, style);
				return (val >= 0);
			}
			catch(Exception)
			{
				return false;
			}
		}
		/// <summary>
		/// Parses text, if problem occurs return (int)0
		/// </summary>
		public static int String2Int(string text, NumberStyles style)
		{
			int val;
			try
			{
				// Empty or unparsable text, and values outside the int range, give 0.
				if (String.IsNullOrEmpty(text))
					val = 0;
				else
					val = int.Parse(text, style);
			}
			catch(Exception)
			{
				val = 0;
			}

			return val;
		}
		/// <summary>
		/// Parses text, if problem occurs return (int)0
		/// </summary>
		public static int String2Int(string text)
		{
			int val;
			try
			{
				if (String.IsNullOrEmpty(text))
					val = 0;
				else
					val = int.Parse(text);
			}
			catch(Exception)
			{
				val = 0;
			}

			return val;
		}

		//============================================================
		/// <summary>
		/// Prints decimal with digits after comma
		/// </summary>
		/// <param name="val">decimal to print</param>
		/// <param name="digits">digits after comma</param>
		public static string Decimal2String(decimal val, int digits)
		{
			// The current culture's format is cloned because CurrentInfo may be read-only; only
			// the decimal count is changed. Example: 3.456 with digits 2 gives "3.46", using the
			// culture's decimal separator.
			NumberFormatInfo ni = (NumberFormatInfo) NumberFormatInfo.CurrentInfo.Clone();
			ni.NumberDecimalDigits = digits;
			return val.ToString("f", ni);
		}
		#endregion

		#region wrapper for Calculate-Sheet User-Control
		/// <summary>
		/// deletes details (data fields of control) from hashtable and restores the Form to default values
		/// </summary>
		/// <param name="hashtable">hashtable with elements to change</param>
		/// <param name="ctrl">control to restore (off if hastable is empty)</param>
		/// <returns>true if anything had to be deleted and user confirms (all elements are deleted), false otherwise</returns>
		protected bool DeleteDetails(Hashtable hashtable, Control ctrl)
		{
			string sucessText, questionText;

			// With no detail entries nothing is asked or cleared and the method returns false; the
			// controls keep their current state.
			if (hashtable.Count > 0)
			{
				questionText = StringTable.GetString("msgboxDeleteDetailsQuestion");
				sucessText = StringTable.GetString("msgboxDeleteDetailsAnswer");
				DialogResult result = 
					MessageBox.Show(questionText, 
					sucessText, 
					MessageBoxButtons.YesNo, 
					MessageBoxIcon.Question);

				if (result == DialogResult.Yes)
				{
					// The table must be emptied before SetColor, which reads its Count to decide
					// between the editable and the greyed-out appearance.
					hashtable.Clear();
					SetColor(ctrl, hashtable);
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// Colors forecolor of numerical controls black if text should be shown otherwise gray, and aligns the text right/left adequately.
		/// </summary>
		/// <param name="ctrl">control to display</param>
		/// <param name="hashtable">hashtable with changed values</param>
		protected void SetColor(Control ctrl, Hashtable hashtable)
		{
			// An empty table means the value is entered by hand: black, right-aligned and
			// editable, with text that does not parse reset to "0", so the placeholder is not left
			// behind.
			if (hashtable.Count == 0)
			{
				ctrl.ForeColor = System.Drawing.Color.Black;
				if (ctrl is TextBox)
				{
					((TextBox)ctrl).TextAlign = HorizontalAlignment.Right;
					((TextBox)ctrl).ReadOnly = false;

					decimal val = new decimal(0);
					if (!decimal.TryParse(((TextBox)ctrl).Text, out val))
						((TextBox)ctrl).Text = "0";
				}
			}
			else
			{
				// A non-empty table means the value comes from details: the TextBox is made
				// read-only and shows the placeholder, and a NumericUpDown is set to zero, or to
				// its Minimum when that is above zero, so the assignment stays in range.
				ctrl.ForeColor = System.Drawing.Color.Gray;
				if (ctrl is TextBox)
				{
					((TextBox)ctrl).TextAlign = HorizontalAlignment.Left;
					((TextBox)ctrl).ReadOnly = true;
					((TextBox)ctrl).Text = StringTable.GetString("msgboxNoData");
				}
				else if (ctrl is NumericUpDown)
				{
					decimal val =  new decimal(0);
					((NumericUpDown)ctrl).Value = (val < ((NumericUpDown)ctrl).Minimum)? ((NumericUpDown)ctrl).Minimum : val;
				}
			}
		}
		/// <summary>
		/// deletes details (data fields of controls) from hashtable and restores the Form to default values
		/// </summary>
		/// <param name="hashtable">hashtable with elements to change</param>
		/// <param name="ctrl">control to restore (off if hastable is empty)</param>
		/// <param name="SecondCtrl">print values for this ctrl</param>
		/// <returns>true if anything had to be deleted and user confirms (all elements are deleted), false otherwise</returns>
		protected bool DeleteDetails(Hashtable hashtable, Control ctrl, Control SecondCtrl)
		{
			string sucessText, questionText;

			if (hashtable.Count > 0)
			{
				questionText = StringTable.GetString("msgboxDeleteDetailsQuestion");
				sucessText = StringTable.GetString("msgboxDeleteDetailsAnswer");
				DialogResult result = 
					MessageBox.Show(questionText, 
					sucessText, 
					MessageBoxButtons.YesNo, 
					MessageBoxIcon.Question);

				if (result == DialogResult.Yes)
				{
					hashtable.Clear();
					SetColor(ctrl, hashtable, SecondCtrl);
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// colors forecolor of ctrl and calls SetColor(SecondCtrl, hashtable) for a TextBox belonging to a NumericUpDown
		/// </summary>
		/// <param name="ctrl">control to display</param>
		/// <param name="hashtable">hashtable with changed values</param>
		/// <param name="SecondCtrl">control to fill with values</param>
		protected void SetColor(Control ctrl, Hashtable hashtable, Control SecondCtrl)
		{
			if (hashtable.Count == 0)
				ctrl.ForeColor = System.Drawing.Color.Black;
			else
				ctrl.ForeColor = System.Drawing.Color.Gray;

			// Only a NumericUpDown paired with a TextBox passes the state on; the TextBox then
			// gets the full treatment of the two-argument SetColor.
			if (ctrl is NumericUpDown && SecondCtrl != null && SecondCtrl is TextBox)
				SetColor(SecondCtrl, hashtable);
		}
		#endregion

		#region Event handling for Validating of numeric controls
		/// <summary>
		/// handles entering of numeric controls
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">Eventargs</param>
		protected void TextBox_Enter(object sender, System.EventArgs e)
		{
			if (sender is TextBox)
			{
				TextBox tb = (TextBox)sender;
				
				// Clears a field holding zero, or text that does not parse, when it gains focus so
				// typing starts on an empty box; read-only placeholder fields are left alone.
				if (String2Decimal(tb.Text, System.Globalization.NumberStyles.Any) == 0 && !tb.ReadOnly)
					tb.Text = "";
			}
		}
		/// <summary>
		/// Enables editing of numeric textboxes
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">Eventargs</param>
		protected void DocDataControl_KeyPress(object sender, KeyPressEventArgs e)
		{
			char c = e.KeyChar;
			decimal val = new decimal(0);
			// Lets through only single digits, comma, point, Backspace and the control characters
			// 3, 24 and 22 (Ctrl+C, Ctrl+X, Ctrl+V); any other key press is swallowed. A minus
			// sign is never accepted, so negatives cannot be typed.
			if (!(Decimal.TryParse(c.ToString(), out val) || e.KeyChar == ',' || e.KeyChar == '.' ||
				e.KeyChar == Convert.ToChar(Keys.Back) || e.KeyChar == Convert.ToChar(3) ||
				e.KeyChar == Convert.ToChar(24) || e.KeyChar == Convert.ToChar(22)))
			{
				e.Handled = true;
			}
		}
		/// <summary>
		/// Validates CurrencyTextBoxes with maximum 2 digits after comma
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">CancelEventArgs</param>
		protected void CurrencyTB_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (sender is TextBox)
			{
				TextBox tb = (TextBox)sender;
				decimal val;

				// A field showing the "no data" placeholder is read-only detail output; returning
				// early keeps that text from being parsed and replaced with zero.
				if (tb.Text.Equals(StringTable.GetString("msgboxNoData")))
					return;

				// Negative, empty or unparsable input is reset to zero formatted with two
				// decimals, e.g. "0.00" under a culture using a point.
				if (!IsPositiveDecimal(tb.Text, System.Globalization.NumberStyles.Currency))
				{
					tb.Text = Decimal2String(new decimal(0), 2);
					return;
				}

				val = String2Decimal(tb.Text, System.Globalization.NumberStyles.Currency);

				// Keeps only the remainder below 10^12, so an oversized entry wraps instead of
				// being rejected; e.g. 1234567890123.45 becomes 234567890123.45. Zero and the sign
				// are unaffected because negatives were already replaced above.
				val = val % 1000000000000;
				tb.Text = Decimal2String(val, 2);
			}
		}
		/// <summary>
		/// Validates TextBoxes for decimals
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">CancelEventArgs</param>
		protected void DecimalTB_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			decimal val;
			TextBox tb;

			if (sender is TextBox)
			{
				tb = (TextBox)sender;

				if (tb.Text.Equals(StringTable.GetString("msgboxNoData")))
					return;

				// Unlike the currency handler, the zero written here uses the plain decimal
				// ToString, so no decimal digits are forced.
				if (tb.Text == "" || !IsPositiveDecimal(tb.Text, System.Globalization.NumberStyles.Any))
				{
					tb.Text = new decimal(0).ToString();
					return;
				}

				val = String2Decimal(tb.Text, System.Globalization.NumberStyles.Any);

				// Same 10^12 remainder as the currency handler; the result is printed with
				// ToString(), so it keeps the typed scale rather than a fixed number of decimals.
				val = val % 1000000000000;
				tb.Text = val.ToString();
			}
		}
		/// <summary>
		/// Validates TextBoxes for decimal without digits after comma
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">CancelEventArgs</param>
		protected void DecimalTB_Validating_OhneNachkomma(object sender, System.ComponentModel.CancelEventArgs e)
		{
			decimal val;
			TextBox tb;

			if (sender is TextBox)
			{
				tb = (TextBox)sender;

				if (tb.Text.Equals(StringTable.GetString("msgboxNoData")))
					return;

				if (tb.Text == "" || !IsPositiveDecimal(tb.Text, System.Globalization.NumberStyles.Any))
				{
					tb.Text = new decimal(0).ToString();
					return;
				}

				val = String2Decimal(tb.Text, System.Globalization.NumberStyles.Any);

				// Reduced modulo 10^12 before rounding; Decimal2String with 0 digits then rounds,
				// e.g. 12.6 is shown as 13.
				val = val % 1000000000000;
				tb.Text = Decimal2String(val, 0);
			}
		}
		/// <summary>
		/// Validates IntegerTextBoxes
		/// </summary>
		/// <param name="sender">sender of event</param>
		/// <param name="e">CancelEventArgs</param>
		protected void IntTB_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			TextBox tb;

			if (sender is TextBox)
			{
				tb = (TextBox)sender;

				// Empty, negative or unparsable text becomes "0"; NumberStyles.Any still rejects a
				// value with a nonzero fraction because it does not fit an int.
				if (!IsPositiveInt(tb.Text, System.Globalization.NumberStyles.Any))
					tb.Text = 0.ToString();
			}
		}
		#endregion

		protected void DocDataControl_KeyUp(object sender, KeyEventArgs e)
		{
			Control parent;
			parent = this.Parent;
			while (parent != null)
			{
				// Escape closes the nearest enclosing Form; the walk starts at the parent, so the
				// panel itself is never tested.
				if (e.KeyCode == Keys.Escape && parent is Form)
				{
					((Form) parent).Close();
					break;
				}
				parent = parent.Parent;
			}
		}
	}
}
