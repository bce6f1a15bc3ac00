using Galnelio.Wirtschaftlichkeit.Helper;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{

    /// <summary>
    /// Diese Klasse dient dem Serialisieren, Deserialisieren, Kopieren und Vergleichen
    /// von Daten zur Finanzierung einer Photovoltaikanlage.
    /// </summary>
    public class Finanzierung
    {
        #region Membervariablen

        private Investitionskosten m_Investitionssumme;
        private Steuer m_Steuern;

        private decimal m_Kalkulationszinsfuss;
        private decimal m_Habenzinsfuss;

        private List<Kredit> m_KreditListe;

        #endregion Membervariablen

        #region Konstruktoren & Destruktor

        /// <summary>
        /// Eine neue Instanz dieser Klasse wird erzeugt.
        /// </summary>
        public Finanzierung()
        {
            this.Investitionskosten = new Investitionskosten();
            this.Steuer = new Steuer();

            this.Kalkulationszinsfuss = 0;
            this.Habenzinsfuss = 0;

            // A null list means "no loans"; readers, writers and the calculations check for null
            // before touching it, and ReadXmlSelect creates the list only when the first loan
            // element appears.
            this.KreditListe = null;
        }

        /// <summary>
        /// Erzeugt eine Kopie der Finanzierung-Instanz
        /// </summary>
        /// <param name="p_Finanzierung">Die zu kopierende Instanz der Finanzierung.</param>
        public Finanzierung(Finanzierung p_Finanzierung)
        {
            // Throws NullReferenceException when p_Finanzierung is null; there is no null check
            // before the members are read.
            this.Investitionskosten = new Investitionskosten(p_Finanzierung.Investitionskosten);
            this.Steuer = new Steuer(p_Finanzierung.Steuer);

            this.Kalkulationszinsfuss = p_Finanzierung.Kalkulationszinsfuss;
            this.Habenzinsfuss = p_Finanzierung.Habenzinsfuss;

            // The copy gets its own list instance, so adding or removing loans on either object
            // does not affect the other; the loan objects themselves are still shared, whereas the
            // investment costs and tax settings are copied into new instances.
            this.KreditListe = p_Finanzierung.KreditListe == null ? null : new List<Kredit>(p_Finanzierung.KreditListe);
        }

        /// <summary>
        /// Erzeugt eine Instanz der Klasse Finanzierung
        /// </summary>
        /// <param name="p_Investitionskosten">Die Investitionskosten.</param>
        /// <param name="p_Umsatzsteuersatz">Die Steuereinstellungen.</param>
        /// <param name="p_Kalkulationszinsfuss">Der Zinssatz für Kalkulationen.</param>
        /// <param name="p_Habenzinsfuss">Der Zinssatz für Haben.</param>
        /// <param name="p_KreditListe">Die Liste der Kredite.</param>
        public Finanzierung(
            Investitionskosten p_Investitionskosten,
            Steuer p_Umsatzsteuersatz,
            decimal p_Kalkulationszinsfuss,
            decimal p_Habenzinsfuss,
            List<Kredit> p_KreditListe)
        {
            // Unlike the copy constructor, these references are stored as passed, so the caller
            // keeps sharing the Investitionskosten, Steuer and list objects.
            this.Investitionskosten = p_Investitionskosten;
            this.Steuer = p_Umsatzsteuersatz;

            this.Kalkulationszinsfuss = p_Kalkulationszinsfuss;
            this.Habenzinsfuss = p_Habenzinsfuss;

            this.KreditListe = p_KreditListe;
        }

        #endregion Konstruktoren & Destruktor

        #region Serialisierung

        /// <summary>
        /// Generiert eine Instanz der Klasse aus der übergebenen XML-Datei.
        /// </summary>
        /// <param name="reader">Die XML-Datei.</param>
        public void ReadXml(XmlReader reader)
        {
            string elementName;

            // Any exception while reading is swallowed, so a malformed document leaves this
            // instance partly filled with whatever was read before the failure, and the caller
            // gets no signal.
            try
            {
                // A self-closing element such as <Finanzierung/> has no end tag, so the loop below
                // would never find one; consuming it here leaves every member at its prior value.
                if (reader.IsEmptyElement)
                {
                    reader.ReadElementString();
                    return;
                }

                elementName = reader.LocalName;

                reader.ReadStartElement(elementName);

                // The loop ends only on the end tag of the element that was opened, so nested
                // elements with other names do not stop it early. The single & evaluates both
                // sides, which is harmless here because neither side has side effects.
                while (!((reader.LocalName == elementName) & (reader.NodeType == XmlNodeType.EndElement)))
                {
                    // Whitespace, comments and text between child elements are skipped one node at
                    // a time; if the stream ends first, the method returns without reading an end
                    // element.
                    if (reader.NodeType != XmlNodeType.Element)
                    {
                        if (!reader.Read())
                            return;

                        continue;
                    }

                    if (ReadXmlSelect(reader))
                        continue;

                    // Unknown child elements are consumed whole so that reading continues with the
                    // next sibling instead of looping forever on the same node.
                    reader.ReadInnerXml(); // reader wird auf Tag hinter dem Element gesetzt.
                }

                reader.ReadEndElement(); // reader wird auf EndElement hinter dem Element gesetzt.

            }
            catch (Exception)
            { 
            }
        }

        /// <summary>
        /// Generiert eine Instanz der Klasse aus der übergebenen XML-Datei.
        /// </summary>
        /// <param name="reader">Die XML-Datei.</param>
        /// <returns>true, wenn Vorgang erfolgreich, false wenn nicht</returns>
        public bool ReadXmlSelect(XmlReader reader)
        {
            switch (reader.LocalName)
            {
                #region Investitionskosten

                // This branch replaces the costs and hands the current element to ReadXmlSelect
                // rather than ReadXml, so only a single known child tag is read, unlike the
                // "Kosten" branch, which reads the whole container.
                case "Investitionskosten":
                    this.Investitionskosten = new Investitionskosten();
                    this.Investitionskosten.ReadXmlSelect(reader);

                    break;

                case "Kosten":
                    this.Investitionskosten = new Investitionskosten();
                    this.Investitionskosten.ReadXml(reader);

                    break;

                // Both tag names map to the same property, so documents using either spelling load
                // the calculation rate.
                case "Kalkulationszinsfuss":
                case "Kalkulationszins":
                    Kalkulationszinsfuss = XML.ToDecimal(reader.ReadElementString());

                    break;

                case "Habenzinsfuss":
                    Habenzinsfuss = XML.ToDecimal(reader.ReadElementString());

                    break;
                #endregion Investitionskosten

                #region Umsatzsteuer
                case "Steuer":
                    this.Steuer = new Steuer();
                    this.Steuer.ReadXml(reader);

                    break;
                #endregion Umsatzsteuer

                #region Kredite

                // Every loan element is appended, so reading twice into the same instance without
                // resetting the list doubles the loans.
                case "Kredit":
                    if (KreditListe == null)
                        KreditListe = new List<Kredit>();

                    Kredit kred = new Kredit();
                    kred.ReadXml(reader);

                    KreditListe.Add(kred);

                    break;

                #endregion Kredite

                #region KfW

                // Elements tagged "Kfw" are read as ordinary loans and are written back under
                // "Kredit", so after one save and load the original tag is gone.
                case "Kfw":
                    if (KreditListe == null)
                        KreditListe = new List<Kredit>();

                    Kredit kredKfw = new Kredit();
                    kredKfw.ReadXml(reader);
                    KreditListe.Add(kredKfw);

                    break;

                #endregion KfW

                // Returning false tells ReadXml to skip the element itself; true means the reader
                // has already moved past it.
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Schreibt die Daten in das übergebene XML-Dokument.
        /// </summary>
        /// <param name="writer">Ein Datenstrom.</param>
        public void WriteXml(XmlWriter writer)
        {
            if (this.Investitionskosten != null)
            {
                // Costs are written under "Kosten", which ReadXmlSelect reads back with
                // Investitionskosten.ReadXml, so written data round-trips through that branch.
                writer.WriteStartElement("Kosten");
                this.Investitionskosten.WriteXml(writer);
                writer.WriteEndElement(); // Kosten
            }

            if (this.Steuer != null)
            {
                writer.WriteStartElement("Steuer");
                this.Steuer.WriteXml(writer);
                writer.WriteEndElement(); // Steuer
            }

            // XmlConvert writes culture-independent text, so the value reads back the same
            // regardless of the machine's number format.
            writer.WriteElementString("Kalkulationszinsfuss", XmlConvert.ToString(Kalkulationszinsfuss));

            writer.WriteElementString("Habenzinsfuss", XmlConvert.ToString(Habenzinsfuss));

            // A null list and an empty list both write no loan elements, so after a reload a null
            // list stays null and an empty one also comes back as null.
            if (KreditListe != null)
            {
                if (KreditListe.Count > 0)
                {
                    foreach (Kredit e in this.KreditListe)
                    {
                        writer.WriteStartElement("Kredit");
                        e.WriteXml(writer);
                        writer.WriteEndElement(); // Kredit
                    }
                }
            }
        }

        #endregion Serialisierung

        #region Vergleichen/Kopieren

        /// <summary>
        /// Prüft auf Gleichheit der beiden Objekte.
        /// </summary>
        /// <param name="p_obj">Das zu vergleichende Objekt.</param>
        /// <returns>True wenn gleich, ansonsten false.</returns>
        public bool Equals(Finanzierung p_obj)
        {
            return Equals(this, p_obj);
        }

        /// <summary>
        /// Prüft auf Gleichheit der beiden Objekte.
        /// </summary>
        /// <param name="p_objA">Das erste zu vergleichende Objekt.</param>
        /// <param name="p_objB">Das zweite zu vergleichende Objekt.</param>
        /// <returns>True wenn gleich, ansonsten false.</returns>
        public static bool Equals(Finanzierung p_objA, Finanzierung p_objB)
        {
            // The casts to object stop the overloaded == from calling itself, which would
            // otherwise recurse without end.
            if ((object)p_objA == null && (object)p_objB == null)
                return true;

            if ((object)p_objA == null || (object)p_objB == null)
                return false;

            // These comparisons use the == and != operators of Investitionskosten and Steuer;
            // whether they compare contents depends on those types.
            if (p_objA.Investitionskosten != p_objB.Investitionskosten)
                return false;

            if (p_objA.Steuer != p_objB.Steuer)
                return false;

            if (p_objA.Kalkulationszinsfuss != p_objB.Kalkulationszinsfuss)
                return false;

            if (p_objA.Habenzinsfuss != p_objB.Habenzinsfuss)
                return false;

            // Null and an empty list count as different here, even though both serialize the same
            // way.
            if (p_objA.KreditListe == null && p_objB.KreditListe != null)
                return false;

            if (p_objA.KreditListe != null)
            {
                if (p_objB.KreditListe == null)
                    return false;

                if (p_objA.KreditListe.Count != p_objB.KreditListe.Count)
                    return false;

                // Loans are compared position by position, so the same loans in a different order
                // make the objects unequal.
                for (int i = 0; i <= p_objA.KreditListe.Count - 1; i++)
                {
                    if (p_objA.KreditListe[i] != p_objB.KreditListe[i])
                        return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Erzeugt ein neues identisches Objekt dieser Finanzierung.
        /// </summary>
        /// <returns>Neue Kopie der Instanz.</returns>
        public object Copy()
        {
            return new Finanzierung(this);
        }

        #region Operatorenüberladung

        /// <summary>
        /// Prüft auf Gleichheit der beiden Objekte.
        /// </summary>
        /// <param name="p_objA">Das erste zu vergleichende Objekt.</param>
        /// <param name="p_objB">Das zweite zu vergleichende Objekt.</param>
        /// <returns>True wenn gleich, ansonsten false.</returns>
        public static bool operator ==(Finanzierung p_objA, Finanzierung p_objB)
        {
            return Equals(p_objA, p_objB);
        }

        /// <summary>
        /// Prüft auf Ungleichheit der beiden Objekte.
        /// </summary>
        /// <param name="p_objA">Das erste zu vergleichende Objekt.</param>
        /// <param name="p_objB">Das zweite zu vergleichende Objekt.</param>
        /// <returns>True wenn ungleich, ansonsten false.</returns>
        public static bool operator !=(Finanzierung p_objA, Finanzierung p_objB)
        {
            return !Equals(p_objA, p_objB);
        }

        /// <summary>
        /// Prüft auf Gleichheit der Instanz mit einem anderem Objekt.
        /// </summary>
        /// <param name="obj">Das zu vergleichende Objekt.</param>
        /// <returns>True wenn gleich, ansonsten false.</returns>
        public override bool Equals(object obj)
        {
            // This override and GetHashCode still use reference identity, so Equals(object) and
            // the == operator can give different answers, and hash-based collections will not
            // treat two equal-content instances as the same key.
            return (base.Equals(obj));
        }

        /// <summary>
        /// Liefert den Hashcode für diese Instanz.
        /// </summary>
        /// <returns>Liefert einen 32-Bit-Hashcode.</returns>
        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        /// <summary>
        /// Diese Methode gibt einen String zurück, mit dem man das Objekt beschreiben kann.
        /// </summary>
        /// <returns>Eine String-Beschreibung für die aktuelle Instanz der Klasse Finanzierung.</returns>
        public override string ToString()
        {
            return base.ToString();
        }

        #endregion Operatorenüberladung

        #endregion Vergleichen/Kopieren

        #region Eigenschaften

        /// <summary>
        /// Die Kosten für die PV-Anlage
        /// </summary>
        public Investitionskosten Investitionskosten
        {
            get { return this.m_Investitionssumme; }
            set { this.m_Investitionssumme = value; }
        }

        /// <summary>
        /// Die Steuereinstellungen die für die Berechnung genutzt werden.
        /// </summary>
        public Steuer Steuer
        {
            get { return this.m_Steuern; }
            set { this.m_Steuern = value; }
        }

        /// <summary>
        /// Der Zinssatz, der zum Kalkulieren benutzt werden soll.
        /// </summary>
        public decimal Kalkulationszinsfuss
        {
            get { return this.m_Kalkulationszinsfuss; }
            set { this.m_Kalkulationszinsfuss = value; }
        }

        /// <summary>
        /// Der Zinssatz für Guthaben.
        /// </summary>
        public decimal Habenzinsfuss
        {
            get { return this.m_Habenzinsfuss; }
            set { this.m_Habenzinsfuss = value; }
        }

        /// <summary>
        /// Die Liste der Kredite.
        /// </summary>
        public List<Kredit> KreditListe
        {
            get { return this.m_KreditListe; }
            set { this.m_KreditListe = value; }
        }

        #endregion Eigenschaften

        #region Funktionen

        /// <summary>
        /// Liefert die Umsatzsteuer für die PV-Anlage.
        /// </summary>
        /// <returns>Liefert die Umsatzsteuer für die PV-Anlage.</returns>
        [Obsolete("Wurde ins Projekt verschoben")]
        public decimal GetUmsatzsteuer()
        {
            if (this.Steuer.UmsatzsteuerAbzug)
                return (this.Investitionskosten.GetGesamtbetrag() / 100) * this.Steuer.Steuersatz;

            return 0;
        }

         /// <summary>
        /// Berechnung Finanzierungsbedarf = Investitionskosten + Umsatzsteuer.
        /// </summary>
        /// <returns>Liefert den Finanzierungsbedarf zur Errichtung der PV-Anlage.</returns>
        [Obsolete("Wurde ins Projekt verschoben")]
        public decimal GetFinanzierungsbedarf()
        {
            // Example: 10,000 in costs and 1,900 in tax gives a need of 11,900.
            return this.Investitionskosten.GetGesamtbetrag() + this.GetUmsatzsteuer();
        }

        /// <summary>
        /// Berechnung des Benötigten Eigenkapital in Euro zur Finanzierung der Investition = Finanzierungsbedarf - Kredit.
        /// </summary>
        /// <returns>Liefert den Anteil zur Errichtung der PV-Anlage.</returns>
        [Obsolete("Wurde ins Projekt verschoben")]
        public decimal GetBenoetigtesEigenkapitalInEuro()
        {
            decimal dcKredit = 0;

            if (this.KreditListe != null)
            {
                for (int i = 0; i < this.KreditListe.Count; i++)
                {
                    dcKredit = dcKredit + GetAuszahlungsbetragByIndex(i);
                }
            }

            // Subtracts only the loan payouts from the total cost, not from the financing need.
            // Example: costs 10,000 and payouts of 6,000 and 2,000 give 2,000 in equity; the
            // result goes negative if the payouts exceed the costs.
            return this.Investitionskosten.GetGesamtbetrag() - dcKredit;
        }

        /// <summary>
        /// Berechnung des Benötigten Eigenkapital in Prozent zur Finanzierung der Investition = 100 - Finanzierungsanteil.
        /// </summary>
        /// <returns>Liefert den Anteil zur Errichtung der PV-Anlage.</returns>
        [Obsolete("Wurde ins Projekt verschoben")]
        public decimal GetBenoetigtesEigenkapitalInProzent()
        {
            decimal dcFinanzierungsanteil = 0;

            if (this.KreditListe != null)
            {
                for (int i = 0; i < this.KreditListe.Count; i++)
                {
                    dcFinanzierungsanteil = dcFinanzierungsanteil + GetFinanzierungsanteilByIndex(i);
                }
            }

            // The summed share is capped at 100, so the result stays between 0 and 100 for
            // non-negative shares. Example: shares of 70 and 50 add up to 120, which gives 0, not
            // -20.
            return 100 - (Math.Min(dcFinanzierungsanteil, 100));
        }

        /// <summary>
        /// Liefert den Finanzierungsanteil zu einem Kredit zur Errichtung der PV-Anlage.
        /// </summary>
        /// <param name="p_Index">Der Index des Kredites.</param>
        /// <returns>Liefert den Anteil zur Errichtung der PV-Anlage.</returns>
        public decimal GetFinanzierungsanteilByIndex(int p_Index)
        {
            // An index past the end, or a missing list, returns 0 instead of throwing. A negative
            // index passes this check and makes the list indexer throw.
            if (this.KreditListe != null && this.KreditListe.Count > p_Index)
            {
                // The share is based on the total including grants, whereas the equity-in-euro
                // calculation uses GetGesamtbetrag.
                return this.KreditListe[p_Index].GetFinanzierungsanteil(this.Investitionskosten.GetGesamtbetragMitZuschuessen());
            }

            return 0;
        }

        /// <summary>
        /// Liefert den reinen Auszahlungsbetrag, ohne Anhang des Kredites.
        /// </summary>
        /// <param name="p_Index">Der Index des Kredites.</param>
        /// <returns>Liefert den Anteil zur Errichtung der PV-Anlage.</returns>
        public decimal GetAuszahlungsbetragByIndex(int p_Index)
        {
            if (this.KreditListe != null && this.KreditListe.Count > p_Index)
            {
                return this.KreditListe[p_Index].Auszahlunsbetrag;
            }

            return 0;
        }

        #endregion Funktionen
    }
}
