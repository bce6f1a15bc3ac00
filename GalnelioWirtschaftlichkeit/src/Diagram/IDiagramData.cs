/*
 * Defines what a chart needs: titles, a count of x positions, and values for blocks, for lines on
 * the left scale and for lines on a second, right-hand scale, each fetched by series index and x
 * position.
 */
namespace Galnelio.Wirtschaftlichkeit.Diagram {
    public enum Axis {
        XAxis,
        YAxis,
        YAxisRight
    }

    public interface IDiagramData {
        string Title { get; }
        string Info { get; }
        string TitleXAxis { get; }
        string TitleYAxis { get; }
        int XCount { get; }
        int LineCount { get; }
        int BlockCount { get; }
        int LineCountZweiteSkala { get; }

        string GetXTitle(int xValue);
        decimal GetBlockData(int block, int xValue);
        string GetBlockTitle(int block);
        decimal GetLineData(int line, int xValue);
        string GetLineTitle(int line);
        decimal GetLineDataZweiteSkala(int line, int xValue);
        string GetLineTitleZweiteSkala(int line);

        bool BloeckeNebeneinanderZeichnen { get; }
    }
}
