/*
 * Reads feed-in tariff XML into an IEinspeiseverguetungsdaten object that Inject must supply
 * before Einlesen runs. Einlesen settles the revision from the root's Revision attribute or its
 * parameter, then passes the reader to one of three top-level readers. These fill the four
 * allowed-value lists and the Land list, and hand each Land down through helpers for its Jahr
 * children, plant-type entries and threshold lists. All of them share one forward-only XmlReader:
 * a helper is called on its element's start tag and, for a non-empty element, returns on that
 * element's end tag, leaving the caller to move past it. Country and plant-type names come from
 * allowed-value lists that were read earlier, so document order matters. Messages about unexpected
 * elements build up in one list that the Eingelesen event receives at the end.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Helper;
using Galnelio.Contracts.adapter;

namespace Galnelio.Wirtschaftlichkeit.adapter
{
    /// <summary>
    /// Fills an injected IEinspeiseverguetungsdaten from feed-in tariff XML, one reader per
    /// revision. Parse messages are gathered in m_Logging and handed to Eingelesen once reading
    /// ends.
    /// </summary>
    public class EinspeiseverguetungFromXml
    {
        /// <summary>
        /// Raised once at the end of every Einlesen call with the whole message list, including for
        /// an unknown revision.
        /// </summary>
        public event Action<List<string>> Eingelesen;

        /// <summary>
        /// Created once per instance and never cleared or replaced. The top-level readers append to
        /// it directly, and FillListeErlaubteWerteFromXml receives it as a parameter. The event
        /// hands out this same instance rather than a snapshot, so a listener that keeps the
        /// reference sees messages added by later calls.
        /// </summary>
        private readonly List<string> m_Logging;
        /// <summary>
        /// Null until Inject is called. The readers only append to its lists and never clear them,
        /// so a second Einlesen into the same object adds a second copy of every country and
        /// allowed value instead of replacing the first.
        /// </summary>
        private IEinspeiseverguetungsdaten m_Einspeiseverguetungsdaten;

        /// <summary>
        /// Only the message list is set up here. The target object arrives later through Inject.
        /// </summary>
        public EinspeiseverguetungFromXml()
        {
            m_Logging = new List<string>();
        }

        /// <summary>
        /// Must be called before Einlesen, because every reader method writes straight into this
        /// object.
        /// </summary>
        public void Inject(IEinspeiseverguetungsdaten p_Injection)
        {
            // Replaces any earlier target. Data already read stays in the previous object, and
            // only later calls to Einlesen write into this one.
            m_Einspeiseverguetungsdaten             =   p_Injection;
        }

        /// <summary>
        /// p_Revision picks the layout only when the root has no usable Revision attribute. The
        /// reader must be positioned at or before the root element, because MoveToContent below
        /// only moves forward to the next content node.
        /// </summary>
        public void Einlesen(System.Xml.XmlReader p_XmlReader, int p_Revision    =   0)
        {
            // The using block disposes the caller's reader when reading ends, even on an
            // exception, so a reader cannot be reused after this call.
            using (p_XmlReader)
            {
                // A revision of 0 means none was given and is read as 1.
                if (p_Revision == 0)
                    p_Revision = 1;
                // Skips non-content nodes such as comments, processing instructions and whitespace
                // so that the reader sits on the root element. The Revision lookup below and the
                // exit name that each revision reader captures both depend on this position.
                p_XmlReader.MoveToContent();
                // A Revision attribute on the root element wins over the parameter. A missing or
                // unparsable attribute gives 0 and leaves the parameter in force. For example,
                // parameter 2 with Revision="3" reads as revision 3, and parameter 0 with no
                // attribute reads as revision 1.
                int _revision = p_XmlReader.GetAttribute("Revision").XMLStringToInt32(0);
                if (_revision != 0)
                    p_Revision = _revision;
                // Any revision other than 1, 2 or 3 reads nothing, but listeners are still
                // notified below.
                switch (p_Revision)
                {
                    // Each reader starts on the root element and returns on the root's end tag or
                    // when the document runs out, so nothing after the root is read.
                    case 1:
                        ReadXmlElementeRev1(p_XmlReader);
                        break;
                    case 2:
                        ReadXmlElementeRev2(p_XmlReader);
                        break;
                    case 3:
                        ReadXmlElementeRev3(p_XmlReader);
                        break;
                }
            }
            // This runs after the reader is disposed. m_Logging is never cleared, so a second call
            // passes the messages of earlier calls along with its own.
            Eingelesen?.Invoke(m_Logging);
        }

        /// <summary>
        /// NoInlining keeps each reader method as its own stack frame.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void ReadXmlElementeRev3(XmlReader p_XmlReader)
        {
            // The root's name ends the loop. A nested element with the same name would end it
            // early at its own end tag.
            string _xmlElementLocalNameExit    =   p_XmlReader.LocalName;

            // The first pass sees the root element itself. Unless its name matches one of the
            // cases, it reaches the default branch, which logs it and steps inside, so the root's
            // name is logged on every call.
            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                // Text, whitespace, comments and end tags are stepped over. If Read returns false
                // the document has ended, and the method leaves without an end tag.
                if(p_XmlReader.NodeType != XmlNodeType.Element)
                {
                    if (!p_XmlReader.Read())
                        return;
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Land":
                        // A Land without a Key is not stored. The Read below then steps into its
                        // children, which land in the default branch and are logged one by one.
                        if (!string.IsNullOrEmpty(p_XmlReader.GetAttribute("Key")))
                        {
                            // The country name is looked up in ErlaubteWerteVonLand as it stands
                            // at this moment, so an ErlaubtewerteLand element placed after this
                            // Land in the document leaves the name unset.
                            Land _land = new Land();
                            _land.Key = p_XmlReader.GetAttribute("Key");
                            // The first allowed value with the same key supplies the name. With no
                            // match, Name keeps its default.
                            foreach (IErlaubterWert _erlaubterWert in m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand)
                            {
                                if (_erlaubterWert.Key != _land.Key)
                                    continue;
                                _land.Name = _erlaubterWert.Name;
                                break;
                            }
                            // The helper gets the plant-type allowed values so that Jahr entries
                            // can be named. The Land is added to Laender only after the helper
                            // returns, so an exception inside it leaves no partly read country
                            // behind.
                            FillLandFromXmlRev3(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, _land);
                            // Countries are stored in document order, and two Land elements with
                            // the same Key become two separate entries.
                            m_Einspeiseverguetungsdaten.Laender.Add(_land);
                        }
                        // The helper leaves the reader on the Land end tag, so this Read moves
                        // past it.
                        p_XmlReader.Read();
                        continue;
                    // No Read follows, because the helper ends on the list's end tag and the
                    // non-element branch above steps past it.
                    case "ErlaubtewerteLand":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand, m_Logging);
                        continue;
                    case "ErlaubtewerteAnlagentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteSchwellentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonSchwellentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteStartgenauigkeit":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonStartgenauigkeit, m_Logging);
                        continue;
                    default:
                        // Unknown elements are logged and entered, not skipped whole, so each of
                        // their child elements is logged as well.
                        m_Logging.Add(this.GetType() + ": " + p_XmlReader.LocalName + ":Node is not suitable for this revision" + "!");
                        p_XmlReader.Read();
                        continue;
                }
            }
        }

        /// <summary>
        /// Walks the children of one Land and adds a Jahr for each Jahr child that has a Name. It
        /// is called on the Land start tag and returns on the Land end tag, where the caller's Read
        /// takes over.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillLandFromXmlRev3(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Land p_Land)
        {
            string _xmlElementLocalNameExit =   p_XmlReader.LocalName;
            // The element must be unprefixed, because ReadStartElement checks the qualified Name
            // against the local name captured just before. It leaves the reader on the first node
            // inside the Land.
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            // With no whitespace between tags, for <Land Key="DE"><Jahr
            // Name="J"><Eigenverbrauchsquote Quote="30"/></Jahr></Land>: ReadStartElement lands on
            // Jahr, FillJahrFromXmlRev3 stops on </Jahr>, the Read in the Jahr case reaches
            // </Land>, and the name and type match here, so the loop ends.
            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                // End tags of children that were entered instead of skipped, such as those under a
                // Jahr without a Name, are stepped over here.
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                // Text and whitespace nodes are not end tags, so they reach this switch with a
                // name that matches no case and take the default branch.
                switch (p_XmlReader.LocalName)
                {
                    case "Jahr":
                        // A Jahr without a Name is entered but not stored. Its children are then
                        // skipped one by one by the default branch.
                        string _name = p_XmlReader.GetAttribute("Name");
                        if (!string.IsNullOrEmpty(_name))
                        {
                            Jahr _jahr = new Jahr();
                            _jahr.Name = _name;
                            // The helper returns on the Jahr end tag, so the Read below moves past
                            // it. The Jahr is added only once it has been read in full.
                            FillJahrFromXmlRev3(p_XmlReader, p_ListeErlaubteWerteVonAnlagentyp, _jahr);
                            // Years are kept in document order. A repeated Name gives a second
                            // Jahr instead of merging into the first.
                            p_Land.Jahre.Add(_jahr);
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        // Skips the whole subtree of any element other than Jahr.
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Reads one Jahr's children into p_Jahr, starting on the Jahr start tag and returning on
        /// its end tag. Single values such as GesetzlicheDauer and Eigenverbrauchsquote are
        /// overwritten when their element repeats, so the last one wins, while lists are appended
        /// to.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillJahrFromXmlRev3(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Jahr p_Jahr)
        {
            string _xmlElementLocalNameExit =   p_XmlReader.LocalName;
            // As with Land, ReadStartElement needs an unprefixed Jahr and moves onto its first
            // child node.
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                // Whitespace and text between children match no case and no entry key, so they
                // take the default branch.
                switch (p_XmlReader.LocalName)
                {
                    case "GesetzlicheDauer":
                        // Missing or unparsable Jahre gives 0.
                        p_Jahr.GesetzlicheDauer.Jahre = p_XmlReader.GetAttribute("Jahre").XMLStringToInt32(0);
                        // GesetzlicheDauer is dereferenced without a check, so a new Jahr must
                        // already hold an instance of it.
                        p_Jahr.GesetzlicheDauer.Startgenauigkeit = (Startgenauigkeit)Galnelio.Helper.Enum.getEnumFromName(typeof(Startgenauigkeit), p_XmlReader.GetAttribute("Startgenauigkeit"));
                        // Only the start tag is passed, so the element is expected to be empty.
                        // Any children would be met by this loop's own cases.
                        p_XmlReader.Read();
                        continue;
                    case "MaximalerProzentsatzDerFoerderung":
                        // The list is created only once, so a repeated element adds its thresholds
                        // to the same list.
                        if (p_Jahr.MaximalerProzentsatzDerFoerderung == null)
                        {
                            p_Jahr.MaximalerProzentsatzDerFoerderung = new SchwelleList();
                        }
                        if (p_XmlReader.HasAttributes)
                        {
                            // The date is read as UTC. A value XmlConvert cannot parse throws a
                            // FormatException and ends the whole read.
                            string _xmlDateTime = p_XmlReader.GetAttribute("DatumDesInkrafttretens");
                            // A blank or missing date leaves DatumDesInkrafttretens unchanged, so
                            // with a repeated element an earlier date stays in force.
                            if (!string.IsNullOrWhiteSpace(_xmlDateTime))
                            {
                                p_Jahr.MaximalerProzentsatzDerFoerderung.DatumDesInkrafttretens=XmlConvert.ToDateTime(_xmlDateTime, XmlDateTimeSerializationMode.Utc);
                            }
                        }
                        // The cast requires SchwelleList to be a List<ISchwelle>.
                        FillListeSchwellenFromXml(p_XmlReader, (List<ISchwelle>)p_Jahr.MaximalerProzentsatzDerFoerderung);
                        // FillListeSchwellenFromXml leaves the reader either on the list's end tag
                        // or, for an empty list, on the element itself. In both cases this Read
                        // moves past it.
                        p_XmlReader.Read();
                        continue;
                    case "Eigenverbrauchsquote":
                        // Missing or unparsable Quote gives 0.
                        p_Jahr.Eigenverbrauchsquote = p_XmlReader.GetAttribute("Quote").XMLStringToInt32(0);
                        // Like GesetzlicheDauer, the element is expected to be empty, and this
                        // Read only leaves its start tag.
                        p_XmlReader.Read();
                        continue;
                    case "AnlagentypenGruppen":
                        // Each attribute becomes one entry. The attribute name is the entry's key,
                        // and the attribute value is the key of its Gruppe. For example, A="B"
                        // adds an entry with Key "A" whose Gruppe has Key "B". Names come from the
                        // allowed plant-type values, so that list must be read first.
                        if (p_XmlReader.HasAttributes)
                        {
                            // MoveToNextAttribute walks the attributes in document order and
                            // returns false after the last one, so entries are added in the order
                            // the attributes are written.
                            while (p_XmlReader.MoveToNextAttribute())
                            {
                                // The object in _anlagentyp is keyed by the attribute value and
                                // becomes the Gruppe. The object in _gruppe, keyed by the
                                // attribute name, is the one the list receives.
                                Anlagentyp _anlagentyp = new Anlagentyp();
                                _anlagentyp.Key = p_XmlReader.Value;
                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _anlagentyp.Key)
                                        continue;
                                    _anlagentyp.Name = _erlaubterWert.Name;
                                    break;
                                }
                                // A new Gruppe object is made for every attribute, so two
                                // attributes with the same value give two distinct Gruppe objects
                                // with equal keys rather than one shared instance.
                                Anlagentyp _gruppe = new Anlagentyp();
                                _gruppe.Key = p_XmlReader.Name;
                                _gruppe.Gruppe = _anlagentyp;
                                // For A="B" with allowed values keyed A and B, the listed entry
                                // takes A's Name and its Gruppe takes B's Name. A key with no
                                // allowed value leaves that object's Name at its default.
                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _gruppe.Key)
                                        continue;
                                    _gruppe.Name = _erlaubterWert.Name;
                                    break;
                                }
                                // Keys are not checked for duplicates, so repeated
                                // AnlagentypenGruppen elements in one Jahr can put the same key
                                // into Anlagentypen more than once.
                                p_Jahr.Anlagentypen.Add(_gruppe);
                            }
                            // Returns from the attributes to the element so that the Read below
                            // leaves it.
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    // Must follow AnlagentypenGruppen within the same Jahr, because it only marks
                    // entries that already exist.
                    case "AnlagentypenDefaultGruppendeclaration":
                        if (p_XmlReader.HasAttributes)
                        {
                            // Here the attribute value is matched against the entry key and the
                            // attribute name against the Gruppe key, the reverse of
                            // AnlagentypenGruppen. For example, B="A" marks the entry made from
                            // A="B".
                            while (p_XmlReader.MoveToNextAttribute())
                            {
                                // Called once per attribute. Each call scans every entry of this
                                // Jahr, so one attribute marks every entry whose two keys match.
                                SetzeDefaultWertSpezifizierungDerAnlagentype(p_Jahr, p_XmlReader.Value, p_XmlReader.Name);
                            }
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        // An element named after an entry's key carries that entry's thresholds.
                        // Every entry with that key reads from the same element.
                        foreach (IAnlagentyp _anlagentyp in p_Jahr.Anlagentypen)
                        {
                            if (_anlagentyp.Key != p_XmlReader.LocalName)
                                continue;
                            // The helper starts on this element's start tag and leaves the reader
                            // on its end tag.
                            FillSchwellenVomAnlagentypFromXmlRev3(p_XmlReader, _anlagentyp);
                        }
                        // Skips elements that match no entry, including ones before
                        // AnlagentypenGruppen has been read.
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Reads the threshold lists of one plant-type entry from the element named after its key.
        /// It is called on that start tag and returns on the matching end tag, and it appends to
        /// the entry's own lists.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillSchwellenVomAnlagentypFromXmlRev3(XmlReader p_XmlReader, IAnlagentyp p_Anlagentyp)
        {
            string _xmlElementLocalNameExit     =   p_XmlReader.LocalName;
            // The entry element must be unprefixed for ReadStartElement to accept it, because the
            // qualified Name is compared with the local name.
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                // End tags of entered children are stepped over, so the loop only stops on the
                // entry element's own end tag.
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "SchwellenNetzeinspeisung":
                        // Lists are created on first use, and repeated elements add to them.
                        if (p_Anlagentyp.SchwellenNetzeinspeisung == null)
                        {
                            p_Anlagentyp.SchwellenNetzeinspeisung = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenNetzeinspeisung);
                        // Moves past the list element, whether the helper left the reader on its
                        // end tag or, for an empty list, on the element itself.
                        p_XmlReader.Read();
                        continue;
                    case "SchwellenEigenverbrauchsquoteUeberschritten":
                        if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten == null)
                        {
                            p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten);
                        p_XmlReader.Read();
                        continue;
                    case "SchwellenEigenverbrauchsquoteUnterschritten":
                        if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten == null)
                        {
                            p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten);
                        p_XmlReader.Read();
                        continue;
                    // Unknown children are skipped whole.
                    default:
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Sets DefaultInGruppe on every entry whose Key and Gruppe key both match. If nothing
        /// matches, nothing changes.
        /// </summary>
        private static void SetzeDefaultWertSpezifizierungDerAnlagentype(Jahr p_Jahr, string p_KeyAnlagentyp, string p_KeyGruppeAnlagentyp)
        {
            foreach( IAnlagentyp _anlagentyp in p_Jahr.Anlagentypen)
            {
                // Every entry built from AnlagentypenGruppen has a Gruppe, so Gruppe.Key can be
                // read here.
                if (_anlagentyp.Key != p_KeyAnlagentyp || _anlagentyp.Gruppe.Key != p_KeyGruppeAnlagentyp)
                    continue;
                // Nothing clears this flag on other entries, so several entries in the same Gruppe
                // can end up marked as default.
                _anlagentyp.DefaultInGruppe =   true;
            }
        }

        /// <summary>
        /// Revision 1 top-level reader. It reads the allowed-value lists and Land elements like
        /// revision 3, and only the chain of Land helpers differs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void ReadXmlElementeRev1(XmlReader p_XmlReader)
        {
            string _xmlElementLocalNameExit     =   p_XmlReader.LocalName;

            // As in revision 3, the root element itself reaches the switch on the first pass.
            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType != XmlNodeType.Element)
                {
                    if (!p_XmlReader.Read())
                        return;
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Land":
                        // A Land without a Key is not stored, and its children are logged one by
                        // one.
                        if (!string.IsNullOrEmpty(p_XmlReader.GetAttribute("Key")))
                        {
                            Land _land = new Land();
                            _land.Key = p_XmlReader.GetAttribute("Key");
                            // The name is found only if ErlaubtewerteLand came earlier in the
                            // document.
                            foreach (IErlaubterWert _erlaubterWert in m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand)
                            {
                                if (_erlaubterWert.Key != _land.Key)
                                    continue;
                                _land.Name = _erlaubterWert.Name;
                                break;
                            }
                            // Hands the Land to the revision 1 chain, which leaves the reader on
                            // this Land's end tag.
                            FillLandFromXmlRev1(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, _land);
                            m_Einspeiseverguetungsdaten.Laender.Add(_land);
                        }
                        p_XmlReader.Read();
                        continue;
                    case "ErlaubtewerteLand":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand, m_Logging);
                        continue;
                    case "ErlaubtewerteAnlagentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteSchwellentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonSchwellentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteStartgenauigkeit":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonStartgenauigkeit, m_Logging);
                        continue;
                    default:
                        // Entered rather than skipped, so each child is logged too.
                        m_Logging.Add(this.GetType() + ": " + p_XmlReader.LocalName + ":Node is not suitable for this revision" + "!");
                        p_XmlReader.Read();
                        continue;
                }
            }
        }

        /// <summary>
        /// Same walk as the revision 3 Land reader, but each named Jahr goes to the revision 1 Jahr
        /// reader.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillLandFromXmlRev1(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Land p_Land)
        {
            string _xmlElementLocalNameExit        =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while(p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Jahr":
                        string _name    =   p_XmlReader.GetAttribute("Name");
                        // A Jahr without a Name is not stored.
                        if (!string.IsNullOrEmpty(_name))
                        {
                            Jahr _jahr = new Jahr();
                            _jahr.Name = _name;
                            // The revision 1 Jahr reader expects the self-consumption threshold
                            // lists inside an Anlagentypen wrapper.
                            FillJahrFromXmlRev1(p_XmlReader, p_ListeErlaubteWerteVonAnlagentyp, _jahr);
                            p_Land.Jahre.Add(_jahr);
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Revision 1 Jahr reader. It has no MaximalerProzentsatzDerFoerderung case, so such an
        /// element falls to the default branch and is skipped unless an entry has that key.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillJahrFromXmlRev1(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Jahr p_Jahr)
        {
            string _xmlElementLocalNameExit =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "GesetzlicheDauer":
                        p_Jahr.GesetzlicheDauer.Jahre = p_XmlReader.GetAttribute("Jahre").XMLStringToInt32(0);
                        p_Jahr.GesetzlicheDauer.Startgenauigkeit = (Startgenauigkeit)Galnelio.Helper.Enum.getEnumFromName(typeof(Startgenauigkeit), p_XmlReader.GetAttribute("Startgenauigkeit"));
                        p_XmlReader.Read();
                        continue;
                    case "Eigenverbrauchsquote":
                        p_Jahr.Eigenverbrauchsquote = p_XmlReader.GetAttribute("Quote").XMLStringToInt32(0);
                        p_XmlReader.Read();
                        continue;
                    case "AnlagentypenGruppen":
                        if (p_XmlReader.HasAttributes)
                        {
                            // Attribute name gives the entry key, and attribute value gives its
                            // Gruppe key, as in revision 3.
                            while(p_XmlReader.MoveToNextAttribute())
                            {
                                Anlagentyp _anlagentyp  =   new Anlagentyp();
                                // The object in _anlagentyp becomes the Gruppe, and the one in
                                // _gruppe is the listed entry, as in revision 3.
                                _anlagentyp.Key         =   p_XmlReader.Value;
                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _anlagentyp.Key)
                                        continue;
                                    _anlagentyp.Name = _erlaubterWert.Name;
                                    break;
                                }
                                Anlagentyp _gruppe      =   new Anlagentyp();
                                _gruppe.Key             =   p_XmlReader.Name;
                                _gruppe.Gruppe          =   _anlagentyp;

                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _gruppe.Key)
                                        continue;
                                    _gruppe.Name = _erlaubterWert.Name;
                                    break;
                                }
                                // As in revision 3, a separate Gruppe object is made for each
                                // attribute, and duplicate keys are not checked.
                                p_Jahr.Anlagentypen.Add(_gruppe);
                            }
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    case "AnlagentypenDefaultGruppendeclaration":
                        if (p_XmlReader.HasAttributes)
                        {
                            // Value is matched against the entry key and name against the Gruppe
                            // key.
                            while (p_XmlReader.MoveToNextAttribute())
                            {
                                SetzeDefaultWertSpezifizierungDerAnlagentype(p_Jahr, p_XmlReader.Value, p_XmlReader.Name);
                            }
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        // Elements named after an entry key carry its thresholds. All others are
                        // skipped whole.
                        foreach (IAnlagentyp _anlagentyp in p_Jahr.Anlagentypen)
                        {
                            if (_anlagentyp.Key != p_XmlReader.LocalName)
                                continue;
                            // Uses the revision 1 threshold reader with its Anlagentypen wrapper.
                            FillSchwellenVomAnlagentypFromXmlRev1(p_XmlReader, _anlagentyp);
                        }
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// In revision 1 only SchwellenNetzeinspeisung sits directly under the entry element. The
        /// two self-consumption lists are nested one level deeper inside an Anlagentypen wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillSchwellenVomAnlagentypFromXmlRev1(XmlReader p_XmlReader, IAnlagentyp p_Anlagentyp)
        {
            string _xmlElementLocalNameExit     =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    // Appends to the list when the element repeats, as in the other revisions.
                    case "SchwellenNetzeinspeisung":
                        if (p_Anlagentyp.SchwellenNetzeinspeisung == null)
                        {
                            p_Anlagentyp.SchwellenNetzeinspeisung = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenNetzeinspeisung);
                        p_XmlReader.Read();
                        continue;
                    // With no whitespace, for
                    // <A><Anlagentypen><SchwellenEigenverbrauchsquoteUnterschritten>…</SchwellenEigenverbrauchsquoteUnterschritten></Anlagentypen></A>:
                    // this case enters the wrapper, the inner Read passes the list's end tag, the
                    // inner loop stops on </Anlagentypen>, and the Read after it reaches </A>,
                    // where the outer loop ends.
                    case "Anlagentypen":
                        string _xmlElementLocalNameInnerExit = p_XmlReader.LocalName;
                        // An empty wrapper holds no lists, so it is stepped over and the inner
                        // loop never starts.
                        if (p_XmlReader.IsEmptyElement)
                        {
                            p_XmlReader.Read();
                            continue;
                        }
                        // The wrapper's name bounds the inner loop the same way the outer name
                        // bounds the outer one.
                        p_XmlReader.ReadStartElement(_xmlElementLocalNameInnerExit);

                        while (p_XmlReader.LocalName != _xmlElementLocalNameInnerExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
                        {
                            if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                            {
                                p_XmlReader.Read();
                                continue;
                            }
                            switch (p_XmlReader.LocalName)
                            {
                                // Created on first use, and repeated elements add to the same
                                // list.
                                case "SchwellenEigenverbrauchsquoteUnterschritten":
                                    if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten == null)
                                    {
                                        p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten = new List<ISchwelle>();
                                    }
                                    FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten);
                                    p_XmlReader.Read();
                                    continue;
                                case "SchwellenEigenverbrauchsquoteUeberschritten":
                                    if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten == null)
                                    {
                                        p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten = new List<ISchwelle>();
                                    }
                                    FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten);
                                    p_XmlReader.Read();
                                    continue;
                                // Any other child of the wrapper, SchwellenNetzeinspeisung
                                // included, is skipped with its subtree.
                                default:
                                    p_XmlReader.ReadInnerXml();
                                    continue;
                            }
                        }
                        // Steps past the wrapper's end tag, because the inner loop stops on it.
                        p_XmlReader.Read();
                        continue;
                    default:
                        // In revision 1 the two self-consumption lists are recognised only inside
                        // the wrapper. Placed directly under the entry element, they are skipped
                        // here.
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Revision 2 top-level reader with the same layout as revisions 1 and 3. Its log text has
        /// a space after the colon, so its messages differ slightly from those of the other
        /// revisions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void ReadXmlElementeRev2(XmlReader p_XmlReader)
        {
            string _xmlElementLocalNameExit    =   p_XmlReader.LocalName;

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if(p_XmlReader.NodeType != XmlNodeType.Element)
                {
                    if (!p_XmlReader.Read())
                        return;
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Land":
                        // A Land without a Key is not stored, and its children are logged one by
                        // one.
                        if (!string.IsNullOrEmpty(p_XmlReader.GetAttribute("Key")))
                        {
                            Land _land = new Land();
                            _land.Key = p_XmlReader.GetAttribute("Key");
                            foreach (IErlaubterWert _erlaubterWert in m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand)
                            {
                                if (_erlaubterWert.Key != _land.Key)
                                    continue;
                                _land.Name = _erlaubterWert.Name;
                                break;
                            }
                            // Hands the Land to the revision 2 chain, which leaves the reader on
                            // this Land's end tag.
                            FillLandFromXmlRev2(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, _land);
                            m_Einspeiseverguetungsdaten.Laender.Add(_land);
                        }
                        p_XmlReader.Read();
                        continue;
                    case "ErlaubtewerteLand":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonLand, m_Logging);
                        continue;
                    case "ErlaubtewerteAnlagentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonAnlagentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteSchwellentyp":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonSchwellentyp, m_Logging);
                        continue;
                    case "ErlaubtewerteStartgenauigkeit":
                        FillListeErlaubteWerteFromXml(p_XmlReader, m_Einspeiseverguetungsdaten.ErlaubteWerteVonStartgenauigkeit, m_Logging);
                        continue;
                    default:
                        // Entered rather than skipped, so each child is logged too.
                        m_Logging.Add(this.GetType() + ": " + p_XmlReader.LocalName + ": Node is not suitable for this revision" + "!");
                        p_XmlReader.Read();
                        continue;
                }
            }        
        }

        /// <summary>
        /// Same walk as the other Land readers, but each named Jahr goes to the revision 2 Jahr
        /// reader.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillLandFromXmlRev2(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Land p_Land)
        {
            string _xmlElementLocalNameExit     =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Jahr":
                        string _name = p_XmlReader.GetAttribute("Name");
                        // A Jahr without a Name is not stored.
                        if (!string.IsNullOrEmpty(_name))
                        {
                            Jahr _jahr = new Jahr();
                            _jahr.Name = _name;
                            // A Jahr is added only once the revision 2 reader has returned on its
                            // end tag.
                            FillJahrFromXmlRev2(p_XmlReader, p_ListeErlaubteWerteVonAnlagentyp, _jahr);
                            p_Land.Jahre.Add(_jahr);
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        p_XmlReader.ReadInnerXml();
                        continue;
                 }
            }
        }

        /// <summary>
        /// Revision 2 Jahr reader. It matches revision 3 except that it has no
        /// MaximalerProzentsatzDerFoerderung case, so that element is skipped unless an entry has
        /// that key.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillJahrFromXmlRev2(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerteVonAnlagentyp, Jahr p_Jahr)
        {
            string _xmlElementLocalNameExit    =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "GesetzlicheDauer":
                        p_Jahr.GesetzlicheDauer.Jahre                       =   p_XmlReader.GetAttribute("Jahre").XMLStringToInt32(0);
                        p_Jahr.GesetzlicheDauer.Startgenauigkeit            =   (Startgenauigkeit)Galnelio.Helper.Enum.getEnumFromName(typeof(Startgenauigkeit), p_XmlReader.GetAttribute("Startgenauigkeit"));
                        p_XmlReader.Read();
                        continue;
                    case "Eigenverbrauchsquote":
                        p_Jahr.Eigenverbrauchsquote = p_XmlReader.GetAttribute("Quote").XMLStringToInt32(0);
                        p_XmlReader.Read();
                        continue;
                    case "AnlagentypenGruppen":
                        if (p_XmlReader.HasAttributes)
                        {
                            // Attribute name gives the entry key, and attribute value gives its
                            // Gruppe key.
                            while(p_XmlReader.MoveToNextAttribute())
                            {
                                Anlagentyp _anlagentyp  =   new Anlagentyp();
                                _anlagentyp.Key         =   p_XmlReader.Value;

                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _anlagentyp.Key)
                                        continue;
                                    _anlagentyp.Name = _erlaubterWert.Name;
                                    break;
                                }

                                Anlagentyp _gruppe      =   new Anlagentyp();
                                _gruppe.Key             =   p_XmlReader.Name;
                                _gruppe.Gruppe          =   _anlagentyp;

                                foreach (IErlaubterWert _erlaubterWert in p_ListeErlaubteWerteVonAnlagentyp)
                                {
                                    if (_erlaubterWert.Key != _gruppe.Key)
                                        continue;
                                    _gruppe.Name = _erlaubterWert.Name;
                                    break;
                                }
                                // As in the other revisions, each attribute gives a new entry and
                                // a new Gruppe, and duplicate keys are not checked.
                                p_Jahr.Anlagentypen.Add(_gruppe);
                            }
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    case "AnlagentypenDefaultGruppendeclaration":
                        if (p_XmlReader.HasAttributes)
                        {
                            // Value is matched against the entry key and name against the Gruppe
                            // key.
                            while (p_XmlReader.MoveToNextAttribute())
                            {
                                SetzeDefaultWertSpezifizierungDerAnlagentype(p_Jahr, p_XmlReader.Value, p_XmlReader.Name);
                            }
                            p_XmlReader.MoveToElement();
                        }
                        p_XmlReader.Read();
                        continue;
                    default:
                        foreach (IAnlagentyp _anlagentyp in p_Jahr.Anlagentypen)
                        {
                            if (_anlagentyp.Key != p_XmlReader.LocalName)
                                continue;
                            // Uses the revision 2 threshold reader, where all three lists sit
                            // directly under the entry element.
                            FillSchwellenVomAnlagentypFromXmlRev2(p_XmlReader, _anlagentyp);
                        }
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Same as revision 3: the three threshold lists sit directly under the entry element with
        /// no wrapper, and other children are skipped whole.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillSchwellenVomAnlagentypFromXmlRev2(XmlReader p_XmlReader, IAnlagentyp p_Anlagentyp)
        {
            string _xmlElementLocalNameExit     =   p_XmlReader.LocalName;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "SchwellenNetzeinspeisung":
                        if(p_Anlagentyp.SchwellenNetzeinspeisung == null)
                        {
                            p_Anlagentyp.SchwellenNetzeinspeisung   =   new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenNetzeinspeisung);
                        p_XmlReader.Read();
                        continue;
                    case "SchwellenEigenverbrauchsquoteUeberschritten":
                        if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten == null)
                        {
                            p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUeberschritten);
                        p_XmlReader.Read();
                        continue;
                    case "SchwellenEigenverbrauchsquoteUnterschritten":
                        if (p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten == null)
                        {
                            p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten = new List<ISchwelle>();
                        }
                        FillListeSchwellenFromXml(p_XmlReader, p_Anlagentyp.SchwellenEigenverbrauchsquoteUnterschritten);
                        p_XmlReader.Read();
                        continue;
                    default:
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Fills one allowed-value list from the ErlaubterWert children of a list element and adds
        /// any messages from the multilingual reader to p_Logging. An empty list element is stepped
        /// past here, while a non-empty one is left on its end tag for the caller's loop to pass.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillListeErlaubteWerteFromXml(XmlReader p_XmlReader, List<IErlaubterWert> p_ListeErlaubteWerte, List<string> p_Logging)
        {
            string _xmlElementLocalNameExit    =   p_XmlReader.LocalName;
            if (p_XmlReader.IsEmptyElement)
            {
                // Reads past the empty element here, because callers do not Read after this
                // helper. The non-element branch cannot do it, since the empty element is still an
                // Element node.
                p_XmlReader.Read();
                return;
            }
            // Checks that the element is unprefixed and moves onto its first child node.
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while(p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if(p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "ErlaubterWert":
                        // An entry is added even without a Key or other attributes. Repeated
                        // entries are all kept, and lookups use the first match.
                        ErlaubterWert _erlaubterWert    =   new ErlaubterWert();
                        // Attributes are walked one by one because every attribute other than Key
                        // feeds Name, not one fixed attribute.
                        if (p_XmlReader.HasAttributes)
                        {
                            while (p_XmlReader.MoveToNextAttribute())
                            {
                                // The switch uses the qualified Name, so a prefixed Key attribute
                                // goes to the default branch and is treated as a Name attribute.
                                switch (p_XmlReader.Name)
                                {
                                    case "Key":
                                        // With no Key attribute, Key keeps its default.
                                        _erlaubterWert.Key  =   p_XmlReader.GetAttribute("Key");
                                        break;
                                    // Every attribute other than Key is passed to the multilingual
                                    // reader to fill Name. Its messages are added to the shared
                                    // log.
                                    default:
                                        List<string> logging = p_XmlReader.ReadMehrsprachlichkeitFromXmlReader(_erlaubterWert.Name);
                                        if (logging.Count > 0)
                                        {
                                            p_Logging.AddRange(logging);
                                        }
                                        break;
                                }
                            }
                            // Returns from the attributes to the element so that the Read below
                            // leaves it.
                            p_XmlReader.MoveToElement();
                        }
                        // Added only after all attributes are handled, so later name lookups see a
                        // complete entry.
                        p_ListeErlaubteWerte.Add(_erlaubterWert);
                        // Only leaves the start tag. Children of an ErlaubterWert would be met by
                        // this same loop, which adds another entry for a nested ErlaubterWert and
                        // skips anything else.
                        p_XmlReader.Read();
                        continue;
                    default:
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }

        /// <summary>
        /// Appends Schwelle entries from one threshold list element to p_ListeSchwellen, which the
        /// caller must create first. Unlike FillListeErlaubteWerteFromXml, it does not move past an
        /// empty list element, and every caller follows it with a Read.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void FillListeSchwellenFromXml(XmlReader p_XmlReader, List<ISchwelle> p_ListeSchwellen)
        {
            string _xmlElementLocalNameExit    =   p_XmlReader.LocalName;
            // Returns without moving, leaving the reader on the empty element for the caller's
            // Read.
            if (p_XmlReader.IsEmptyElement)
                return;
            p_XmlReader.ReadStartElement(_xmlElementLocalNameExit);

            while (p_XmlReader.LocalName != _xmlElementLocalNameExit || p_XmlReader.NodeType != XmlNodeType.EndElement)
            {
                if (p_XmlReader.NodeType == XmlNodeType.EndElement)
                {
                    p_XmlReader.Read();
                    continue;
                }
                switch (p_XmlReader.LocalName)
                {
                    case "Schwelle":
                        // A Schwelle with no attributes is skipped. Missing Min or Max gives 0,
                        // missing Anteilig gives false, and Value and Grenze stay null when
                        // absent.
                        if (p_XmlReader.HasAttributes)
                        {
                            // Value and Grenze are stored as the raw attribute strings, with no
                            // parsing or check here. For example, <Schwelle Value="v"/> gives Min
                            // 0, Max 0, Value "v", Grenze null and Anteilig false.
                            p_ListeSchwellen.Add(new Schwelle()
                            {
                                Min = p_XmlReader.GetAttribute("Min").XMLStringToDouble(0),
                                Max = p_XmlReader.GetAttribute("Max").XMLStringToDouble(0),
                                Value = p_XmlReader.GetAttribute("Value"),
                                Grenze = p_XmlReader.GetAttribute("Grenze"),
                                Anteilig = p_XmlReader.GetAttribute("Anteilig").XMLStringToBoolean(false)
                            });
                        }
                        // Only leaves the Schwelle start tag, so the element is expected to be
                        // empty.
                        p_XmlReader.Read();
                        continue;
                    default:
                        // Children other than Schwelle are skipped with their subtrees, so nothing
                        // else inside a threshold list is read.
                        p_XmlReader.ReadInnerXml();
                        continue;
                }
            }
        }
    }
}
