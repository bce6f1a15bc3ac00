using System.Collections;

namespace Galnelio.Wirtschaftlichkeit
{
    public partial class StringTable
    {
        /// <summary>
        /// Text key of the message for an unexpected element in a document file.
        /// </summary>
        public const string DOCDATAELEM = "DOCDATAELEM";

        /// <summary>
        /// A string the code hides under an id: gives its token, it decodes nothing.
        /// </summary>
        static public string GetString(int p_Id)
        {
            return r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(p_Id);
        }

        /// <summary>
        /// The built-in table holds no texts of its own for an object's properties: they come
        /// through InitKlasse, so nothing is added here.
        /// </summary>
        static public void AddPropsTo(object p_Object)
        {
        }

        /// <summary>
        /// The built-in German table of a language slot (the texts the program adds to Tabelle).
        /// </summary>
        void InitTableDE(int p_Language)
        {
            strings[p_Language] = Tabelle;
        }

        static void InitErweiterungTableDE(StringTable p_Table)
        {
            p_Table.strings = new Hashtable[] { Tabelle };
        }
    }
}
