/*
 * Holds one set of credit terms (payout, amortisation method and frequency, deferred repayment,
 * interest increase, savings share, condition type) plus an ordered list of CreditVariant
 * children, and stores them as XML child elements. Most setters go through DataChanged or
 * DataChangedName, which restamp the date, set isModified and notify the DocData base. Writing or
 * reading the XML clears isModified again. Variants are added as copies re-parented to this
 * condition, created per condition type by NewVariant, or found or re-created by SyncVariant. Read
 * and Write handle only the children, so the caller writes and consumes the enclosing element.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Text;
using System.Xml;
using System.Windows.Forms;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	public class CreditCondition : DocData
	{
		/// <summary>
		/// Starts with an empty variant list and the current time; name stays null until set or
		/// read, and isModified starts false.
		/// </summary>
		public CreditCondition(DocData parent)
			: base(parent)
		{
			variants = new ArrayList();
			date = DateTime.Now;
		}

		/// <summary>
		/// Copy that keeps the source's name by delegating to the three-argument constructor.
		/// </summary>
		public CreditCondition(DocData parent, CreditCondition condition)
			: this(parent, condition, condition.name)
		{
		}

		/// <summary>
		/// Copies every scalar field, including the source's date. Each source variant is
		/// duplicated with this as its parent, so the copy and the source never share CreditVariant
		/// instances. A null condition throws on the first field access.
		/// </summary>
		public CreditCondition(DocData parent, CreditCondition condition, string name)
			: base(parent)
		{
			this.name = name;
			payout = condition.payout;
			amortMethod = condition.amortMethod;
			amortFreq = condition.amortFreq;
			preAmort = condition.preAmort;
			hasInterestInc = condition.hasInterestInc;
			interestInc = condition.interestInc;
			description = condition.description;
			date = condition.date;
			conditionTyp = condition.conditionTyp;
			ansparanteil = condition.ansparanteil;
			projektspezifisch = condition.projektspezifisch;
			programCredit = condition.programCredit;
			variants = new ArrayList();
			foreach (CreditVariant variant in condition.variants)
				variants.Add(new CreditVariant(this, variant));
		}

		#region Fields
		/// <summary>
		/// Set by every change notification; cleared by WriteDataMembers and at the end of Read.
		/// </summary>
		private bool isModified;
		private string name;
		private decimal payout;
		private AmortisationMethod amortMethod;
		private decimal amortFreq;
		private bool preAmort;
		private bool hasInterestInc;
		private decimal interestInc;
		private string description;
		/// <summary>
		/// Timestamp of the last change that passed changeTime true; DataChangedName also uses it
		/// to find the date text inside name.
		/// </summary>
		private DateTime date;
		/// <summary>
		/// Holds only CreditVariant instances; every cast in this class relies on that.
		/// </summary>
		private ArrayList variants;
		private CreditConditionTyp conditionTyp;
		private decimal ansparanteil;
		private bool projektspezifisch;
        private bool programCredit;
		#endregion

        public bool Projektspezifisch
        {
            get { return projektspezifisch; }
            set { projektspezifisch = value; DataChanged(true); }
        }

        public decimal Ansparanteil
        {
            get { return ansparanteil; }
            set { ansparanteil = value; DataChanged(true); }
        }

        public CreditConditionTyp ConditionTyp
        {
            get { return conditionTyp; }
            // Uses DataChangedName so a date embedded in the name follows the new timestamp.
            set { conditionTyp = value; DataChangedName(true); }
        }

        public string Name
        {
            get { return name; }
            set { name = value; DataChangedName(true); }
        }

        public decimal Payout
        {
            get { return payout; }
            set { payout = value; DataChanged(true); }
        }

        public AmortisationMethod AmortisationMethod
        {
            get { return amortMethod; }
            set { amortMethod = value; DataChanged(true); }
        }

        public decimal AmortisationFreq
        {
            get { return amortFreq; }
            set { amortFreq = value; DataChanged(true); }
        }


        /// <summary>
        /// Unlike the other setters, assignment here neither restamps date nor sets isModified or
        /// notifies the base.
        /// </summary>
        public bool ProgramCredit
        {
            get { return programCredit; }
            set {
                programCredit = value;
            }
        }


        public bool PreAmort
        {
            get { return preAmort; }
            set { preAmort = value; DataChanged(true); }
        }

        public bool HasInterestInc
        {
            get { return hasInterestInc; }
            set { hasInterestInc = value; DataChanged(true); }
        }

        public decimal InterestInc
        {
            get { return interestInc; }
            set { interestInc = value; DataChanged(true); }
        }

        public string Description
        {
            get { return description; }
            set { description = value; DataChanged(true); }
        }

        /// <summary>
        /// Read-only; changed only by constructors, change notifications and Read.
        /// </summary>
        public DateTime Date
        {
            get { return date; }
        }

        public int VariantCount
        {
            get { return variants.Count; }
        }


		#region Protected Member
        /// <summary>
        /// name must be non-null when changeTime is true, because IndexOf is called on it. If the
        /// name contains the old date as ToShortDateString text, every occurrence is replaced with
        /// today's text before date is updated. Example: a name of the form "Offer " plus the old
        /// short date becomes "Offer " plus today's short date. Both texts use the current
        /// culture's format.
        /// </summary>
        protected bool DataChangedName(bool changeTime)
        {
            if (changeTime)
            {
                if (name.IndexOf(date.ToShortDateString()) != -1)
                {
                    name = name.Replace(date.ToShortDateString(), DateTime.Now.ToShortDateString());
                }
                date = DateTime.Now;
            }
            isModified = true;
            return base.DataChanged();
        }

        /// <summary>
        /// Variant list changes pass false, so they mark the object modified and notify the base
        /// without moving date.
        /// </summary>
        protected bool DataChanged(bool changeTime)
        {
            if (changeTime)
            {
                date = DateTime.Now;
            }
            isModified = true;
            return base.DataChanged();
        }
		#endregion


        /// <summary>
        /// Uses == on the stored items, whereas SyncVariant, RemoveVariant(CreditVariant) and
        /// Write(XmlWriter, CreditVariant) match with Equals.
        /// </summary>
        public bool ContainsVariant(CreditVariant variant)
        {
            for (int i = 0; i < variants.Count; i++)
            {
                if ((CreditVariant)variants[i] == variant)
                    return true;
            }
            return false;
        }


        /// <summary>
        /// An out-of-range index returns null instead of throwing.
        /// </summary>
        public CreditVariant GetVariant(int index)
        {
            if ((0 <= index) && (index < variants.Count))
                return (CreditVariant)variants[index];
            return null;
        }

        /// <summary>
        /// Kredit adds one default variant; Bausparer adds two, named from the string table;
        /// Leasing and any other value add nothing and send no notification. ArrayList.Add returns
        /// the new index, which is never negative, so the checks always notify; for Bausparer only
        /// the second index is tested.
        /// </summary>
        public void NewVariant()
        {
            int i;
            CreditVariant variant1, variant2;
            switch (ConditionTyp)
            {
                case CreditConditionTyp.Kredit:
                    variant1 = new CreditVariant(this);
                    i = variants.Add(variant1);
                    if (i >= 0)
                        DataChanged(false);
                    break;
                case CreditConditionTyp.Bausparer:
                    variant1 = new CreditVariant(this);
                    variant1.Name = StringTable.GetString("Variant1");
                    variant2 = new CreditVariant(this);
                    variant2.Name = StringTable.GetString("Variant2");
                    i = variants.Add(variant1);
                    i = variants.Add(variant2);
                    if (i >= 0)
                        DataChanged(false);
                    break;
                case CreditConditionTyp.Leasing:
                    return;
            }
        }

        /// <summary>
        /// Stores a copy parented to this, not the passed instance, so ContainsVariant on the
        /// argument is false afterwards. The stored copy is at GetVariant(VariantCount - 1).
        /// </summary>
        public bool AddVariant(CreditVariant variant)
        {
            int i;
            CreditVariant variant1 = new CreditVariant(this, variant);
            i = variants.Add(variant1);
            if (i >= 0)
            {
                DataChanged(false);
                return true;
            }
            return false;
        }

        /// <summary>
        /// An out-of-range index changes nothing, sends no notification and returns false.
        /// </summary>
        public bool RemoveVariant(int index)
        {
            if ((0 <= index) && (index < variants.Count))
            {
                variants.RemoveAt(index);
                DataChanged(false);
                return true;
            }
            return false;
        }

        /// <summary>
        /// ArrayList.Remove removes the first item that Equals the argument and does nothing if
        /// none matches. The condition is still marked modified and true is returned either way.
        /// </summary>
        public bool RemoveVariant(CreditVariant variant)
        {
            variants.Remove(variant);
            DataChanged(false);
            return true;
        }

        /// <summary>
        /// Marks the condition modified even when the list was already empty.
        /// </summary>
        public bool ClearVariants()
        {
            variants.Clear();
            DataChanged(false);
            return true;
        }

        /// <summary>
        /// Returns the first stored variant that Equals the argument, so callers receive the
        /// instance owned by this condition. When none matches, a copy is appended, the condition
        /// is marked modified without a date change, and a modal information box is shown before
        /// the copy is returned.
        /// </summary>
        public CreditVariant SyncVariant(CreditVariant variant)
        {
            CreditVariant variant1 = null;
            IEnumerator rator = variants.GetEnumerator();
            while (rator.MoveNext())
            {
                if (variant1 != null)
					break;
                if (variant.Equals((CreditVariant)rator.Current))
                {
                    variant1 = (CreditVariant)rator.Current;
                    break;
                }
            }
            if (variant1 != null)
                return variant1;
            variant1 = new CreditVariant(this, variant);
            variants.Add(variant1);
            DataChanged(false);
            string m = StringTable.GetString("VariantAdded1");
            string caption = StringTable.GetString("VariantAdded2");
            MessageBox.Show(m, caption, MessageBoxButtons.OK, MessageBoxIcon.Information);
            return variant1;
        }


        /// <summary>
        /// Compares only the terms: type, savings share, payout, amortisation method and frequency,
        /// deferred repayment and interest increase. Name, description, date, the project and
        /// program flags and the variants are ignored, so differently named conditions with the
        /// same terms count as similar.
        /// </summary>
        public bool Similar(CreditCondition con)
        {
            if (conditionTyp != con.conditionTyp)
				return false;
            if (ansparanteil != con.ansparanteil)
				return false;
            if (!(payout.Equals(con.payout)))
				return false;
            if (!(amortMethod.Equals(con.amortMethod)))
				return false;
            if (!(preAmort.Equals(con.preAmort)))
				return false;
            if (!(hasInterestInc.Equals(con.hasInterestInc)))
				return false;
            if (interestInc != con.interestInc)
				return false;
            if (!(amortFreq.Equals(con.amortFreq)))
				return false;
            return true;
        }


        /// <summary>
        /// Compares every scalar field, including name, description and date. The variant list and
        /// isModified are not compared.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (!(obj is CreditCondition))
				return false;
            CreditCondition cond1 = (CreditCondition)obj;
			if (name != cond1.name)
				return false;
			if (!(payout.Equals(cond1.payout)))
				return false;
			if (!(amortMethod.Equals(cond1.amortMethod)))
				return false;
			if (!(amortFreq.Equals(cond1.amortFreq)))
				return false;
			if (!(preAmort.Equals(cond1.preAmort)))
				return false;
			if (!(hasInterestInc.Equals(cond1.hasInterestInc)))
				return false;
			if (interestInc != cond1.interestInc)
				return false;
			if (!(date.Equals(cond1.date)))
				return false;
			if (description != cond1.description)
				return false;
			if (conditionTyp != cond1.conditionTyp)
				return false;
			if (ansparanteil != cond1.ansparanteil)
				return false;
			if (projektspezifisch != cond1.projektspezifisch)
				return false;
			return programCredit == cond1.programCredit;
        }


        public override int GetHashCode()
        {
            return base.GetHashCode();
        }


        /// <summary>
        /// Emits one element per field in a fixed order; Read accepts them in any order. The
        /// element names differ from the field names: HasDeferredRepayment holds preAmort,
        /// InterestInc holds the flag hasInterestInc, and InterestIncreese holds the amount
        /// interestInc. XmlConvert keeps decimals and booleans independent of the current culture.
        /// </summary>
        private void WriteDataMembers(XmlWriter writer)
        {
            writer.WriteStartElement("Name");
            writer.WriteString(name);
            writer.WriteEndElement();
            
            writer.WriteStartElement("Payout");
            writer.WriteString(XmlConvert.ToString(payout));
            writer.WriteEndElement();

            writer.WriteStartElement("AmortisationMethod");
            // Written as the enum member name; Read parses it back case-insensitively.
            writer.WriteString(amortMethod.ToString());
            writer.WriteEndElement();

            writer.WriteStartElement("AmortisationFrequence");
            writer.WriteString(XmlConvert.ToString(amortFreq));
            writer.WriteEndElement();

            writer.WriteStartElement("HasDeferredRepayment");
            writer.WriteString(XmlConvert.ToString(preAmort));
            writer.WriteEndElement();

            writer.WriteStartElement("InterestInc");
            writer.WriteString(XmlConvert.ToString(hasInterestInc));
            writer.WriteEndElement();

            writer.WriteStartElement("InterestIncreese");
            writer.WriteString(XmlConvert.ToString(interestInc));
            writer.WriteEndElement();

            writer.WriteStartElement("Description");
            writer.WriteString(description);
            writer.WriteEndElement();

            writer.WriteStartElement("Date");
            // Local mode here matches the mode Read uses, so the stored time round-trips as local
            // time.
            writer.WriteString(XmlConvert.ToString(date, XmlDateTimeSerializationMode.Local));
            writer.WriteEndElement();

			writer.WriteStartElement("ConditionTyp");
			// Written as the underlying integer; Read casts it back without checking that it names
			// a defined member.
			writer.WriteString(XmlConvert.ToString((int)conditionTyp));
			writer.WriteEndElement();
			
			writer.WriteStartElement("Ansparanteil");
			writer.WriteString(XmlConvert.ToString(ansparanteil));
			writer.WriteEndElement();

            writer.WriteStartElement("ProjektSpezifisch");
            writer.WriteString(XmlConvert.ToString(projektspezifisch));
            writer.WriteEndElement();

            writer.WriteStartElement("ProgramCredit");
            writer.WriteString(XmlConvert.ToString(programCredit));
            writer.WriteEndElement();

            // Clearing the flag here means that any write, including the single-variant overload,
            // counts as saved.
            isModified = false;
		}

        public override bool IsModified
        {
            get { return isModified; }
        }


		#region Public Member

        /// <summary>
        /// Writes the fields, then one CreditVariant element per variant in list order, with each
        /// variant writing its own content inside it.
        /// </summary>
        public override void Write(XmlWriter p_Writer)
        {
            WriteDataMembers(p_Writer);
            IEnumerator rator = variants.GetEnumerator();
            while (rator.MoveNext())
            {
                p_Writer.WriteStartElement("CreditVariant");
                ((CreditVariant)rator.Current).Write(p_Writer);
                p_Writer.WriteEndElement();
            }
        }

        /// <summary>
        /// Expects the reader on the first child of the condition's element and reads until an end
        /// element. Each branch consumes its whole element, which advances the loop. The loop tests
        /// NodeType before IsStartElement skips whitespace, so the reader must not report
        /// whitespace ahead of the closing tag, or that position reaches the exception branch.
        /// Variants are appended to the existing list, and any unknown element throws an
        /// XmlException.
        /// </summary>
        public override void Read(XmlReader reader)
        {
            CreditVariant variant1;
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement("Name"))
                {
                    name = reader.ReadElementString("Name");
                }
                else if (reader.IsStartElement("Payout"))
                {
                    payout = XmlConvert.ToDecimal(reader.ReadElementString("Payout"));
                }
                else if (reader.IsStartElement("AmortisationMethod"))
                {
                    amortMethod = (AmortisationMethod)Enum.Parse(typeof(AmortisationMethod), reader.ReadElementString("AmortisationMethod"), true);
                }
                else if (reader.IsStartElement("AmortisationFrequence"))
                {
                    amortFreq = XmlConvert.ToDecimal(reader.ReadElementString("AmortisationFrequence"));
                }
                else if (reader.IsStartElement("HasDeferredRepayment"))
                {
                    preAmort = XmlConvert.ToBoolean(reader.ReadElementString("HasDeferredRepayment"));
                }
                else if (reader.IsStartElement("InterestInc"))
                {
                    hasInterestInc = XmlConvert.ToBoolean(reader.ReadElementString("InterestInc"));
                }
                else if (reader.IsStartElement("InterestIncreese"))
                {
                    interestInc = XmlConvert.ToDecimal(reader.ReadElementString("InterestIncreese"));
                }
                else if (reader.IsStartElement("Description"))
                {
                    description = reader.ReadElementString("Description");
                }
                else if (reader.IsStartElement("Date"))
                {
                    date = XmlConvert.ToDateTime(reader.ReadElementString("Date"), XmlDateTimeSerializationMode.Local);
                }
                else if (reader.IsStartElement("ProjektSpezifisch"))
                {
                    projektspezifisch = XmlConvert.ToBoolean(reader.ReadElementString("ProjektSpezifisch"));
                }
                else if (reader.IsStartElement("ConditionTyp"))
                {
                    conditionTyp = (CreditConditionTyp)XmlConvert.ToInt32(reader.ReadElementString("ConditionTyp"));
                }
                else if (reader.IsStartElement("Ansparanteil"))
                {
                    ansparanteil = XmlConvert.ToDecimal(reader.ReadElementString("Ansparanteil"));
                }
                else if (reader.IsStartElement("ProgramCredit"))
                {
                    programCredit = XmlConvert.ToBoolean(reader.ReadElementString("ProgramCredit"));
                }
                else if (reader.IsStartElement("CreditVariant"))
                {
                    if (reader.IsEmptyElement)
                    {
                        // An empty CreditVariant element is stepped over and adds no variant.
                        reader.Read();
                    }
                    else
                    {
                        // Steps into the element's content, lets the new variant read up to its
                        // own end tag, and then consumes that tag.
                        reader.Read();
                        variant1 = new CreditVariant(this);
                        variant1.Read(reader);
                        variants.Add(variant1);
                        reader.ReadEndElement();
                    }
                }
				else if (reader.IsStartElement("CreditVariante"))
				{
					// Elements with this name are consumed together with their content and
					// discarded, so they load without error but add nothing.
					reader.ReadInnerXml();
				}
				else
                {
                    throw new XmlException(string.Format(StringTable.GetString("invalid entity"), reader.Name));
                }
            }
            // The enclosing end element is left unread for the caller, and the freshly loaded
            // object reports itself as unmodified.
            isModified = false;
        }

        /// <summary>
        /// Writes the fields plus only the given variant, and writes nothing at all when no stored
        /// variant Equals the argument.
        /// </summary>
        public void Write(XmlWriter p_Writer, CreditVariant variant)
        {
            if (variants.Contains(variant))
            {
                WriteDataMembers(p_Writer);
                p_Writer.WriteStartElement("CreditVariant");
                variant.Write(p_Writer);
                p_Writer.WriteEndElement();
            }
        }
		#endregion
    }
}
