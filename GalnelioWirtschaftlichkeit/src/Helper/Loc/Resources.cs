namespace Galnelio.Wirtschaftlichkeit.Helper.Loc.Properties
{
    /// <summary>
    /// Element names and text keys of the cost kind (KostenartTyp).
    /// </summary>
    internal static class Resources
    {
        internal static readonly string xml_Text = "Text";
        internal static readonly string xml_Art = "Art";
        internal static readonly string art_Netto = "Netto";
        internal static readonly string art_Brutto = "Brutto";
    }
}
