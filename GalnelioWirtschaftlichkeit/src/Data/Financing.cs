/*
 * Holds a project's financing data: a list of credits, own funds, an interest rate with per-year
 * overrides, and a separate rate with per-year overrides for self-consumed power, switched by a
 * flag. Every public setter and list operation marks the object modified and calls DataChanged,
 * while Read fills fields directly and then clears the flag. Write and Read are the XML round trip
 * of the same element names. Read also accepts an extra spelling of the per-year power element
 * that Write never produces.
 */
using System;
using System.Xml;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Galnelio.Contracts;
using System.Runtime.CompilerServices;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Finanzierungsdaten eines Projektes
    /// </summary>
    public class Financing : DocData
    {
        protected override string SectionTag
        {
            get { return XmlTag.FINANCING; }
        }

        /// <summary>
        /// All three collections are created here, so the detail setters can call Clear on a null
        /// value, and Write can enumerate without null checks.
        /// </summary>
        public Financing(DocData parent)
            : base(parent)
        {
            credits = new ArrayList();
            interestDetail = new Hashtable();
            creditInterestDetail = new Hashtable();
        }


        #region Felder

        /// <summary>
        /// Wurde die Finanzierung nach zuletzt geändert?
        /// </summary>
        private bool isModified;

        /// <summary>
        /// Kredite
        /// </summary>
        private ArrayList credits;

        /// <summary>
        /// Eigenmittel in €
        /// </summary>
        private decimal solvency;

        /// <summary>
        /// Zinssatz in %, falls uneinheitlich dann 0
        /// </summary>
        private decimal interest;

        /// <summary>
        /// Zinssatz aufgeschlüsselt nach Jahren.
        /// </summary>
        private Hashtable interestDetail;

        /// <summary>
        /// Soll der Strom für den Eigenverbrauch mit Zinssatz kalkuliert werden.
        /// </summary>
        private bool hasCreditInterest;

        /// <summary>
        /// Zinssatz in % für den Strom 
        /// </summary>
        private decimal creditInterest;

        /// <summary>
        /// Zinssatz aufgeschlüsselt nach Jahren.
        /// </summary>
        private Hashtable creditInterestDetail;

        #endregion

        #region Properties

        /// <summary>
        /// Eigenmittel in €
        /// </summary>
        public decimal Solvency
        {
            // Getters only return the field; each setter stores the value, sets isModified and
            // calls DataChanged, so any edit made through a property shows up in IsModified until
            // the next Write or Read.
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.solvency; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                this.solvency = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Zinssatz in %, falls uneinheitlich dann 0
        /// </summary>
        public decimal Interest
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.interest; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                this.interest = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Zinssatz aufgeschlüsselt nach Jahren.
        /// </summary>
        public Hashtable InterestDetail
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.interestDetail; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                // A null value empties the existing table instead of storing null, so the getter
                // never returns null. A non-null table is stored by reference, so later changes
                // made through the caller's reference neither set isModified nor call DataChanged.
                if (value != null)
                {
                    interestDetail = value;
                }
                else
                {
                    interestDetail.Clear();
                }
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Soll der Strom für den Eigenverbrauch mit Zinssatz kalkuliert werden.
        /// </summary>
        public bool HasCreditInterest
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.hasCreditInterest; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                this.hasCreditInterest = value; 
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Zinssatz in % für den Strom 
        /// </summary>
        public decimal CreditInterest
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.creditInterest; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                creditInterest = value;
                isModified = true;
                DataChanged();
            }
        }

        /// <summary>
        /// Zinssatz aufgeschlüsselt nach Jahren.
        /// </summary>
        public Hashtable CreditInterestDetail
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return this.creditInterestDetail; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set 
            {
                // Same null handling as InterestDetail: null clears the current table, anything
                // else replaces the reference.
                if (value != null)
                {
                    creditInterestDetail = value;
                }
                else
                {
                    creditInterestDetail.Clear();
                }
                isModified = true;
                DataChanged();
            }
        }

        #endregion

        #region Liste
      
        /// <summary>
        /// Gibt die Anzahl der Kredite an
        /// </summary>
        public int CreditCount
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.credits.Count;
            }
        }

        /// <summary>
        /// Gibt einen Kredit zurück
        /// </summary>
        /// <param name="num">Index beginnend bei 0</param>
        /// <returns>falls nicht vorhanden null</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public Credit GetCredit(int num)
        {
            // Indexes outside 0..CreditCount-1 give null rather than an exception; with three
            // credits, GetCredit(3) and GetCredit(-1) both return null.
            if (0 <= num && num < CreditCount)
            {
                return (Credit)this.credits[num];
            }
            return null;
        }

        /// <summary>
        /// Erzeugt einen neuen leeren Kredit und hängt ihn ans Ende der Liste.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public Credit NewCredit()
        {
            // The new credit gets this object as its parent and is appended at the end, so its
            // index is CreditCount - 1 after the call.
            Credit g = new Credit(this);
            int x = this.credits.Add(g);

            // The modified flag is set before the result check, so it is set even on the path that
            // returns null.
            isModified = true;

            if (x < 0)
            {
                return null;
            }

            DataChanged();

            return g;
        }

        /// <summary>
        /// Hängt eine Kopie eines selbst erzeugten Kredits ans Ende der Liste
        /// </summary>
        /// <param name="credit">gültiger Kredit</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool AddCredit(Credit credit)
        {
            // The list stores a new Credit built from the argument with this object as parent, not
            // the argument itself, so later edits to the passed object do not reach the list.
            Credit Credit = new Credit(this, credit);
            int x = this.credits.Add(Credit); 

            if (x < 0)
            {
                return false;
            }

            isModified = true;
            DataChanged();

            return true;
        }

        /// <summary>
        /// Löscht die Kredite gemäß der Nummer aus der Liste.
        /// </summary>
        /// <param name="num">Index beginnend bei 0</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool RemoveCredit(int num)
        {
            // Out-of-range indexes return false and leave the list, the flag and DataChanged
            // untouched.
            if (0 > num || num >= this.CreditCount)
            {
                return false;
            }

            // RemoveAt shifts later credits down by one, so indexes held from before the call can
            // point to a different credit afterwards.
            this.credits.RemoveAt(num);

            isModified = true;
            DataChanged();

            return true;
        }

        /// <summary>
        /// Löscht die Kredite
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool RemoveCredit(Credit credit)
        {
            // ArrayList.Remove does nothing when the credit is not in the list, yet the method
            // still marks the object modified, calls DataChanged and returns true.
            this.credits.Remove(credit);

            isModified = true;
            DataChanged();

            return true;
        }

        /// <summary>
        /// Löscht alle Kredite
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool ClearCredits()
        {
            this.credits.Clear();

            isModified = true;
            DataChanged();

            return true;
        }
        #endregion

        #region Methoden

        /// <summary>
        /// Gibt an, ob diese Instanz ungespeicherte Daten enthält.
        /// </summary>
        public override bool IsModified
        {
            // Reports only this object's own flag; the credits in the list are not consulted.
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return isModified; }
        }

        /// <summary>
        /// Wird von der Methode Write() verwendet
        /// </summary>
        /// <param name="p_Writer">Writer</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public override void Write(XmlWriter p_Writer)
        {
            // Credits whose Condition or Variant is null are skipped, so they are absent after a
            // save and reload and later credits move up in the list.
            for (int i = 0; i < this.CreditCount; ++i)
            {
                Credit cre = GetCredit(i);

                if (cre.Condition != null && cre.Variant != null)
                {
                    p_Writer.WriteStartElement("KREDIT");

                    cre.Write(p_Writer);                

                    p_Writer.WriteEndElement();
                }
            }

            p_Writer.WriteStartElement("EIGEN");
            // XmlConvert writes culture-independent text, matching the XmlConvert parsing in Read.
            p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.solvency));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("ZINS");
            p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.interest));
            p_Writer.WriteEndElement();

            // Hashtable enumeration order is not defined, so the per-year elements are not written
            // in year order; Read does not depend on their order.
            IDictionaryEnumerator intDetailEnum = this.interestDetail.GetEnumerator();
            while (intDetailEnum.MoveNext())
            {
                p_Writer.WriteStartElement("ZINSUMLAGE");

                // The year key is written as an attribute with ToString; Read parses it with
                // XmlConvert.ToInt32, so only integer keys survive a round trip.
                p_Writer.WriteAttributeString("JAHR", 
                    intDetailEnum.Key.ToString());

                // The cast assumes every value in the table is a decimal; any other value type
                // makes Write throw InvalidCastException.
                p_Writer.WriteString(
                    System.Xml.XmlConvert.ToString((decimal)intDetailEnum.Value));

                p_Writer.WriteEndElement();
            }

            //HAT ZINSSATZ PÄCHTERSTROM
            p_Writer.WriteStartElement("HATZINSATZANSTROM");

            p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.hasCreditInterest));

            p_Writer.WriteEndElement();

            //Kredit Zinsatz für Stromeigenverbrauch
            p_Writer.WriteStartElement("ZINSANSTROM");

            p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.creditInterest));

            p_Writer.WriteEndElement();

            // Per-year power rates are written only under the element name ZINSUMLAGEANSTROM.
            IDictionaryEnumerator creDetailEnum = this.creditInterestDetail.GetEnumerator();
            while (creDetailEnum.MoveNext())
            {
                p_Writer.WriteStartElement("ZINSUMLAGEANSTROM");

                p_Writer.WriteAttributeString("JAHR",
                creDetailEnum.Key.ToString());

                p_Writer.WriteString(
                   System.Xml.XmlConvert.ToString((decimal)creDetailEnum.Value));

                p_Writer.WriteEndElement();
            }

            // Clearing the flag only after every element is written means an exception part way
            // through leaves the object still marked modified.
            isModified = false;
        }

        /// <summary>
        /// Wird von der Methode Read() verwendet
        /// </summary>
        /// <param name="reader">Reader</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public override void Read(XmlReader reader)
        {
            // year and tmp are reused for each per-year element and hold no state between
            // iterations.
            int year = 0;
            decimal tmp; //temp variable

            // Child elements are consumed until the closing tag of the enclosing element. Every
            // branch must move the reader forward, or the loop would never end, and an unknown
            // element ends the read with an exception.
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement("KREDIT"))
                {
                    reader.ReadStartElement("KREDIT");

                    // NewCredit both appends the credit and sets the modified flag, which is why
                    // the flag is cleared again at the end of Read. Read does not clear existing
                    // credits, so reading into a filled instance appends to them.
                    Credit newCredit = NewCredit();

                    newCredit.Read(reader);
                
                    reader.ReadEndElement(); //KREDIT   
                }
                else if (reader.IsStartElement("EIGEN"))
                {
                    // Scalar fields are set directly rather than through the properties, so
                    // reading raises no DataChanged for them.
                    this.solvency = System.Xml.XmlConvert.ToDecimal(
                              reader.ReadElementString("EIGEN")
                              );
                }
                else if (reader.IsStartElement("ZINS"))
                {
                    this.interest = System.Xml.XmlConvert.ToDecimal(
                              reader.ReadElementString("ZINS")
                              );
                }
                else if (reader.IsStartElement("ZINSUMLAGE"))
                {
                    // GetAttribute is called before ReadElementString, because reading the element
                    // moves the reader past its attributes.
                    year = System.Xml.XmlConvert.ToInt32(
                        reader.GetAttribute("JAHR"));

                    tmp = System.Xml.XmlConvert.ToDecimal(
                        reader.ReadElementString("ZINSUMLAGE")
                        );

                    // Hashtable.Add throws ArgumentException when a year appears twice, so a
                    // duplicate year aborts the read.
                    this.interestDetail.Add(year, tmp);
                }
                else if (reader.IsStartElement("HATZINSATZANSTROM"))
                {
                    // XmlConvert.ToBoolean accepts "true", "false", "1" and "0", which covers the
                    // text Write produces.
                    this.hasCreditInterest = System.Xml.XmlConvert.ToBoolean(
                              reader.ReadElementString("HATZINSATZANSTROM")
                              );
                }
                else if (reader.IsStartElement("ZINSANSTROM"))
                {
                    this.creditInterest = System.Xml.XmlConvert.ToDecimal(
                              reader.ReadElementString("ZINSANSTROM")
                              );
                }
                else if (reader.IsStartElement("ZINSUMLAGENANSTROM")
                    || reader.IsStartElement("ZINSUMLAGEANSTROM"))
                {
                    // Both element spellings share this branch; ReadElementString without a name
                    // reads whichever one the reader is on.
                    year = System.Xml.XmlConvert.ToInt32(
                        reader.GetAttribute("JAHR"));

                    tmp = System.Xml.XmlConvert.ToDecimal(
                        reader.ReadElementString()
                        );

                    this.creditInterestDetail.Add(year, tmp);
                }
                else
                {
                    // The element name goes into the message format from the string table, which
                    // identifies the offending tag.
                    throw new XmlException(
                        string.Format(StringTable.GetString("FEHLERHAFTES XML-DATENFORMAT 1"),
                   reader.Name));               
                }
            }

            // Marks the freshly loaded state as unmodified. This overrides the flag set by
            // NewCredit, but not the DataChanged calls it has already made.
            isModified = false;
        }

        #endregion
    }
}
