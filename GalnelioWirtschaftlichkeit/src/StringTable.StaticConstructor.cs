/*
 * Static constructor clears the shared singleton field and gives Tabelle an empty hashtable.
 */
namespace Galnelio.Wirtschaftlichkeit
{
    public partial class StringTable
    {
        #region Sigleton and constructor
        static StringTable()
        {
            table = null;
            Tabelle = new System.Collections.Hashtable();
        }
        #endregion
    }
}
