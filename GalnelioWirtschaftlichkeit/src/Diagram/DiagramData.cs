/*
 * Holds one fixed diagram point, a title, an integer x value and a decimal value, set only by the
 * constructor and read through getter-only properties.
 */
namespace Galnelio.Wirtschaftlichkeit.Diagram
{
  public class DiagramData
  {
    private string title;
    private int xVal;
    private decimal val;

    public string Title
    {
      get { return title; }
    }

    public int XValue
    {
      get { return xVal; }
    }

    public decimal Value
    {
      get { return val; }
    }

    public DiagramData(string title, int xValue, decimal val)
    {
      this.title = title;
      this.xVal = xValue;
      this.val = val;
    }
  }
}
