/*
 * A credit variant holds one set of loan terms as a DocData node under a parent: name, period,
 * amortisation-free period, interest binding, interest rate and Guthabenzins. Each property setter
 * marks the variant modified and calls DataChanged. The copy constructor and Read assign the
 * fields directly, so they raise no change notification. Write emits the six values as child
 * elements, and Read takes them back in any order up to the enclosing end element and then clears
 * the modified flag.
 */
namespace Galnelio.Wirtschaftlichkeit.Data
{
    using System;
    using System.Xml;
    
    using Galnelio.Wirtschaftlichkeit.Helper;
    
    public class CreditVariant : DocData
    {
        public CreditVariant(DocData parent)
            : base(parent)
        {
        }

        /// <summary>
        /// Copies the six terms field by field from the source, so neither DataChanged nor the
        /// modified flag is triggered. The copy is attached to the given parent, which need not be
        /// the source's parent.
        /// </summary>
        public CreditVariant(DocData parent, CreditVariant variant)
            : base(parent)
        {
            name = variant.name;
            period = variant.period;
            periodAmortisationFree = variant.periodAmortisationFree;
            interestBinding = variant.interestBinding;
            interest = variant.interest;
            guthabenzins = variant.guthabenzins;
        }

        /// <summary>
        /// Set by every property setter, cleared only at the end of Read, and exposed through
        /// IsModified.
        /// </summary>
        bool isModified = false;
        
        string name;
        public string Name
        {
            get
            {
                return name;
            }
            set
            {
                name = value;
                // Marks the variant modified and notifies even when the new value equals the old
                // one.
                isModified = true;
                DataChanged();
            }
        }
        
        int period = 0;
        public int Period
        {
            get
            {
                return period;
            }
            set
            {
                period = value;
                isModified = true;
                DataChanged();
            }
        }
        
        int periodAmortisationFree = 0;
        public int PeriodAmortisationFree
        {
            get
            {
                return periodAmortisationFree;
            }
            set
            {
                periodAmortisationFree = value;
                isModified = true;
                DataChanged();
            }
        }

        int interestBinding = 0;
        public int InterestBinding
        {
            get
            {
                return interestBinding;
            }
            set
            {
                interestBinding = value;
                isModified = true;
                DataChanged();
            }
        }

        decimal interest = 0;
        public decimal Interest
        {
            get
            {
                return interest;
            }
            set
            {
                interest = value;
                isModified = true;
                DataChanged();
            }
        }
        
        decimal guthabenzins = 0;
        public decimal Guthabenzins
        {
            get
            {
                return guthabenzins;
            }
            set
            {
                guthabenzins = value;
                isModified = true;
                DataChanged();
            }
        }
        

        /// <summary>
        /// Compares only the six terms; parent and modified state are ignored, so a copy under a
        /// different parent compares equal. Name is compared by string value.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (!(obj is CreditVariant))
                return false;

            var v = (CreditVariant)obj;
            if (name != v.name)
                return false;
            if (period != v.period)
                return false;
            if (periodAmortisationFree != v.periodAmortisationFree)
                return false;
            if (interestBinding != v.interestBinding)
                return false;
            if (interest != v.interest)
                return false;
            if (guthabenzins != v.guthabenzins)
                return false;
            return true;
        }

        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        public override string ToString()
        {
            // Null for a variant that was never named or read.
            return Name;
        }

        public override bool IsModified
        {
            get { return isModified; }
        }

        /// <summary>
        /// Writes only the child elements; the caller opens and closes the surrounding element.
        /// XmlConvert formats independently of culture, so an interest of 4.5 is written as "4.5".
        /// </summary>
        public override void Write(XmlWriter p_Writer)
        {
            p_Writer.WriteStartElement("NAME");
            p_Writer.WriteString(name);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("PERIOD");
            p_Writer.WriteString(XmlConvert.ToString(period));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("PERIODAMORTISATIONFREE");
            p_Writer.WriteString(XmlConvert.ToString(periodAmortisationFree));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("INTERESTBINDING");
            p_Writer.WriteString(XmlConvert.ToString(interestBinding));
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement("INTEREST");
            p_Writer.WriteString(XmlConvert.ToString(interest));
            p_Writer.WriteEndElement();

            // Guthabenzins is stored under INTERESTRETURN, and Read expects the same element name.
            p_Writer.WriteStartElement("INTERESTRETURN");
            p_Writer.WriteString(XmlConvert.ToString(guthabenzins));
            p_Writer.WriteEndElement();
        }

        /// <summary>
        /// Expects the reader on the first child and loops until it meets an end element, leaving
        /// the reader on that end tag. Each ReadElementString moves past its element. Missing
        /// elements keep their current values, and a repeated element overwrites the earlier one.
        /// </summary>
        public override void Read(XmlReader reader)
        {
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement("NAME"))
                {
                    name = reader.ReadElementString("NAME");
                }
                else if (reader.IsStartElement("PERIOD"))
                {
                    period = XmlConvert.ToInt32(reader.ReadElementString("PERIOD"));
                }
                else if (reader.IsStartElement("PERIODAMORTISATIONFREE"))
                {
                    periodAmortisationFree = XmlConvert.ToInt32(reader.ReadElementString("PERIODAMORTISATIONFREE"));
                }
                else if (reader.IsStartElement("INTERESTBINDING"))
                {
                    interestBinding = XmlConvert.ToInt32(reader.ReadElementString("INTERESTBINDING"));
                }
                else if (reader.IsStartElement("INTEREST"))
                {
                    interest = XmlConvert.ToDecimal(reader.ReadElementString("INTEREST"));
                }
                else if (reader.IsStartElement("INTERESTRETURN"))
                {
                    guthabenzins = XmlConvert.ToDecimal(reader.ReadElementString("INTERESTRETURN"));
                }
                else
                {
                    // Any element other than the six known ones stops loading with an XmlException
                    // that names it. The message template is looked up through StringTable.
                    throw new XmlException(String.Format(StringTable.GetString("Element '{0}' wird erwartet!"), reader.Name));
                }
            };
            // Because the fields were set directly, clearing here leaves a freshly loaded variant
            // unmodified.
            isModified = false;
        }
        
        /// <summary>
        /// Returns the condition type of the parent CreditCondition, and falls back to Kredit when
        /// the parent is of any other type.
        /// </summary>
        public CreditConditionTyp GetDisplayCreditTyp()
        {
            if (Parent is CreditCondition)
                return ((CreditCondition)Parent).ConditionTyp;
            else
                return CreditConditionTyp.Kredit;
        }
    }
}
