using System.Drawing;
using System.Windows.Forms;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class FrmBaseTests
    {
        private class FrmKonditionen : FrmBase
        {
            public int Gespeichert;

            public FrmKonditionen()
            {
                this.Name = "FrmKonditionen";
                this.RememberPosition = true;
                this.RememberSize = true;
            }

            protected override void Speichern()
            {
                this.Gespeichert++;
            }
        }

        [Fact]
        public void Buttons_SaveApplyAndCancel_AndTheFormReopensWhereItWasLeft()
        {
            using (var form = new FrmKonditionen())
            {
                form.Show();
                form.Bounds = new Rectangle(120, 90, 500, 400);
                ((Button)form.Controls["BtnUebernehmen"]).PerformClick();
                Assert.True(form.Visible);
                ((Button)form.Controls["BtnSpeichern"]).PerformClick();
                Assert.Equal(2, form.Gespeichert);
                Assert.Equal(DialogResult.OK, form.DialogResult);
            }

            using (var form = new FrmKonditionen())
            {
                form.Show();
                Assert.Equal(new Rectangle(120, 90, 500, 400), form.Bounds);
                ((Button)form.Controls["BtnAbbrechen"]).PerformClick();
                Assert.Equal(0, form.Gespeichert);
                Assert.Equal(DialogResult.Cancel, form.DialogResult);
            }
        }
    }
}
