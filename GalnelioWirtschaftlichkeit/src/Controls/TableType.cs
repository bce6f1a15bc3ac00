/*
 * Names the three plan tables a table view can show; the trailing comma after LiquidityPlan adds
 * no fourth member.
 */
using System.Drawing.Imaging;
using System.Windows.Forms;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Table;

namespace Galnelio.Wirtschaftlichkeit.Controls {
    /// <summary>
    /// Tabellenoberflächenstypen
    /// </summary>
    public enum TableType {
        FinancePlan,
        ResultPlan,
        LiquidityPlan,
    }
}
