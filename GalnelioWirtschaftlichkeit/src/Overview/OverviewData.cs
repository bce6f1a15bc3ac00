/*
 * An overview is split into head, main and foot sections; callers ask BlockCount for a section and
 * then fetch that section's blocks by index.
 */
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview {
    public interface IOverviewData {
        OverviewBlock GetBlock(OverviewSection section, int index);
        int BlockCount(OverviewSection section);
    }

    #region Section Container
    /// <summary>
    /// Bestandteil Übersichtsoberfläche
    /// </summary>
    public enum OverviewSection {
        Head,
        Main,
        Foot
    }
    #endregion
}
