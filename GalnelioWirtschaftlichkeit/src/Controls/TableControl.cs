/*
 * Paints one of three year-by-year plan tables (finance, result, liquidity) for a project and
 * shows credit details in a tooltip. The Project setter hands the project to all three plan
 * objects and registers the control with the project's document, whose change notices reset the
 * year ranges. TableType picks which colored table renderer and plan data are shown. The two
 * scroll bars set the first visible row and column on the current renderer, and each change
 * repaints at once. Hovering over the first column looks up the credit behind the row under the
 * mouse, builds a multi-line tooltip and starts a chain of background workers.
 */
using System;
using System.Drawing;
using System.Data;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;

using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Table;

namespace Galnelio.Wirtschaftlichkeit.Controls
{
	public class TableControl : DocDataControl
	{
		private System.ComponentModel.Container components;
		private System.Windows.Forms.ToolTip toolTip;
		public System.Windows.Forms.ScrollBar rowSB;
		public System.Windows.Forms.ScrollBar columnSB;
		public System.Windows.Forms.Panel tablePanel;
		
		/// <summary>
		/// Fixed 17×17 size used to place the scroll bars along the right and bottom edges and to
		/// blank the corner square between them in OnPaint.
		/// </summary>
		private Size scrollBarSize = new Size(17,17);
		private global::Galnelio.Wirtschaftlichkeit.Data.Project project;
		
		private BackgroundWorker bgWorker = null;
		/// <summary>
		/// Years per table column, kept within 1..5 by the Step setter.
		/// </summary>
		private int step = 1;
		
		/// <summary>
		/// The three plan data objects are created once, each with its own color, and are reused
		/// for every project assigned later.
		/// </summary>
		private Galnelio.Wirtschaftlichkeit.Table.FinancePlan financePlan = FinanceplanFactory.CreateFinanceplan(InitKlasse.Init.FarbeFinanzplan());
        private Galnelio.Wirtschaftlichkeit.Table.ResultPlan resultPlan = ResultPlanFactory.CreateResultplan(InitKlasse.Init.FarbeErfolgsrechnung());
        private Galnelio.Wirtschaftlichkeit.Table.LiquidityPlan liquidityPlan = LiquidityPlanFactory.CreateLiquidityPlan(InitKlasse.Init.FarbeLiquiditaetsplan());
		public Galnelio.Wirtschaftlichkeit.Table.FinancePlan Financeplan
        {
            get { return financePlan; }
        }
        public Galnelio.Wirtschaftlichkeit.Table.ResultPlan ResultPlan
        {
            get { return resultPlan; }
        }
        public Galnelio.Wirtschaftlichkeit.Table.LiquidityPlan LiquidityPlan
        {
            get { return liquidityPlan; }
        }

		/// <summary>
		/// The renderer currently shown, always one of the three colored tables below. Each table
		/// keeps its own StartRow/StartColumn, so switching TableType restores that table's last
		/// scroll position.
		/// </summary>
		private Galnelio.Wirtschaftlichkeit.Table.Table table;
		private Galnelio.Wirtschaftlichkeit.Table.Table tableBlue;
		private Galnelio.Wirtschaftlichkeit.Table.Table tableOrange;
		private Galnelio.Wirtschaftlichkeit.Table.Table tablePurple;
		
		private Galnelio.Wirtschaftlichkeit.Table.ITableData tableData;
		private TableType tableType;

		private bool istDemoversion = false;
		public bool Demoversion
		{
			get { return istDemoversion; }
			set
			{
				istDemoversion = value;
				table.DemoVersion = value;
				tableBlue.DemoVersion = value;
				tableOrange.DemoVersion = value;
				tablePurple.DemoVersion = value;
			}
		}
		
		public Project Project {
			get {
				return project;
			}
			// The control is unregistered from the old project's document before the swap, so it
			// stays registered with at most one document. A null project still clears the plans
			// and refreshes the scroll bars and painting.
			set {
				if (project != null)
					project.Doc.RemoveControl(this);
				project = value;

				financePlan.Project = value;
				resultPlan.Project = value;
				liquidityPlan.Project = value;

				if (project != null) {
					financePlan.YearBegin = 0;
					// The result plan starts at year 1, while the finance and liquidity plans
					// start at year 0.
					resultPlan.YearBegin = 1;
					liquidityPlan.YearBegin = 0;

					financePlan.YearEnd = project.LastYear;
					resultPlan.YearEnd = project.LastYear;
					liquidityPlan.YearEnd = project.LastYear;

					financePlan.YearStep = step;
					resultPlan.YearStep = step;
					liquidityPlan.YearStep = step;
					
					project.Doc.AddControl(this);
				}
				SetCtrls();
				Repaint();
			}
		}

		public int Step {
			get {
				return step;
			}
			set {
				// Values outside 1..5 are ignored without a repaint; for example, Step = 0 or Step
				// = 6 leaves step unchanged.
				if (0 >= value) return;
				if (value > 5) return;

				step = value;
				
				financePlan.YearStep = step;
				liquidityPlan.YearStep = step;
				resultPlan.YearStep = step;
				
				SetCtrls();
				Repaint();
			}
		}

		public TableType TableType
		{
			get {
				return tableType;
			}
			set {
				tableType = value;
				// An enum value not listed here leaves table and tableData as they were, but
				// SetCtrls and Repaint still run.
				switch (tableType) {
					case TableType.FinancePlan:
						table = tableBlue;
						tableData = financePlan;
						break;
					case TableType.ResultPlan:
						table = tableOrange;
						tableData = resultPlan;
						break;
					case TableType.LiquidityPlan:
						table = tablePurple;
						tableData = liquidityPlan;
						break;
				}
				SetCtrls();
				Repaint();
			}
		}
		
		public override bool HasCheck {
			get {
				return false;
			}
		}
		
		/// <summary>
		/// Tooltips appear only while the mouse is inside the leftmost column. Anywhere else the
		/// tooltip is cleared and any running worker is stopped.
		/// </summary>
		private void TableControl_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
            int row = 0;
            int reloffset = 0;

            Galnelio.Wirtschaftlichkeit.Data.Credit credit = null;

            if (table.GetColumnWidth(0) <= e.X)
            {
                if (toolTip != null)
                    toolTip.SetToolTip(this, null);

                try
                {
                    if (bgWorker != null)
                    {
                        bgWorker.ReportProgress(100);
                        bgWorker.CancelAsync();
                        bgWorker.Dispose();
                    }
                    bgWorker = null;
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex.Message + " " + ex.StackTrace);
                }
                return;
            }

            // Finds the row under the mouse by adding up row heights from row 0 and then taking
            // the row before the hit. With heights of 20 and Y = 45, the hit comes at j = 2 (45 <
            // 60), so row = 1. A hit in the first row gives -1, and no hit leaves row at 0.
            int j = 0;
            while (j < tableData.Rows)
            {
                if (e.Y < (reloffset + table.GetRowHeight(j)))
                {
                    row = j - 1;
                    break;
                }

                reloffset += table.GetRowHeight(j);
                j++;
            }

            // The exact runtime type of tableData decides which plan's getToolTipCredit is asked,
            // and only the matching plan is queried.
            if (tableData.GetType() == typeof(Galnelio.Wirtschaftlichkeit.Table.FinancePlan))
                credit = financePlan.getToolTipCredit(row);
            if (tableData.GetType() == typeof(Galnelio.Wirtschaftlichkeit.Table.ResultPlan))
                credit = resultPlan.getToolTipCredit(row);
            if (tableData.GetType() == typeof(Galnelio.Wirtschaftlichkeit.Table.LiquidityPlan))
                credit = liquidityPlan.getToolTipCredit(row);

            // Without a credit or a condition there is nothing to show, so the tooltip is cleared
            // and the worker chain is stopped.
            if (credit == null || credit.Condition == null)
            {
                toolTip.SetToolTip(this, null);

                try
                {
                    if (bgWorker != null)
                    {
                        bgWorker.ReportProgress(100);
                        bgWorker.CancelAsync();
                        bgWorker.Dispose();
                        bgWorker = null;
                    }
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex.Message + " " + ex.StackTrace);
                }
                return;
            }

            string toolTipString = String.Concat(StringTable.GetString("sTab_Credit"), ": ", credit.Condition.Name, System.Environment.NewLine);

            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Credit_Payment_Variant"), ": ",
                credit.Variant.Name.Trim(), System.Environment.NewLine);

            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Credit_Interest"), ": ",
                credit.Variant.Interest.ToString("### ### ##0.00").Trim(), " ",
                StringTable.GetString("sTab_Percent"), System.Environment.NewLine);

            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Payment"), ": ",
                credit.Condition.Payout.ToString("### ### ##0.00").Trim(), " ",
                StringTable.GetString("sTab_Percent"), System.Environment.NewLine);

            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Credit_Amortisation"), ": ",
                credit.Condition.AmortisationMethod.ToString().Trim(), System.Environment.NewLine);

            // The credit year is shown one-based, so stored year 0 appears as year 1.
            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Credit_Year"), ": ",
                (credit.Year + 1).ToString().Trim(), " ",
                StringTable.GetString("sTab_Year"), System.Environment.NewLine);

            // The nominal amount is the payment divided by the payout fraction. For example, 95
            // 000 at a payout of 95 gives 100 000. The guard avoids dividing by zero when the
            // payout is 0.
            if (credit.Condition.Payout > 0)
            {
                Decimal nominal = credit.Amount / (credit.Condition.Payout / 100);

                toolTipString = String.Concat(toolTipString,
                    StringTable.GetString("sTab_Credit_Nominal"), ": ",
                    nominal.ToString("### ### ##0.00").Trim(), " ",
                    StringTable.GetString("sTab_Currency"), System.Environment.NewLine);
            }

            // The amount is cast to int before formatting, so the fraction is dropped: 1234.99
            // shows as "1 234.00".
            toolTipString = String.Concat(toolTipString,
                StringTable.GetString("sTab_Credit_Payment"), ": ",
                ((int)credit.Amount).ToString("### ### ##0.00").Trim(), " ",
                StringTable.GetString("sTab_Currency"));

            if (project != null && project.Installation != null && project.InvestmentCosts() > 0)
            {
                // The share of investment costs in percent is clamped to 0..Payout. For example,
                // 50 000 of 200 000 gives 25, and a payout of 20 caps it at 20.
                Decimal share = credit.Amount * 100 / project.InvestmentCosts();

                if (share > credit.Condition.Payout)
                    share = credit.Condition.Payout;
                else if (share < 0)
                    share = 0;

                toolTipString = String.Concat(toolTipString, System.Environment.NewLine,
                    StringTable.GetString("sTab_Credit_Share"), ": ",
                    share.ToString("### ### ##0.00").Trim(), " ",
                    StringTable.GetString("sTab_Percent"));
            }

            toolTip.UseAnimation = false;
            toolTip.UseFading = false;

            // Condition types not listed here keep whatever title the tooltip already had.
            if (credit.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
            {
                toolTip.ToolTipTitle = StringTable.GetString("sTab_BausparerInfo");
            }
            else if (credit.Condition.ConditionTyp == CreditConditionTyp.Kredit)
            {
                toolTip.ToolTipTitle = StringTable.GetString("sTab_CreditInfo");
            }
            else if (credit.Condition.ConditionTyp == CreditConditionTyp.Leasing)
            {
                toolTip.ToolTipTitle = StringTable.GetString("sTab_LeasingHeader");
            }

            // The tooltip is set and the worker restarted only when the text differs, so moving
            // within the same row does not restart the chain.
            if (toolTip.GetToolTip(this).ToString() != toolTipString.ToString())
            {
                toolTip.SetToolTip(this, toolTipString);

                try
                {
                    // Any earlier worker is cancelled and dropped; its loop and completed handler
                    // stop once the bgWorker field no longer refers to it.
                    if (bgWorker != null)
                    {
                        bgWorker.CancelAsync();
                        bgWorker.Dispose();
                        bgWorker = null;
                    }

                    bgWorker = new BackgroundWorker();
                    bgWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(bgWorker_RunWorkerCompleted);

                    bgWorker.DoWork += new DoWorkEventHandler(bgWorker_doWork);

                    bgWorker.WorkerSupportsCancellation = true;
                    bgWorker.WorkerReportsProgress = true;
                    bgWorker.RunWorkerAsync();
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex.Message + " " + ex.StackTrace);
                }
            }
		}
		
		/// <summary>
		/// Completions from a worker that has since been replaced or dropped are ignored, and so is
		/// an empty tooltip. Otherwise the same text is assigned again and a fresh worker starts,
		/// so the cycle repeats about every 1.25 s while the tooltip has text.
		/// </summary>
		private void bgWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
            if (this.toolTip == null)
                return;

            if (sender != bgWorker)
                return;

            if (string.IsNullOrEmpty(toolTip.GetToolTip(this).ToString()))
                return;

			string toolTipString = toolTip.GetToolTip(this).ToString();
            this.toolTip.SetToolTip(this, toolTipString);

            try
            {
                bgWorker = new BackgroundWorker();

                bgWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(bgWorker_RunWorkerCompleted);

                bgWorker.DoWork += new DoWorkEventHandler(bgWorker_doWork);

                bgWorker.WorkerSupportsCancellation = true;
                bgWorker.WorkerReportsProgress = true;
                bgWorker.RunWorkerAsync();
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message + " " + ex.StackTrace);
            }
		}
		
		/// <summary>
		/// Runs on a background thread: 250 sleeps of 5 ms, reporting progress 0..99 (i = 125
		/// reports 50). The loop ends early once the bgWorker field is null or points to another
		/// worker.
		/// </summary>
		private void bgWorker_doWork(object sender, DoWorkEventArgs e)
		{
            try
            {
                if (bgWorker == null)
                    return;

                bgWorker.ReportProgress(0);

                int i = 0;
                
                int len = 250;

                while (i < len)
                {
                    if (bgWorker == null)
                        return;

                    Thread.Sleep(5);

                    if (bgWorker != sender)
                        return;

                    bgWorker.ReportProgress(100 * i / len);

                    i++;
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message + " " + ex.StackTrace);
            }
		}
		
		/// <summary>
		/// Places the vertical bar on the right and the horizontal bar at the bottom, leaving a
		/// 17×17 corner free. Their ranges run from the fixed count to the total minus the fixed
		/// count; for example, 30 rows with 2 fixed give 2..28. It reads table and tableData, so
		/// these must be set first.
		/// </summary>
		private void SetCtrls()
		{
			this.SuspendLayout();

			rowSB.Location = new Point(this.Size.Width - scrollBarSize.Width, 0);
			rowSB.Size = new Size(scrollBarSize.Width, this.Size.Height - scrollBarSize.Height);
			rowSB.Minimum = tableData.FixRows;
			rowSB.Maximum = tableData.Rows - tableData.FixRows;
			rowSB.SmallChange = 1;
			rowSB.LargeChange = 2;

			// The table's start row is clamped into the bar's range before being assigned, e.g. 1
			// becomes 2 and 40 becomes 28 in the example above.
			if (table.StartRow < tableData.FixRows)
				rowSB.Value = rowSB.Minimum;
			else if (table.StartRow > rowSB.Maximum)
				rowSB.Value = rowSB.Maximum;
			else
				rowSB.Value = table.StartRow;

			columnSB.Location = new Point(0, this.Size.Height - scrollBarSize.Height);
			columnSB.Size = new Size(this.Size.Width - scrollBarSize.Width, scrollBarSize.Height);
			columnSB.Minimum = tableData.FixColumns;
			columnSB.Maximum = tableData.Columns - tableData.FixColumns;
			columnSB.SmallChange = 1;
			columnSB.LargeChange = 2;

			if (table.StartColumn < tableData.FixColumns)
				columnSB.Value = columnSB.Minimum;
			else if (table.StartColumn > columnSB.Maximum)
				columnSB.Value = columnSB.Maximum;
			else
				columnSB.Value = table.StartColumn;

			this.ResumeLayout(true);
		}

		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		/// <summary>
		/// table and tableData must be assigned before InitializeComponent2, because that method
		/// calls SetCtrls, which reads both. The finance plan is shown first.
		/// </summary>
		public TableControl()
		{
			InitializeComponent();
			tableBlue = TableFactory.CreateStandardTable(InitKlasse.Init.FarbeFinanzplan());
			tableOrange = TableFactory.CreateStandardTable(InitKlasse.Init.FarbeErfolgsrechnung());
			tablePurple = TableFactory.CreateStandardTable(InitKlasse.Init.FarbeLiquiditaetsplan());
			table = tableBlue;
			tableData = financePlan;
			InitializeComponent2();
		}

		#region Vom Designer generierter Code
		
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		#endregion
		
		#region DocDataControl Implementation

		public override string Title {
			get {
				return StringTable.GetString("Tab_Title");
			}
		}

		public override DocData DocData {
			get {
				return project;
			}
		}

		/// <summary>
		/// Resets all three plans to their full year range with a step of 1. project.LastYear is
		/// read without a null check, so this runs only while a project is set.
		/// </summary>
		public override bool DocDataChanged(Document doc, DocData data)
		{
			financePlan.YearBegin = 0;
			financePlan.YearEnd = project.LastYear;
			financePlan.YearStep = 1;

			resultPlan.YearBegin = 1;
			resultPlan.YearEnd = project.LastYear;
			resultPlan.YearStep = 1;

			liquidityPlan.YearBegin = 0;
			liquidityPlan.YearEnd = project.LastYear;
			liquidityPlan.YearStep = 1;

			SetCtrls();
			Repaint();
			return true;
		}

		public override bool CommitData()
		{
			return false;
		}
		#endregion

		#region Zweiter Konstruktor
		/// <summary>
		/// Builds the tooltip and scroll bars, switches to double-buffered user painting, and wires
		/// the scroll, resize and mouse-move handlers.
		/// </summary>
		private void InitializeComponent2()
		{
			//
			// toolTip
			//
			this.toolTip = new System.Windows.Forms.ToolTip();
			this.toolTip.ShowAlways = true;
			this.toolTip.ToolTipTitle = StringTable.GetString("sTab_CreditInfo");

			this.tablePanel = new System.Windows.Forms.Panel();
			this.rowSB = new System.Windows.Forms.VScrollBar();
			this.columnSB = new System.Windows.Forms.HScrollBar();
			//
			// TableControl
			//
			this.BackColor = System.Drawing.Color.White;

			// Full user painting with double buffering lets OnPaint draw the whole table without
			// the background being erased first.
			this.SetStyle(ControlStyles.AllPaintingInWmPaint |
				      ControlStyles.UserPaint |
				      ControlStyles.DoubleBuffer,
				      true);
			this.UpdateStyles();

			this.AutoScroll = false;
			//
			// rowSB
			//
			this.rowSB.Name = "rowSB";
			this.rowSB.ValueChanged += new System.EventHandler(this.rowSB_ValueChanged);
			//
			// columnSB
			//
			this.columnSB.Name = "columnSB";
			this.columnSB.ValueChanged += new System.EventHandler(this.columnSB_ValueChanged);

			SetCtrls();

			this.Controls.Add(this.rowSB);
			this.Controls.Add(this.columnSB);

			this.SizeChanged += new EventHandler(this.TableControl_SizeChanged);
			this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.TableControl_MouseMove);
		}
		#endregion
		
		#region Zeichnen
		/// <summary>
		/// Refresh invalidates the control and repaints it at once through OnPaint.
		/// </summary>
		private void Repaint()
		{
			Size s = table.GetSize(tableData);
			s.Width += 20;
			s.Height += 20;
			Refresh();
		}
		
		/// <summary>
		/// The table is drawn with a 10-pixel margin. The square between the two scroll bars is
		/// then filled with the background color so table content does not show there.
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			table.PaintTable(e.Graphics,
							new Point(10, 10), tableData);
							
			e.Graphics.FillRectangle(new SolidBrush(this.BackColor), this.Size.Width - scrollBarSize.Width, this.Size.Height - scrollBarSize.Height, scrollBarSize.Width, scrollBarSize.Height);
		}
		
		/// <summary>
		/// The bar's value becomes the first scrolled row of the current table.
		/// </summary>
		private void rowSB_ValueChanged(object sender, EventArgs e)
		{
			table.StartRow = rowSB.Value;
			Repaint();
		}
		
		private void columnSB_ValueChanged(object sender, EventArgs e)
		{
			table.StartColumn = columnSB.Value;
			
			Repaint();
		}
		
		/// <summary>
		/// A resize moves and resizes the scroll bars to the new edges before repainting.
		/// </summary>
		private void TableControl_SizeChanged(object sender, EventArgs e)
		{
			SetCtrls();
			
			Repaint();
		}
		#endregion
	}
}
