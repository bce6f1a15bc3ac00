using System.Text;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
  /// <summary>
  /// Chart data for the project's depreciation: regular and special depreciation as stacked blocks
  /// per year, with one line from ResidualValue.
  /// </summary>
  public class DepreciationDiagram : ProjectDiagramData
  {

    public DepreciationDiagram()
      : base()
    {
    }


    /// <summary>
    /// Bezeichnung des Diagrammes
    /// </summary>
    public override string Title
    {
      get { return StringTable.GetString(14158) /* "Abschreibung" */; }
    }

    /// <summary>
    /// Bezeichnung der X-Achse
    /// </summary>
    public override string TitleXAxis
    {
      get { return StringTable.GetString(2148)/* "Jahre" */; }
    }

    /// <summary>
    /// Bezeichnung der Y-Achse
    /// </summary>
    public override string TitleYAxis
    {
      get { return StringTable.GetString(13662)/* "Währung" */; }
    }

    /// <summary>
    /// Flag, ob Blöcke nebeneinander gezeichnet werden sollen.
    /// </summary>
    public override bool BloeckeNebeneinanderZeichnen
    {
      // Stacking shows the total depreciation of a year as the combined height of both blocks.
      get { return false; }
    }

    /// <summary>
    /// Anzahl der Linien im Diagramm
    /// </summary>
    public override int LineCount
    {
      get { return 1; }
    }

    public override int LineCountZweiteSkala
    {
      get { return 0; }
    }

    /// <summary>
    /// Anzahl der Blöcke im Diagramm
    /// </summary>
    public override int BlockCount
    {
      get { return 2; }
    }

    /// <summary>
    /// Daten eines Blockes im Diagramm abfragen
    /// </summary>
    /// <param name="block">Blocknummer</param>
    /// <param name="xValue">X-Wert im Diagramm (genau genommen der Monat und das Jahr, an der ein Speicherpunkt erreicht wurde)</param>
    /// <returns></returns>
    public override decimal GetBlockData(int block, int xValue)
    {
      // Unlike the credit chart, there is no guard for x positions of zero or below; the year from
      // GetYear goes straight to the project.
      int year = this.GetYear(xValue);

      if (Project == null)
        return new decimal(0);

      // Block 0 is regular and block 1 special depreciation, matching GetBlockTitle and BlockCount
      // of 2; other numbers yield zero.
      switch (block)
      {
        case 0: return this.Project.Depreciation(year);
        case 1: return this.Project.SpecialDepreciation(year);
      }

      return new decimal(0);
    }

    /// <summary>
    /// Bezeichnung eines Blockes im Diagramm abfragen
    /// </summary>
    /// <param name="block">Nummer des Blockes</param>
    /// <returns></returns>
    public override string GetBlockTitle(int block)
    {
      switch (block)
      {
        case 0: return StringTable.GetString(14212) /* "Normale Abschreibung" */;
        case 1: return StringTable.GetString(14280) /* "Sonderabschreibung" */;
      }

      return "";
    }

    /// <summary>
    /// Daten einer Linie im Diagramm abfragen
    /// </summary>
    /// <param name="line">Linie, deren Daten abgefragt werden sollen</param>
    /// <param name="xValue">X-Wert im Diagramm (genau genommen der Monat und das Jahr, an der ein Speicherpunkt erreicht wurde)</param>
    /// <returns></returns>
    public override decimal GetLineData(int line, int xValue)
    {
      if (Project == null)
        return new decimal(0);

      // Only line 0 exists, matching LineCount of 1; other lines return zero.
      if (line == 0)
      {
        int year = this.GetYear(xValue);

        return this.Project.ResidualValue(year);
      }

      return new decimal(0);
    }

    /// <summary>
    /// Bezeichnung einer Linie im Diagramm abfragen
    /// </summary>
    /// <param name="line">Nummer der Linie</param>
    /// <returns></returns>
    public override string GetLineTitle(int line)
    {
      // The title string is shown over the values from ResidualValue.
      if (line == 0)
        return StringTable.GetString(14346) /* "Abgeschriebener Anteil" */;
      return "";
    }

    /// <summary>
    /// LineCountZweiteSkala is 0, so no second-scale data or titles are supplied.
    /// </summary>
    public override decimal GetLineDataZweiteSkala(int line, int xValue)
    {
      return new decimal(0);
    }

    public override string GetLineTitleZweiteSkala(int line)
    {
      return "";
    }
  }
}
