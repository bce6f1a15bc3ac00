using System.Text;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
  /// <summary>
  /// Chart data for one credit of the project: three stacked blocks per year plus one line for the
  /// remaining debt.
  /// </summary>
  public class CreditDiagram : ProjectDiagramData
  {
    /// <summary>
    /// Gibt den zu verwendenden Kredit an
    /// </summary>
    private int creditNum;
    /// <summary>
    /// Selects which of the project's credits every query below reads; all values and the title
    /// follow this index.
    /// </summary>
    public int CreditNum
    {
      get { return creditNum; }
      set { creditNum = value; }
    }


    public CreditDiagram()
      : base()
    {
    }



    /// <summary>
    /// Bezeichnung des Diagramms
    /// </summary>
    public override string Title
    {
      get {
        // Without a project there is no credit to name, so the chart gets an empty title instead
        // of failing.
        if (Project == null)
          return "";

        return this.Project.GetCreditName(this.creditNum);
      }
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
      // False keeps the three blocks stacked, so their height per year adds up savings, repayment
      // and interest.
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
      get { return 3; }
    }

    /// <summary>
    /// Daten eines Blockes im Diagramm abfragen
    /// </summary>
    /// <param name="block">Blocknummer</param>
    /// <param name="xValue">X-Wert im Diagramm (genau genommen der Monat und das Jahr, an der ein Speicherpunkt erreicht wurde)</param>
    /// <returns></returns>
    public override decimal GetBlockData(int block, int xValue)
    {
      // The year is derived before the checks below, so GetYear runs even when no project is set.
      int year = this.GetYear(xValue);

      if (Project == null)
        return new decimal(0);

      // Zero and negative x positions always yield zero blocks, while the residual-debt line has
      // no such guard.
      if (xValue <= 0)
        return new decimal(0);

      // Block numbers must stay in step with GetBlockTitle and with BlockCount of 3; other numbers
      // yield zero.
      switch (block)
      {
        case 0: return this.Project.BausparerAnsparung(this.creditNum, year);
        case 1: return this.Project.CreditAmortisation(this.creditNum, year);
        case 2: return this.Project.CreditInterest(this.creditNum, year);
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
        case 0: return StringTable.GetString(13948); /*"Bausparer"*/
        case 1: return StringTable.GetString(13998) /*"Tilgung"*/;
        case 2: return StringTable.GetString(14054) /*"Zinsen"*/;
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

      // Only line 0 exists, matching LineCount of 1; any other line returns zero.
      if (line == 0)
      {
        int year = this.GetYear(xValue);

        return 
          this.Project.CreditResidualDebt(this.creditNum, year);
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
      if(line == 0)
        return StringTable.GetString(14102)/* "Restschuld" */;
      return "";
    }

    /// <summary>
    /// LineCountZweiteSkala is 0, so the second scale has no data or titles.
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
