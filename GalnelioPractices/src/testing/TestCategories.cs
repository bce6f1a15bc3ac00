/*
 * Holds test category names as string constants; the whole text, description after the dash
 * included, is the category name, and Destroy and Fail are marked for manual runs only.
 */
namespace Galnelio.Practices.testing
{
	/// <summary>
	/// Klasse mit den Vorgaben für die Test Categorien
	/// </summary>
	public static class TestCategories
	{
		#region packages (public)

		public const string Destroy = "Destroy - Achtung, nur manuell starten!";

		public const string Fail = "Fail - Achtung, nur manuell starten!";

		public const string Architecture = "Architecture - Coderichtlinien; Ordnerstruktur; Verweise";

		public const string ContinuousIntegration = "CI - ContinuousIntegration";

		public const string Developer = "DeveloperTest - Entwicklertests";

		public const string HowTo = "HowTo - Workflows/Ablauf";

		public const string Production = "ProductionTest";

		public const string VerySlow = "VerySlow - sehr langsame Tests";

		#endregion
	}
}
