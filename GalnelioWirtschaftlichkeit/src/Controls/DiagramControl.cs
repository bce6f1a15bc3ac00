/*
 * Displays one of eight diagram data sources through a single shared diagram renderer and shows a
 * tooltip with the value under the mouse. Setting Project passes it to every data source, resets
 * their year range to 0..LastYear and registers the control with the project's document, whose
 * later DocDataChanged calls reset the range and repaint. DiagramType only chooses which data
 * source is painted. Step and the year range are written to all sources, so switching type keeps
 * them. The constructor must create the sources and the diagram before InitializeComponent2, which
 * reads Size from the diagram.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Diagram;

namespace Galnelio.Wirtschaftlichkeit.Controls
{
	public class DiagramControl : Controls.DocDataControl
	{
		/// <summary>
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.Container components;

		private System.Windows.Forms.ToolTip toolTip;

		private Data.Project project;
		private LiquidityDiagram liquidityDia;
		private CashFlowDiagram cashFlowDia;
		private CreditDiagram creditDia;
		private DepreciationDiagram depreciationDia;
		private TaxDiagram taxDia;
		private FixedCapitalDiagram fixedCapDia;
		private DirektverbrauchDiagram direktVerbrDia;
		private EinsparungDiagram einsparungDia;
		private IDiagramData diagramData; 
		private Diagram.Diagram diagram;
		private DiagramType diagramType;

		/// <summary>
		/// Offset of the diagram origin inside the control, used for painting, for mouse hit
		/// testing and for the Size margins.
		/// </summary>
		private Point diaPos = new Point(25, 40);
		private bool istDemoversion;
		
		public bool Demoversion
		{
			set
			{
				istDemoversion = value;
				diagram.DemoVersion = value;
			}
			get
			{
				return istDemoversion;
			}
		}

		public Diagram.Diagram Diagram
		{
			get
			{
				return diagram;
			}
		}

		public IDiagramData DiagramData
		{
			get 
			{ 
				return diagramData; 
			}
		}

		public Data.Project Project
		{
			set
			{
				// Unregisters from the previous project's document first, so that document stops
				// notifying this control once the project is replaced.
				if(project != null)
				{
					//doc-synchronisierung
					project.Doc.RemoveControl(this);
				}

				project = value;

				liquidityDia.Project = value;
				cashFlowDia.Project = value;
				taxDia.Project = value;
				fixedCapDia.Project = value;
				creditDia.Project = value;
				depreciationDia.Project = value;
				direktVerbrDia.Project = value;
				einsparungDia.Project = value;

				if(project != null)
				{
					// Every data source shows years 0 through LastYear of the new project.
					SetYears(0, project.LastYear);

					//doc-synchronisierung
					project.Doc.AddControl(this);
				}

				Repaint();
			}
			get
			{
				return project;
			}
		}

		public int CreditNum
		{
			get
			{
				return creditDia.CreditNum;
			}
			set
			{
				creditDia.CreditNum = value;
			}
		}	

		public DiagramType DiagramType
		{
			get
			{
				return diagramType;
			}
			set
			{
				diagramType = value;

				switch(diagramType)
				{
					case DiagramType.LiquidityDiagram:
						diagramData = liquidityDia;
						break;
					case DiagramType.CashFlowDiagram:
						diagramData = cashFlowDia;
						break;
					case DiagramType.FixedCapitalDiagram:
						diagramData = fixedCapDia;
						break;
					case DiagramType.CreditDiagram:
						diagramData = creditDia;
						break;
					case DiagramType.TaxDiagram:
						diagramData = taxDia;
						break;
					case DiagramType.DepreciationDiagram:
						diagramData = depreciationDia;
						break;
					case DiagramType.DirektverbrauchDiagram:
						diagramData = direktVerbrDia;
						break;
					case DiagramType.EinsparungDiagram:
						diagramData = einsparungDia;
						break;
					// Unlisted values keep the previous data source but still store the type and
					// repaint.
					default:
						break;
				}

				Repaint();
			}
		}

		private void SetStep(int step)
		{
			liquidityDia.YearStep = step;
			cashFlowDia.YearStep = step;
			taxDia.YearStep = step;
			fixedCapDia.YearStep = step;
			creditDia.YearStep = step;
			depreciationDia.YearStep = step;
			direktVerbrDia.YearStep = step;
			einsparungDia.YearStep = step;
		}

		public int Step
		{
			get
			{
				// Reading one source is enough because SetStep writes the same value to all of
				// them.
				return liquidityDia.YearStep;
			}
			set
			{
				// Only steps 1 to 5 are accepted; for example, 0 or 6 is ignored, with no repaint.
				if(0 < value && value <= 5)
				{
					SetStep(value);
					Repaint();
				}		
			}
		}

		private void SetYears(int begin, int end)
		{
			liquidityDia.YearBegin = begin;
			liquidityDia.YearEnd = end;

			cashFlowDia.YearBegin = begin;
			cashFlowDia.YearEnd = end;

			taxDia.YearBegin = begin;
			taxDia.YearEnd = end;

			fixedCapDia.YearBegin = begin;
			fixedCapDia.YearEnd = end;

			creditDia.YearBegin = begin;
			creditDia.YearEnd = end;

			depreciationDia.YearBegin = begin;
			depreciationDia.YearEnd = end;

			direktVerbrDia.YearBegin = begin;
			direktVerbrDia.YearEnd = end;

			einsparungDia.YearBegin = begin;
			einsparungDia.YearEnd = end;
		}

		/// <summary>
		/// Hides Control.Size and returns the diagram size plus the offset and a 50 pixel margin; a
		/// 400x300 diagram gives 475x390 (400+25+50, 300+40+50).
		/// </summary>
		public new System.Drawing.Size Size
		{
			get
			{
				System.Drawing.Size size = diagram.DiagramSize;

				size.Width += diaPos.X + 50;
				size.Height += diaPos.Y + 50;

				return size;
			}
		}

		/// <summary>
		/// Bereinigen der verwendeten Ressourcen.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		public DiagramControl()
		{
			InitializeComponent();
			liquidityDia = new LiquidityDiagram();
			cashFlowDia = new CashFlowDiagram();
			creditDia = new CreditDiagram();
			depreciationDia = new DepreciationDiagram();
			taxDia = new TaxDiagram();
			fixedCapDia = new FixedCapitalDiagram();
			direktVerbrDia = new DirektverbrauchDiagram();
			einsparungDia = new EinsparungDiagram();
			diagramData = liquidityDia;
			diagram = DiagramFactory.CreateStdDiagram();
			InitializeComponent2();
		}

		#region Vom Komponenten-Designer generierter Code
		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent2()
		{
			toolTip = new System.Windows.Forms.ToolTip();

			// Reads the new Size, which depends on the diagram, so the diagram must already exist
			// here.
			base.Size = Size;

			BackColor = System.Drawing.Color.White;
            // All painting goes through OnPaint into a buffer, so the diagram is drawn in one
            // pass.
            SetStyle(System.Windows.Forms.ControlStyles.UserPaint |
					 System.Windows.Forms.ControlStyles.AllPaintingInWmPaint | 
					 System.Windows.Forms.ControlStyles.DoubleBuffer, true );
            UpdateStyles();

			MouseMove += new System.Windows.Forms.MouseEventHandler(DiagramControl_MouseMove);
		}

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}

		#endregion

		public override string Title
		{
			get
			{
				return StringTable.GetString("#0075");
			}
		}

		public override DocData DocData
		{
			get
			{
				return project;
			}
		}

		/// <summary>
		/// The project's LastYear may have changed, so the year range is rebuilt before repainting;
		/// returns true.
		/// </summary>
		public override bool DocDataChanged(Document doc, DocData data)
		{
			SetYears(0, project.LastYear);
			Repaint();

			return true;
		}

		/// <summary>
		/// Returns false without writing anything back.
		/// </summary>
		public override bool CommitData()
		{
			return false;
		}

		public override bool HasCheck
		{
			get 
			{ 
				return false; 
			}
		}
 
		private void Repaint()
		{
			// Resizes before Refresh so that a changed diagram size, such as after switching type
			// or step, is applied before the next paint.
			base.Size = Size;
			
			Refresh();	
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint (e);

			// The shared diagram draws whichever data source DiagramType last selected, placed at
			// diaPos.
			diagram.PaintDiagram(e.Graphics, diaPos, diagramData);
		}

		private void DiagramControl_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// Converts control coordinates to diagram coordinates; a mouse at (125,140) becomes
			// (100,100). A null result clears the tooltip.
			DiagramData data = diagram.GetValueAtPos(new Point(e.X - diaPos.X, e.Y - diaPos.Y));

			if(data == null)
			{
				toolTip.SetToolTip(this, null);
			}
			else
			{
				// An x value of 0 gets a fixed string instead of the data source's own x title.
				string xTitle = (data.XValue == 0)? StringTable.GetString("#0612"): diagramData.GetXTitle(data.XValue);

				// The tooltip reads "title x-title: value", with the value formatted to two
				// decimals.
				string[] text = {data.Title, " ", xTitle, ": ", Decimal2String(data.Value, 2)};

				string tipText = String.Concat(text);

				toolTip.SetToolTip(this, tipText);
			}
		}
	}
}
