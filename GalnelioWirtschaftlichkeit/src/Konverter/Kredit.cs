using System;
using System.Xml.Serialization;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.Helper;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    /// <summary>
    /// Entspricht dem Datenlevel DL_Credit. Beinhaltet eine Kreditvariante.
    /// </summary>
    public class Kredit
    {
        #region Fields

        private decimal m_Auszahlungsbetrag;
        private Kreditkondition m_KreditKonditionen;
        private int m_Jahr;
        private int m_Variante;

        #endregion

        #region Constructors

        /// <summary>
        /// Standardkonstruktor.
        /// </summary>
        public Kredit()
        {
        }

        /// <summary>
        /// Kopierkonstruktor.
        /// </summary>
        /// <param name="p_Kredit">Referenz auf ein Kredit-Objekt, 
        /// von dem kopiert werden soll.</param>
        public Kredit(Kredit p_Kredit)
        {
            this.Auszahlunsbetrag = p_Kredit.Auszahlunsbetrag;
            this.KreditKonditionen = p_Kredit.KreditKonditionen;
            this.Jahr = p_Kredit.Jahr;
            this.Variante = p_Kredit.Variante;
        }

        /// <summary>
        /// Parameterisierter Konstruktor.
        /// </summary>
        /// <param name="p_Betrag">Anfangsbetrag des Kredits.</param>
        /// <param name="p_KreditKonditionen">Kreditkonditionen.</param>
        /// <param name="p_Jahr">Jahr, in dem der Kredit ausgezahlt wird.</param>
        /// <param name="p_Variante">Auszahlungsvariante.</param>
        public Kredit(decimal p_Betrag,
                      Kreditkondition p_KreditKonditionen,
                      int p_Jahr,
                      int p_Variante)
        {
            this.Auszahlunsbetrag = p_Betrag;
            this.KreditKonditionen = p_KreditKonditionen;
            this.Jahr = p_Jahr;
            this.Variante = p_Variante;
        }

        #endregion

        #region Readers & Writers

        #region XML
        /// <summary>
        /// Liest Informationen XML-Datei.
        /// </summary>
        /// <param name="reader">Referenz auf ein XmlReader-Objekt.</param>
        public void ReadXml(System.Xml.XmlReader reader)
        {
            // Any exception ends reading and is passed on to the caller. Values read up to that
            // point stay set, and the reader may be left inside the element.
            try
            {
                if (!reader.IsEmptyElement)
                {
                    string name = reader.LocalName;
                    reader.ReadStartElement(name);
                    while (true)
                    {
                        // The loop starts after the own start tag and ends at the matching end
                        // tag. Child elements are handed to ReadXmlSelect, which consumes them.
                        if (reader.LocalName == name && reader.NodeType == XmlNodeType.EndElement)
                        {
                            // Ende des eigenen Elements erreicht: Endelement konsumieren,
                            // damit der Reader auf dem nächsten Element steht
                            reader.ReadEndElement();
                            break;
                        }
                        else if (reader.NodeType == XmlNodeType.Element)
                        {
                            // unbekannte Elemente überspringen
                            if (!ReadXmlSelect(reader))
                            {
                                // Unknown elements are skipped whole, including their children, so
                                // the loop continues at the next sibling.
                                reader.Skip();
                            }
                        }
                        else if (!reader.Read())
                        {
                            break;
                        }
                    }
                }
                else
                {
                    // An empty element has no children. Reading it moves the reader past it, and
                    // all values keep their current state.
                    reader.ReadElementString();
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Variantenauswahl für XML-Lesen.
        /// </summary>
        /// <param name="reader">Referenz auf ein XmlReader-Objekt.</param>
        public bool ReadXmlSelect(System.Xml.XmlReader reader)
        {
            string name = reader.LocalName;
            switch (name)
            {
                // The ALT_ element names are also accepted when reading. WriteXml only writes the
                // plain names.
                case "ALT_AUSZAHLUNGSBETRAG":
                case "Auszahlungsbetrag":
                    this.Auszahlunsbetrag = XML.ToDecimal(reader.ReadElementString());
                    return true;
                case "ALT_KREDITKONDITION":
                case "Kreditkondition":
                    // Any existing conditions are replaced by a new instance filled from this
                    // element.
                    this.KreditKonditionen = new Kreditkondition();
                    this.KreditKonditionen.ReadXml(reader);
                    return true;
                case "ALT_JAHR":
                case "Jahr":
                    this.Jahr = XML.ToInt32(reader.ReadElementString());
                    return true;
                case "Variante":
                    this.Variante = XML.ToInt32(reader.ReadElementString());
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// Schreibt Informationen in XML-Datei.
        /// </summary>
        /// <param name="writer">Referenz auf ein XmlWriter-Objekt.</param>
        public void WriteXml(System.Xml.XmlWriter writer)
        {
            // XmlConvert writes culture-independent text, so the decimal separator does not depend
            // on the system settings.
            writer.WriteElementString("Auszahlungsbetrag", XmlConvert.ToString(this.Auszahlunsbetrag));
            // Without conditions no Kreditkondition element is written. Reading such XML back
            // leaves KreditKonditionen unchanged.
            if (this.KreditKonditionen != null)
            {
                writer.WriteStartElement("Kreditkondition");
                this.KreditKonditionen.WriteXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteElementString("Jahr", XmlConvert.ToString(this.Jahr));
            writer.WriteElementString("Variante", XmlConvert.ToString(this.Variante));
        }

        #endregion

        #endregion

        #region Common Methods

        #region Property

        /// <summary>
        /// Auszahlungsbetrag.
        /// </summary>
        public decimal Auszahlunsbetrag
        {
            get { return m_Auszahlungsbetrag; }
            set { m_Auszahlungsbetrag = value; }
        }

        /// <summary>
        /// Kreditkonditionen.
        /// </summary>
        public Kreditkondition KreditKonditionen
        {
            get { return m_KreditKonditionen; }
            set
            {
                m_KreditKonditionen = value;
            }
        }

        /// <summary>
        /// Jahr, in dem der Kredit ausgezahlt wird.
        /// </summary>
        public int Jahr
        {
            get { return m_Jahr; }
            set { m_Jahr = value; }
        }

        /// <summary>
        /// Auszahlungsvariante.
        /// </summary>
        public int Variante
        {
            get { return m_Variante; }
            set { m_Variante = value; }
        }

        #endregion

        #region Public Methods

        public Variante GetVariante()
        {
            if (this.KreditKonditionen != null)
            {
                if (this.KreditKonditionen.VariantenListe != null)
                {
                    // Variante is a zero-based index into VariantenListe. The result is null when
                    // the conditions, the list or the index is missing.
                    if (this.KreditKonditionen.VariantenListe.Count >= this.Variante + 1)
                    {
                        return this.KreditKonditionen.VariantenListe[this.Variante];
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Berechnet den aktuellen Finanzierungsanteil anhand der übergebenen
        /// Investitionssumme und des aktuellen Kreditbetrags.
        /// </summary>
        /// <param name="p_Investitionssumme"></param>
        /// <returns></returns>
        public decimal GetFinanzierungsanteil(decimal p_Investitionssumme)
        {
            if (p_Investitionssumme > 0)
            {
                // Example: payout 50,000 on an investment of 200,000 gives 50,000 / 200,000 * 100
                // = 25 percent. A zero or negative investment sum returns 0 instead of dividing.
                return (this.Auszahlunsbetrag / p_Investitionssumme) * 100;
            }
            return 0;
        }

        /// <summary>
        /// Setzt den Auszahlungsbetrag durch Berechnung anhand des übergebenen
        /// Prozentwerts.
        /// </summary>
        /// <param name="p_Investitionssumme"></param>
        /// <param name="p_Finanzierungsanteil"></param>
        public void SetBetragPerProzent(decimal p_Investitionssumme, decimal p_Finanzierungsanteil)
        {
            // This is the inverse of GetFinanzierungsanteil. Example: investment 200,000 and share
            // 25 give 200,000 / 100 * 25 = 50,000.
            this.Auszahlunsbetrag = (p_Investitionssumme / 100) * p_Finanzierungsanteil;
        }
        /// <summary>
        /// Berechnet die für den gesamten Kredit notwendige Kreditsumme, welche
        /// aufgrund des Auszahlungskurses, höher sein muss als der Auszahlungsbetrag.
        /// </summary>
        /// <returns>Benötigte Kreditsumme</returns>
        public decimal GetKreditsumme()
        {
            // Auszahlungskurs is a percentage of the gross sum that is paid out. Example: payout
            // 95,000 at a rate of 95 gives 95,000 / 95 * 100 = 100,000. KreditKonditionen must be
            // set and the rate must be nonzero, otherwise this throws.
            return (Auszahlunsbetrag / KreditKonditionen.Auszahlungskurs) * 100;
        }

        /// <summary>
        /// Equals-Methode zum Vergleich von Krediten, 
        /// prüft Eigenschaften auf Gleichheit.
        /// </summary>
        /// <param name="p_obj">Kredit mit dem verglichen wird.</param>
        /// <returns>True, falls übergebener Kredit in allen wichtigen Eigenschaften
        /// mit diesem Kredit gleich ist.</returns>
        public bool Equals(Kredit p_obj)
        {
            return Kredit.Equals(this, p_obj);
        }
        /// <summary>
        /// Equals-Methode zum Vergleich von Krediten, 
        /// prüft Eigenschaften auf Gleichheit.
        /// </summary>
        /// <param name="p_objA">Erster Kredit mit dem verglichen wird.</param>
        /// <param name="p_objB">Zweiter Kredit mit dem verglichen wird.</param>
        /// <returns>True, falls beide Kredite in allen wichtigen Eigenschaften
        /// gleich sind.</returns>
        public static bool Equals(Kredit p_objA, Kredit p_objB)
        {
            // Two null references count as equal, and one null reference counts as unequal. The
            // casts to object avoid recursing into the overloaded == operator.
            if ((object)p_objA == null && (object)p_objB == null)
                return true;
            if ((object)p_objA == null || (object)p_objB == null)
                return false;

            if (p_objA.Auszahlunsbetrag != p_objB.Auszahlunsbetrag)
            {
                return false;
            }
            // The conditions are compared with Kreditkondition's own != operator, not field by
            // field here. The copy constructor hands over the same instance, so a copy and its
            // source share one conditions object.
            if (p_objA.KreditKonditionen != p_objB.KreditKonditionen)
            {
                return false;
            }
            if (p_objA.Jahr != p_objB.Jahr)
            {
                return false;
            }
            if (p_objA.Variante != p_objB.Variante)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Erstellt eine Kopie anhand des Kopierkonstruktors.
        /// </summary>
        /// <returns>Kopiertes Kredit Objekt.</returns>
        public object Copy()
        {
            // The conditions object is shared with the copy, not duplicated.
            return new Kredit(this);
        }

        #region Operatorüberladungen

        public static bool operator ==(Kredit p_objA, Kredit p_objB)
        {
            return Equals(p_objA, p_objB);
        }

        public static bool operator !=(Kredit p_objA, Kredit p_objB)
        {
            return !Kredit.Equals(p_objA, p_objB);
        }

        #endregion // Operatorüberladungen

        public override bool Equals(object obj)
        {
            // Equals(object) and GetHashCode keep the base behaviour, while == and Equals(Kredit)
            // compare property values. Hash-based collections and calls through object therefore
            // go by identity, not by these values.
            return base.Equals(obj); //NICHT ÄNDERN
        }

        public override int GetHashCode()
        {
            return base.GetHashCode(); //NICHT ÄNDERN
        }

        public override string ToString()
        {
            return base.ToString(); //NICHT ÄNDERN
        }

        #endregion // Public Methods 

        #endregion
    }
}
