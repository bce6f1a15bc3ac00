using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.Table;

namespace Galnelio.Wirtschaftlichkeit
{
    public abstract class InitKlasse
    {
        /// <summary>
        /// Every construction overwrites the shared instance, so the most recently created subclass
        /// instance is the one Init returns.
        /// </summary>
        protected InitKlasse()
        {
            Init = this;
        }

        static InitKlasse s_Init;

        /// <summary>
        /// Static accessor for the single active settings object; it stays null until some subclass
        /// has been constructed.
        /// </summary>
        public static InitKlasse Init
        {
            get { return s_Init; }
            set { s_Init = value; }
        }

        /// <summary>
        /// Defaults below apply unless a subclass overrides them; only the three abstract members
        /// must be supplied.
        /// </summary>
        public virtual bool NichtgefuellteTabellenzeilenSichtbar() { return true; }

        public virtual TableColor FarbeFinanzplan() { return TableColor.Blue; }

        public virtual TableColor FarbeErfolgsrechnung() { return TableColor.Orange; }

        public virtual TableColor FarbeLiquiditaetsplan() { return TableColor.Purple; }

        public abstract string GetPfadEinspeiseverguetungsdatei();
        
        public abstract delegateGetText GetText();
        
        public abstract List<string> GetPrefix();

        static readonly TextLookup s_Dictionary = new TextLookup();

        /// <summary>
        /// The program's texts, looked up through GetText of the active subclass; null while no
        /// subclass has been created.
        /// </summary>
        public static TextLookup dictionary
        {
            get { return s_Init == null ? null : s_Dictionary; }
        }

        /// <summary>
        /// Gives the text for a key, or the key itself when the program has no text for it.
        /// </summary>
        public class TextLookup
        {
            public string this[string p_Key]
            {
                get
                {
                    string text = s_Init.GetText()(p_Key);
                    return string.IsNullOrEmpty(text) ? p_Key : text;
                }
            }
        }
    }
}
