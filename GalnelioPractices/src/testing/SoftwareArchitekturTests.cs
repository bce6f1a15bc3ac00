/*
 * Checks Visual Studio project files (csproj or vbproj) against build conventions by reading each
 * one as XML with a forward-only XmlTextReader. The first check finds IntermediateOutputPath in
 * PropertyGroups that carry a Condition and compares each value with an expected path. The second
 * collects every Reference's Include, SpecificVersion and HintPath through
 * GetVerweiseInformationen and turns deviations into German message strings. Both walks use one
 * pattern: move to the root element, step over non-element nodes with Read, stop at the root's end
 * tag, and enter a nested loop when a group of interest is met. The methods share no state, and
 * each call opens and disposes its own readers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace Galnelio.Practices.testing
{
    /// <summary>
    /// Klasse zum Testen von den anzuwendenden Standards und Softwarearchitektur
    /// </summary>
    public static class SoftwareArchitekturTests
    {
        /// <summary>
        /// Testen ob der IntermediateOutputPath gesetzt ist bei allen Dateien (*.csproj || *.vbproj)
        /// </summary>
        public static Dictionary<string, Tuple<bool, int, string>> TesteIntermediateOutputPathBeiAllenVisualStudioProjektDateien(
            ICollection<string> p_VisualStudioProjektDateien, string p_IntermediateOutputPath = @"..\..\..\obj\")
        {
            // Null and empty inputs are rejected up front; an empty list would otherwise return an
            // empty dictionary, which looks the same as files with no checked setting.
            if (ReferenceEquals(null, p_VisualStudioProjektDateien))
                throw new ArgumentNullException("p_VisualStudioProjektDateien");

            if (!p_VisualStudioProjektDateien.Any())
                throw new ArgumentOutOfRangeException("p_VisualStudioProjektDateien", p_VisualStudioProjektDateien.Count(),
                                                      "p_VisualStudioProjektDateien darf nicht leer sein!");

            // Keyed by the project path as passed in; Item1 says whether the file passes, Item2
            // counts extra IntermediateOutputPath entries, and Item3 holds the message. A file
            // with no IntermediateOutputPath in any conditional PropertyGroup gets no entry, so a
            // missing setting shows as an absent key, not a failure; a path listed twice adds its
            // second read onto the first entry.
            Dictionary<string, Tuple<bool, int, string>> result = new Dictionary<string, Tuple<bool, int, string>>();

            foreach (var visualStudioProjektDatei in p_VisualStudioProjektDateien)
            {
                // The reader is disposed after each file, even when parsing throws.
                using (XmlTextReader reader = new XmlTextReader(visualStudioProjektDatei))
                {
                    // With no resolver, external DTDs and entities referenced by the project file
                    // are not fetched.
                    reader.XmlResolver = null;
                    // MoveToContent skips the XML declaration, comments and whitespace, so
                    // startElement is the root element's name.
                    reader.MoveToContent();
                    string startElement = reader.LocalName;
                    // The loop ends at the root's closing tag; every branch inside must either
                    // advance the reader or leave through break, since the condition tests the
                    // node the reader stands on.
                    while (!((reader.LocalName == startElement) && (reader.NodeType == XmlNodeType.EndElement)))
                    {
                        if (reader.NodeType != XmlNodeType.Element)
                        {
                            if (!reader.Read())
                                break;
                            continue;
                        }

                        // Only PropertyGroup is handled; any other element, the root itself on the
                        // first pass included, goes to default, where one Read steps into its
                        // children, so PropertyGroups are found at any depth.
                        switch (reader.LocalName)
                        {
                            case "PropertyGroup":
                                {
                                    if (reader.HasAttributes)
                                    {
                                        string propertyGroupCondition = reader.GetAttribute("Condition");

                                        if (!string.IsNullOrEmpty(propertyGroupCondition)) //nur die PropertyGroups mit einer Angabe einer Condition betrachten. bestimmen ob intermediateoutputpath gesetzt
                                        {
                                            string propertyGroupElement = reader.LocalName;
                                            // The nested loop starts on the PropertyGroup start
                                            // tag, which its default branch steps over, and runs
                                            // to that group's closing tag.
                                            while (!((reader.LocalName == propertyGroupElement) && (reader.NodeType == XmlNodeType.EndElement)))
                                            {
                                                if (reader.NodeType != XmlNodeType.Element)
                                                {
                                                    if (!reader.Read())
                                                        break;
                                                    continue;
                                                }

                                                switch (reader.LocalName)
                                                {
                                                    case "IntermediateOutputPath":
                                                        {
                                                            // ReadElementString returns the text and moves past
                                                            // the closing tag, so the loop resumes at the next
                                                            // sibling without another Read. The comparison below
                                                            // is an exact string match: with the default
                                                            // expected value, a path without the trailing
                                                            // backslash or with forward slashes counts as wrong.
                                                            string intermediatePath = reader.ReadElementString();
                                                            // A wrong IntermediateOutputPath keeps the file failed
                                                            // with its message; otherwise the last one found
                                                            // gives the message. Item2 counts the ones after the
                                                            // first, so Debug and Release both setting it give 1.
                                                            if (result.ContainsKey(visualStudioProjektDatei))
                                                            {
                                                                // Example: Debug sets ..\..\..\obj\ and Release sets
                                                                // bin\obj\; the first match stored (true, 0, Debug
                                                                // message), and this branch turns it into (false, 1,
                                                                // Release message).
                                                                result[visualStudioProjektDatei] =
                                                                    (intermediatePath != p_IntermediateOutputPath)
                                                                        ? new Tuple<bool, int, string>(false, result[visualStudioProjektDatei].Item2 + 1,
                                                                                                       "Das Projekt " + visualStudioProjektDatei + " mit der Konfiguration " +
                                                                                                       (propertyGroupCondition) +
                                                                                                       " hatte nicht den richtigen IntermediateOutputPath gesetzt " + p_IntermediateOutputPath + ", sondern " + intermediatePath + "!")
                                                                        : !result[visualStudioProjektDatei].Item1
                                                                        ? new Tuple<bool, int, string>(false, result[visualStudioProjektDatei].Item2 + 1, result[visualStudioProjektDatei].Item3)
                                                                        : new Tuple<bool, int, string>(true, result[visualStudioProjektDatei].Item2 + 1,
                                                                                                       "Das Projekt " + visualStudioProjektDatei + " mit der Konfiguration " +
                                                                                                       (propertyGroupCondition) + " hatte den richtigen IntermediateOutputPath gesetzt.");
                                                            }
                                                            else
                                                            {
                                                                // The first match for a file starts its counter at 0
                                                                // and puts the group's Condition text into the
                                                                // message.
                                                                result.Add(visualStudioProjektDatei, (intermediatePath != p_IntermediateOutputPath)
                                                                        ? new Tuple<bool, int, string>(false, 0,
                                                                                                       "Das Projekt " + visualStudioProjektDatei + " mit der Konfiguration " +
                                                                                                       (propertyGroupCondition) +
                                                                                                       " hatte nicht den richtigen IntermediateOutputPath gesetzt " + p_IntermediateOutputPath + ", sondern " + intermediatePath + "!")
                                                                        : new Tuple<bool, int, string>(true, 0,
                                                                                                       "Das Projekt " + visualStudioProjektDatei + " mit der Konfiguration " +
                                                                                                       (propertyGroupCondition) + " hatte den richtigen IntermediateOutputPath gesetzt."));
                                                                
                                                            }
                                                            // This break leaves only the switch; the while loop
                                                            // goes on scanning the same PropertyGroup.
                                                            break;
                                                        }
                                                    // Any other child is stepped into with one Read;
                                                    // both outcomes leave the switch and the loop
                                                    // rechecks the new node.
                                                    default:
                                                        if (!reader.Read())
                                                            break;
                                                        break;
                                                }
                                            }
                                        }
                                    }
                                    // Reached both after a scanned conditional group, with the
                                    // reader on its closing tag, and for a group without
                                    // Condition, with the reader on its start tag. In the second
                                    // case this Read enters its children, but an
                                    // IntermediateOutputPath there is never matched, since the
                                    // outer switch reacts only to PropertyGroup.
                                    reader.Read();
                                    continue;
                                }
                            default:
                                if (!reader.Read())
                                    break;
                                continue;
                        }
                        // Reached only when Read fails at end of input in the default branch; it
                        // ends the walk over this file.
                        break;
                    }
                }                
            }

            return result;
        }

        /// <summary>
        /// Testet die Verweise ob bestimmte Informationen gesetzt sind!
        /// </summary>
        public static List<string> TesteVerweiseInformationen(IEnumerable<string> p_VisualStudioProjektDateien,
            ICollection<string> p_IgnoreDlls)
        {
            // Messages are collected and returned rather than thrown, so an empty list means every
            // checked reference passed all rules.
            List<string> result = new List<string>();

            // Every project is read up front through GetVerweiseInformationen; a path listed twice
            // makes ToDictionary throw ArgumentException, since the path is the key.
            Dictionary<string, List<Tuple<string, bool?, string>>> verweiseInformationen =
                p_VisualStudioProjektDateien.ToDictionary(p_File => p_File, GetVerweiseInformationen);

            // Maps each full Include text to pairs of project path and the HintPath, possibly
            // null, that the project gives for it.
            Dictionary<string, List<Tuple<string, string>>> resultHintPath = new Dictionary<string, List<Tuple<string, string>>>();

            foreach (
                var verweiseInformation in
                    verweiseInformationen)
            {
                //Zuerst den Verweis testen 
                foreach (
                    var projektVerweisInformation in
                        verweiseInformation.Value)
                {
                    //nur Verweise pruefen, die nicht ignoriert werden
                    if (!p_IgnoreDlls.Contains(projektVerweisInformation.Item1.Split(',').First()))
                    {
                        // Only the part before the first comma is compared with p_IgnoreDlls, so
                        // an Include like "Name, Version=..." is skipped when Name alone is
                        // listed. For checked references, any comma means extra assembly name
                        // parts were written.
                        if (projektVerweisInformation.Item1.Contains(","))
                        {
                            result.Add("In der Datei " + verweiseInformation.Key + " ist der Verweis " +
                                       projektVerweisInformation.Item1 +
                                       " mit zusätzlichen Angaben zur Plattform und Versionsnummer.");
                        }

                        // A null SpecificVersion comes both from a missing element and from a
                        // value other than exactly True or False; only an explicit False passes.
                        if (!projektVerweisInformation.Item2.HasValue)
                        {
                            result.Add("In der Datei " + verweiseInformation.Key + " ist für den Verweis " +
                                       projektVerweisInformation.Item1 +
                                       " SpecificVersion nicht vorhanden.");
                        }
                        else if (projektVerweisInformation.Item2.Value)
                        {
                            result.Add("In der Datei " + verweiseInformation.Key + " ist für den Verweis " +
                                       projektVerweisInformation.Item1 +
                                       " SpecificVersion = true.");
                        }

                        // A missing HintPath gives null and an empty element gives an empty
                        // string; both are reported.
                        if(string.IsNullOrEmpty(projektVerweisInformation.Item3))
                        {
                            result.Add("In der Datei " + verweiseInformation.Key + " ist für den Verweis " +
                                       projektVerweisInformation.Item1 +
                                       " HintPath nicht vorhanden.");
                        }

                        //Zum testen das HintPath speichern
                        if(resultHintPath.ContainsKey(projektVerweisInformation.Item1))
                        {
                            // Grouping uses the full Include text, so one assembly referenced once
                            // with and once without version details lands in two groups and is not
                            // compared.
                            resultHintPath[projektVerweisInformation.Item1].Add(new Tuple<string, string>(verweiseInformation.Key, projektVerweisInformation.Item3));
                        }
                        else
                        {
                            resultHintPath.Add(projektVerweisInformation.Item1, new List<Tuple<string, string>>{new Tuple<string, string>(verweiseInformation.Key, projektVerweisInformation.Item3)});
                        }
                    }
                }
            }

            //HintPath testen, ob der Verweis immer den selben HintPath hat!
            result.AddRange(resultHintPath.Where(p_resultHintPath => p_resultHintPath.Value.Select(p_ => p_.Item2).Distinct().Count() > 1).Select(hintpath => "In den Dateien (" + string.Join(",", hintpath.Value.Select(p_ => p_.Item1)) + ") hat der Verweis " + hintpath.Key + " unterschiedliche Werte beim HintPath (" + string.Join(",", hintpath.Value.Select(p_ => p_.Item2)) + ")."));

            // The HintPath comparison above flags a reference whose values differ across files;
            // Distinct is case-sensitive and treats null as a value of its own, so a file omitting
            // the HintPath differs from one setting it. Example: A.csproj with ..\lib\X.dll and
            // B.csproj with ..\..\lib\X.dll give two distinct values and one message naming both
            // files.
            return result;
        }

        /// <summary>
        /// Liste von Verweisen nach vbproj oder csproj Datei!
        /// </summary>
        private static List<Tuple<string, bool?, string>> GetVerweiseInformationen(string p_VisualStudioProjektDatei)
        {
            // Each tuple is (Include, SpecificVersion, HintPath) for one Reference element, in
            // document order; Include is empty when the attribute is missing or empty, and the
            // other two stay null when their elements are absent.
            List<Tuple<string, bool?, string>> result = new List<Tuple<string, bool?, string>>();

            using (XmlTextReader reader = new XmlTextReader(p_VisualStudioProjektDatei))
            {
                // As in the first check, no external resources are resolved and the walk stays
                // between the root's start and end tags.
                reader.XmlResolver = null;
                reader.MoveToContent();
                string startElement = reader.LocalName;
                while (!((reader.LocalName == startElement) && (reader.NodeType == XmlNodeType.EndElement)))
                {
                    if (reader.NodeType != XmlNodeType.Element)
                    {
                        if (!reader.Read())
                            break;
                        continue;
                    }

                    // ItemGroups are found at any depth, because other elements are entered with a
                    // single Read in the default branch.
                    switch (reader.LocalName)
                    {
                        case "ItemGroup":
                            {
                                string itemGroupElement = reader.LocalName;
                                // Inside an ItemGroup only elements named exactly Reference are
                                // collected; ProjectReference, Compile and other items fall to
                                // default and are stepped through.
                                while (!((reader.LocalName == itemGroupElement) && (reader.NodeType == XmlNodeType.EndElement)))
                                {
                                    if (reader.NodeType != XmlNodeType.Element)
                                    {
                                        if (!reader.Read())
                                            break;
                                        continue;
                                    }

                                    switch (reader.LocalName)
                                    {
                                        case "Reference":
                                            string reference = "";
                                            bool? specificVersion = null;
                                            string hintPath = null;
                                            if (reader.HasAttributes)
                                            {
                                                string include = reader.GetAttribute("Include");
                                                if (!string.IsNullOrEmpty(include))
                                                {
                                                    reference = include;
                                                }
                                            }

                                            // A self-closing Reference has no end tag, so the
                                            // child loop is skipped; without this flag it would
                                            // read on into the next Reference's children.
                                            bool isEmptyReference = reader.IsEmptyElement;
                                            string referenceElement = reader.LocalName;
                                            while (!isEmptyReference &&
                                                !((reader.LocalName == referenceElement) &&
                                                  (reader.NodeType == XmlNodeType.EndElement)))
                                            {
                                                if (reader.NodeType != XmlNodeType.Element)
                                                {
                                                    if (!reader.Read())
                                                        break;
                                                    continue;
                                                }

                                                switch (reader.LocalName)
                                                {
                                                    case "SpecificVersion":
                                                        // ReadElementString already moves past the element,
                                                        // so the case ends with continue instead of another
                                                        // Read. Only the exact texts False and True are
                                                        // recognised; lowercase false or any other value
                                                        // leaves null, which the caller reports as missing.
                                                        string specificVersionWert = reader.ReadElementString();
                                                        switch (specificVersionWert)
                                                        {
                                                            case "False":
                                                                specificVersion = false;
                                                                break;
                                                            case "True":
                                                                specificVersion = true;
                                                                break;
                                                            default:
                                                                specificVersion = null;
                                                                break;
                                                        }
                                                        continue;
                                                    case "HintPath":
                                                        // If a Reference holds several HintPath elements,
                                                        // the last one wins.
                                                        hintPath = reader.ReadElementString();
                                                        continue;
                                                    default:
                                                        if (!reader.Read())
                                                            break;
                                                        continue;
                                                }
                                            }
                                            // A tuple is added for every Reference, including one
                                            // without Include, which then carries an empty name.
                                            result.Add(new Tuple<string,bool?, string>(reference, specificVersion, hintPath));
                                            // A self-closing Reference still holds the reader, so
                                            // one Read moves past it; a non-empty one ends on its
                                            // closing tag, which the next pass steps over as a
                                            // non-element node.
                                            if (isEmptyReference)
                                                reader.Read();
                                            break;
                                        default:
                                            if (!reader.Read())
                                                break;
                                            continue;
                                    }
                                }
                                // Steps off the ItemGroup's closing tag before the outer loop
                                // resumes.
                                reader.Read();
                                continue;
                            }
                        default:
                            if (!reader.Read())
                                break;
                            continue;
                    }
                    // Reached only when Read fails at end of input in the default branch.
                    break;
                }
            }

            return result;
        }
    }
}
