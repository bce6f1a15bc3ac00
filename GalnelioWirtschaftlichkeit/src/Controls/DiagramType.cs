/*
 * Lists the eight chart kinds a diagram view can show; declaration order gives each member its
 * int, from LiquidityDiagram as 0 upward.
 */
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.Diagram;
using System.Drawing.Imaging;

namespace Galnelio.Wirtschaftlichkeit.Controls {
    /// <summary>
    /// Diagramme
    /// </summary>
    public enum DiagramType {
        LiquidityDiagram,
        CashFlowDiagram,
        FixedCapitalDiagram,
        CreditDiagram,
        TaxDiagram,
        DepreciationDiagram,
        DirektverbrauchDiagram,
        EinsparungDiagram
    }
}
