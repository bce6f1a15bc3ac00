namespace Galnelio.Wirtschaftlichkeit.Controls
{
	public partial class DocDataControl
	{
		private void InitializeComponent()
		{
			this.SuspendLayout();
			this.Name = "DocDataControl";
			this.ResumeLayout(false);
		}
	}
}
