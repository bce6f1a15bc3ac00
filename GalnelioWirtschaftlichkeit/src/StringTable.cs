/*
 * Looks up display strings by key and writes a table's entries to a text file. GetString first
 * consults InitKlasse.dictionary, trying each configured prefix in turn. Without that dictionary
 * it falls back to a lazily built, shared StringTable instance. The instance's per-language
 * hashtables are filled by the constructor, which GetString and WriteString(int) both create on
 * demand.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Collections;
using System.Windows.Forms;

namespace Galnelio.Wirtschaftlichkeit
{
    /// <summary>
	/// angelehnt an die .net StringTable
	/// </summary>
	public partial class StringTable
	{
		/// <summary>
		/// Shared instance, created on the first GetString call that lacks InitKlasse.dictionary;
		/// WriteString(int) replaces it.
		/// </summary>
		static StringTable table;
		/// <summary>
		/// Indexed by language; GetString reads only slot 0.
		/// </summary>
		Hashtable[] strings;
        static Hashtable Tabelle;

        /// <summary>
        /// Initialisiert die Stringtable
        /// </summary>
        /// <param name="p_GetText">die Funktion GetText</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        [Obsolete("Bitte Init-Klasse und Init() verwenden", true)]
        static public void Init(delegateGetText p_GetText)
		{
		}

        /// <summary>
        /// Initialisiert die Stringtable (mit Prefix)
        /// </summary>
        /// <param name="p_GetText">die Funktion GetText</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        [Obsolete("Bitte Init-Klasse und Init() verwenden", true)]
        static public void Init(delegateGetText p_GetText, string p_prefix)
		{
		}

        /// <summary>
        /// Initialisiert die Stringtable (mit Prefix)
        /// </summary>
        /// <param name="p_GetText">die Funktion GetText</param>
        /// <param name="p_ListPrefixe">die Prefix-Elemente</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        [Obsolete("Bitte Init-Klasse und Init() verwenden", true)]
        static public void Init(delegateGetText p_GetText, List<string> p_ListPrefixe)
		{
		}
		
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public StringTable()
		{
			// With no Init object or no prefix list, five language slots are allocated and slot 0
			// is filled; otherwise setup is handed to InitErweiterungTableDE.
			if(InitKlasse.Init == null || InitKlasse.Init.GetPrefix() == null)
			{
				strings=new Hashtable[5];
				InitTableDE(0);
			}
			else
			{
				InitErweiterungTableDE(this);
			}
			
		}
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		static public string GetString(string desc)
		{   
			string val = desc;

            if (InitKlasse.dictionary != null)
            {
                // Strings returned from the dictionary skip the escape cleanup further down.
                if (InitKlasse.Init.GetPrefix() != null)
                {
                    if (InitKlasse.Init.GetPrefix().Count !=0)
                    {
                        // Each prefix is tried in order. For prefixes "A_" and "B_" and key
                        // "Save", a result equal to "A_Save" (ignoring case) counts as a miss and
                        // "B_Save" is tried. If every prefix misses, the last lookup's result is
                        // returned.
                        foreach (var item in InitKlasse.Init.GetPrefix())
                        {
                            val = InitKlasse.dictionary[String.Format("{0}{1}", item, desc)];
                            if (String.Equals(val, String.Format("{0}{1}", item, desc), StringComparison.CurrentCultureIgnoreCase) == false)
                            {
                                break;
                            }
                        }
                        
                    }
                    else
                    {
                        val = InitKlasse.dictionary[desc];
                    }
                }
                else
                {
                    val = InitKlasse.dictionary[desc];
                }
                return val;
            }

            if (table == null)
            {
                table = new StringTable();
            }
            // A missing or empty entry falls back to the key itself.
            val = (string)table.strings[0][desc];
            if (String.IsNullOrEmpty(val))
            {
                val = desc;
            }
			
            //replace CR/LF
            val = val.Replace(@"\\n","");
            val = val.Replace(@"\\t","");
            val = val.Replace(@"\n", "");
            // The "@@" marker is turned back into a tab by WriteString(int).
            val = val.Replace(@"\t", "@@");

            return val;
		}
        /// <summary>
        /// gibt den für erstellung der native Tabelle benötigten String zurück
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        static public string WriteString(string desc)
		{
            return "";
		}
        /// <summary>
        /// gibt den für erstellung der native Tabelle benötigten String zurück
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        static public string WriteString(int language)
		{
            // Builds a fresh instance, which also replaces the cached one used by GetString.
            table = new StringTable();

            // Relative path, so the file lands in the current working directory; an existing file
            // is overwritten.
            TextWriter w = new StreamWriter("tabelle.txt");

            foreach (DictionaryEntry item in table.strings[language])
            {
                string val = "";
                val = item.Value.ToString().Replace("@@", "\t");
                // Each entry is written as "#key@#value". Hashtable order is not defined, so line
                // order can vary between runs.
                w.WriteLine("#{0}@#{1}", item.Key, val);
                
            }
            w.Close();

            // The result is the file; the return value is always empty.
            return "";
		}
	}
}
