using System.Drawing.Imaging;
using System.Windows.Forms;
using Galnelio.Wirtschaftlichkeit.Controls;
using Galnelio.Wirtschaftlichkeit.Overview;

namespace Galnelio.Wirtschaftlichkeit.Controls {
    /// <summary>
    /// Verschiedene Typen von der Übersicht.
    /// </summary>
    public enum OverviewType { Short, Long, Medium, Lorsatix, WelroNo }
}
