/*
 * Shows one of five overview layouts of a project inside a Windows Forms control. Each layout
 * pairs a data object, which receives the project and builds its content in GenerateOverview, with
 * a renderer from OverviewFactory that measures and paints that data. The OverviewType value picks
 * the pair. Repaint sizes the control to the chosen renderer's measured size plus the pos offset,
 * then asks for a redraw, and OnPaint draws that same pair at pos. Setting Project moves the
 * control's registration from the old project's document to the new one.
 */
using System.Text;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Data;

using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Overview;


namespace Galnelio.Wirtschaftlichkeit.Controls
{
	public class OverviewControl : DocDataControl
	{
		private Container components = null;

		/// <summary>
		/// Reference point that should be the same for all created overview controls.
		/// </summary>
		private Point pos = new Point(20,20);
		/// <summary>
		/// Starts as Medium, so a new control shows the medium layout until the property is set.
		/// </summary>
		private OverviewType type = OverviewType.Medium;

		private OverviewShort overviewShort;
		private OverviewLong overviewLong;
		private OverviewMedium overviewMedium;
		private OverviewWelroNo overviewWelroNo;
		private OverviewLorsatix overviewLorsatix;

		/// <summary>
		/// All five renderers are built with the same factory arguments; each is bound to its
		/// matching data object just before it measures or paints.
		/// </summary>
		private Overview.Overview overviewS;
		private Overview.Overview overviewL;
		private Overview.Overview overviewM;
		private Overview.Overview m_overviewLorsatix;
		private Overview.Overview m_overviewWelroNo;
		
		/// <summary>
		/// Stores current project that is presented.
		/// </summary>
		private Project project;


		public OverviewControl()
		{
			overviewShort = new OverviewShort();
			overviewLong = new OverviewLong();
			overviewMedium = new OverviewMedium();
			overviewWelroNo = new OverviewWelroNo();
			overviewLorsatix = new OverviewLorsatix();
			overviewS = OverviewFactory.CreateStdOverview(700, 100, 50);
			overviewL = OverviewFactory.CreateStdOverview(700, 100, 50);
			overviewM = OverviewFactory.CreateStdOverview(700, 100, 50);
			m_overviewLorsatix = OverviewFactory.CreateStdOverview(700, 100, 50);
			m_overviewWelroNo = OverviewFactory.CreateStdOverview(700, 100, 50);
			BackColor = Color.White;
		}

		public override string Title
		{
			get	{ return StringTable.GetString(ResourceKeys.OverviewTitle); }
		}
		public OverviewType OverviewType
		{
			get	{ return type; }
			// Setting the type resizes and redraws at once, even when the value has not changed.
			set { type = value; Repaint(); }
		}
		public Project Project
		{
			get	{ return project; }
			set
			{
				// The control is removed from the previous project's document before being added
				// to the new one, so through this setter it stays registered with at most one
				// document; a null value leaves it unregistered.
				if (project != null)
					project.Doc.RemoveControl(this);
				project = value; 
				if (project != null)
					project.Doc.AddControl(this);
				overviewShort.Project = value;
				overviewLong.Project = value;
				overviewMedium.Project = value;
				overviewLorsatix.Project = value;
				overviewWelroNo.Project = value;
				Repaint();
			}
		}
		public override DocData DocData
		{
			get { return project; }
		}

		internal Size Size	{ get { return base.Size; } }
		public override bool	HasCheck	{ get { return false; } }

		/// <summary>
		/// Nothing is written back; every call returns false.
		/// </summary>
		public override bool CommitData()
		{
			return false;
		}

		public override bool DocDataChanged(Document doc, DocData data)
		{
			// All five layouts are regenerated, not only the visible one, so changing OverviewType
			// later shows current data.
			overviewShort.GenerateOverview();
			overviewLong.GenerateOverview();
			overviewMedium.GenerateOverview();
			overviewLorsatix.GenerateOverview();
			overviewWelroNo.GenerateOverview();

			Repaint();
			return true;
		}

		private void Repaint()
		{
			Size size;
			if (type == OverviewType.Short)
			{
				overviewS.Data = overviewShort;
				size = overviewS.GetSize(this.CreateGraphics());
			}
			else if (type == OverviewType.Long)
			{
				overviewL.Data = overviewLong;
				size = overviewL.GetSize(this.CreateGraphics());
			}
			else if (type == OverviewType.Medium)
			{
				overviewM.Data = overviewMedium;
				size = overviewM.GetSize(this.CreateGraphics());
			}
			else if (type == OverviewType.Lorsatix)
			{
				m_overviewLorsatix.Data = overviewLorsatix;
				size = m_overviewLorsatix.GetSize(this.CreateGraphics());
			}
			else if (type == OverviewType.WelroNo)
			{
				m_overviewWelroNo.Data = overviewWelroNo;
				size = m_overviewWelroNo.GetSize(this.CreateGraphics());
			}
			else
			{
				// An unmatched type measures as empty, so the control shrinks to just the pos
				// offset of 20 by 20.
				size = new Size(0, 0);
			}

			// Painting starts at pos, so the offset is added to make room for the shifted content:
			// a measured 700 by 300 becomes a control of 720 by 320.
			size.Width += pos.X;

			size.Height += pos.Y;

			base.Size = size;
			this.Refresh();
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

			base.Dispose (disposing);
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);

			// Data is set again before painting, so the renderer always draws the data object of
			// the currently selected type.
			if (type == OverviewType.Short)
			{
				overviewS.Data = overviewShort;
				overviewS.Paint(e.Graphics, pos);
			}
			else if (type == OverviewType.Long)
			{
				overviewL.Data = overviewLong;
				overviewL.Paint(e.Graphics, pos);
			}
			else if (type == OverviewType.Medium)
			{
				overviewM.Data = overviewMedium;
				overviewM.Paint(e.Graphics, pos);
			}
			else if (type == OverviewType.Lorsatix)
			{
				m_overviewLorsatix.Data = overviewLorsatix;
				m_overviewLorsatix.Paint(e.Graphics, pos);
			}
			else if (type == OverviewType.WelroNo)
			{
				m_overviewWelroNo.Data = overviewWelroNo;
				m_overviewWelroNo.Paint(e.Graphics, pos);
			}
		}
	}
}
