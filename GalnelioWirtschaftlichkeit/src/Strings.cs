/*
 * Fixed names as string fields, each one equal to its field name, plus an example project name
 * given as an instance property. Small static classes hold further constants for preview mode,
 * resources and a placeholder message.
 */
namespace Galnelio.Wirtschaftlichkeit
{
    /// <summary>
    /// Element names of the program's project file and the name of the example project.
    /// </summary>
    public class Strings
    {
        /// <summary>
        /// These are static readonly fields rather than constants, so callers read them when
        /// running instead of compiling their values in.
        /// </summary>
        public static readonly string Einspeisevergütung = "Einspeisevergütung";
        public static readonly string Autoabschreibung = "Autoabschreibung";
        public static readonly string Degressiv = "Degressiv";
        public static readonly string Keine = "Keine";
        public static readonly string Linear = "Linear";
        public static readonly string SofortigeAbschreibung = "SofortigeAbschreibung";
        public static readonly string Sonderabschreibung = "Sonderabschreibung";
        public static readonly string KaufeigenstromCent = "KaufeigenstromCent";
        public static readonly string KaufeigenstromEUR = "KaufeigenstromEUR";
        public static readonly string Betriebskosten = "Betriebskosten";
        public static readonly string Finanzierung = "Finanzierung";
        public static readonly string Projektdaten = "Projektdaten";
        public static readonly string Eigenstromnutzung = "Eigenstromnutzung";

        /// <summary>
        /// An instance property, so it can be read only through an object of this class.
        /// </summary>
        public string Demo_ExampleProject
        {
            get { return "Vorschau"; }
        }
    }

    /// <summary>
    /// The texts of the preview (demo) mode.
    /// </summary>
    public static class VorschauHelper
    {
        /// <summary>
        /// The field is typed as object, so callers must cast it to Strings before they can reach
        /// Demo_ExampleProject.
        /// </summary>
        public static readonly object Strings = new Strings();
    }

    public static class ResourceKeys
    {
        /// <summary>
        /// Constants are compiled into the code that uses them; changing a value needs that code
        /// rebuilt.
        /// </summary>
        public const string OverviewTitle = "OverviewTitle";
    }

    public static class ApplicationGlobal
    {
        public const string NotImplemented = "Not implemented";
    }
}
