/*
 * Checks that a FrmBase form reopens with the bounds the last form of the same Name had when it
 * closed. FrmBase stores these in a static table keyed by Name on close and applies them on load,
 * and both flags are set so that position and size are restored.
 */
using System.Drawing;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class FrmBaseTests
    {
        private class FrmKonditionen : FrmBase
        {
            public FrmKonditionen()
            {
                this.Name = "FrmKonditionen";
                this.RememberPosition = true;
                this.RememberSize = true;
            }
        }

        [Fact]
        public void TheFormReopensWhereItWasLeft()
        {
            using (var form = new FrmKonditionen())
            {
                form.Show();
                form.Bounds = new Rectangle(120, 90, 500, 400);
                form.Close();
            }

            using (var form = new FrmKonditionen())
            {
                form.Show();
                Assert.Equal(new Rectangle(120, 90, 500, 400), form.Bounds);
                form.Close();
            }
        }
    }
}
