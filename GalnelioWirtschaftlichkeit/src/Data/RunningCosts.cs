/*
 * Holds one document node's running-cost settings: itemised yearly cost amounts or, as an
 * alternative, a single percentage, plus an annual increase rate, a repair reserve and three
 * decimal tables keyed by integers. The hand-written setters flag the object as modified and call
 * DataChanged so the document can react. Write and Read convert the same element names to and from
 * XML, and both clear the modified flag afterwards. Which cost values are saved depends on Type.
 * TotalDurchschnitt averages the values in the total-costs table.
 */
namespace Galnelio.Wirtschaftlichkeit.Data
{
    using System;
    using System.Xml;
    using System.Runtime.CompilerServices;
    using System.Collections;
    using Galnelio.Contracts;

    public class RunningCosts : DocData
    {
        /// <summary>
        /// Creates the three tables up front so that Write, Read and the null-clearing setters can
        /// use them without null checks.
        /// </summary>
        public RunningCosts(DocData parent)
            : base(parent)
        {
            annualIncreaseDetail = new Hashtable();
            totalCostsDetail = new Hashtable();
            repairReserveDetail = new Hashtable();
        }

        /// <summary>
        /// Set by every hand-written setter and cleared by Write and Read. Netzanschluss and
        /// Einrichtung are auto-properties, so changing them leaves this flag alone, and neither of
        /// them is written or read as XML here.
        /// </summary>
        private bool isModified;
        private decimal annualIncrease;
        /// <summary>
        /// Holds integer keys when loaded by Read and decimal values. Write casts each value to
        /// decimal, so a value of any other boxed type makes saving throw.
        /// </summary>
        private Hashtable annualIncreaseDetail;
        /// <summary>
        /// Selects the branch in Write: the enum's default value saves the itemised amounts and the
        /// total-costs table, and any other value saves only Percentage.
        /// </summary>
        private RunningCostsType type;
        private decimal percentage;
        private decimal repair;
        private decimal service;
        private decimal counter;
        private decimal insurance;
        private decimal rent;
        private decimal administration;
        private decimal misc;
        private decimal repairReserve;
        private Hashtable totalCostsDetail;
        private Hashtable repairReserveDetail;

        /// <summary>
        /// Reports whether any hand-written setter has run since the last Read or Write.
        /// </summary>
        public override bool IsModified
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.isModified;
            }
        }

        /// <summary>
        /// Like the other scalar setters, this one sets the flag and raises DataChanged even when
        /// the new value equals the old one.
        /// </summary>
        public decimal AnnualIncrease
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.annualIncrease;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.annualIncrease = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public Hashtable AnnualIncreaseDetail
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.annualIncreaseDetail;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                // A null argument empties the current table instead of storing null, so the field
                // never becomes null. A non-null table is stored by reference, so later edits made
                // through the caller's table show up here without raising DataChanged.
                if (value != null)
                {
                    this.annualIncreaseDetail = value;
                }
                else
                {
                    this.annualIncreaseDetail.Clear();
                }
                this.isModified = true;
                this.DataChanged();
            }
        }

        public RunningCostsType Type
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.type;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.type = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// Persisted by Write only when Type is not the enum default.
        /// </summary>
        public decimal Percentage
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.percentage;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.percentage = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// This item and Service, Counter, Insurance, Rent, Administration and Misc are written
        /// only when Type is the enum default. Read still accepts them in any case.
        /// </summary>
        public decimal Repair
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.repair;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.repair = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Service
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.service;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.service = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Counter
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.counter;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.counter = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Insurance
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.insurance;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.insurance = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Rent
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.rent;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.rent = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Administration
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.administration;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.administration = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        public decimal Misc
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.misc;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.misc = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// Written whatever Type is, together with RepairReserveDetail.
        /// </summary>
        public decimal RepairReserve
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.repairReserve;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                this.repairReserve = value;
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// The table that TotalDurchschnitt averages. It is written only in the itemised (default
        /// Type) branch.
        /// </summary>
        public Hashtable TotalCostsDetail
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.totalCostsDetail;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                if (value != null)
                {
                    this.totalCostsDetail = value;
                }
                else
                {
                    this.totalCostsDetail.Clear();
                }
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// Persisted in every Type case, after RepairReserve.
        /// </summary>
        public Hashtable RepairReserveDetail
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return this.repairReserveDetail;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                if (value != null)
                {
                    this.repairReserveDetail = value;
                }
                else
                {
                    this.repairReserveDetail.Clear();
                }
                this.isModified = true;
                this.DataChanged();
            }
        }

        /// <summary>
        /// One-off costs of the grid connection, booked once over year 0 and the first year.
        /// </summary>
        public decimal Netzanschluss { get; set; }

        /// <summary>
        /// One-off costs of setting up (commissioning) the plant, booked once over year 0 and the first year.
        /// </summary>
        public decimal Einrichtung { get; set; }

        /// <summary>
        /// Returns the arithmetic mean of the table values. For {1: 100, 2: 200, 3: 600} the sum is
        /// 900 and the result is 900 / 3 = 300. Keys play no part. Every value must be a boxed
        /// decimal or the cast throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal TotalDurchschnitt()
        {
            decimal sum = 0;
            IDictionaryEnumerator ide = null;
            // An empty table returns 0 and so avoids a division by zero.
            if ((this.TotalCostsDetail != null) && (this.TotalCostsDetail.Count > 0))
            {
                ide = this.TotalCostsDetail.GetEnumerator();
                while (ide.MoveNext())
                {
                    sum += ((decimal)ide.Value);
                }
                sum = sum / TotalCostsDetail.Count;
            }
            return sum;
        }

        /// <summary>
        /// Writes only child elements into whatever element the caller has opened. The order is
        /// AnnualIncrease, the ADElement entries, Type, the Type-dependent values, RepairReserve,
        /// then the RDElement entries. Hashtable enumeration order is unspecified, so entries may
        /// come out in a different order between saves. Read does not depend on that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public override void Write(XmlWriter p_Writer)
        {
            IDictionaryEnumerator ide;

            p_Writer.WriteElementString("AnnualIncrease", XmlConvert.ToString(this.annualIncrease));

            ide = this.annualIncreaseDetail.GetEnumerator();
            while (ide.MoveNext())
            {
                p_Writer.WriteStartElement("ADElement");
                // The key is written with ToString, while Read parses it with XmlConvert.ToInt32.
                // A table whose keys are not integers can therefore be saved but not loaded again.
                p_Writer.WriteAttributeString("key", ide.Key.ToString());
                p_Writer.WriteString(XmlConvert.ToString((decimal)ide.Value));
                p_Writer.WriteEndElement();
            }

            // Writes the enum member name, which Read parses back case-insensitively.
            p_Writer.WriteElementString("Type", this.type.ToString());

            // default(RunningCostsType) is the member with value zero. In the other branch the
            // itemised amounts and TCElement entries are left out of the file.
            if (this.type == default(RunningCostsType))
            {
                p_Writer.WriteElementString("Repair", XmlConvert.ToString(this.repair));
                p_Writer.WriteElementString("Service", XmlConvert.ToString(this.service));
                p_Writer.WriteElementString("Counter", XmlConvert.ToString(this.counter));
                p_Writer.WriteElementString("Insurance", XmlConvert.ToString(this.insurance));
                p_Writer.WriteElementString("Rent", XmlConvert.ToString(this.rent));
                p_Writer.WriteElementString("Administration", XmlConvert.ToString(this.administration));
                p_Writer.WriteElementString("Misc", XmlConvert.ToString(this.misc));

                ide = this.totalCostsDetail.GetEnumerator();
                while (ide.MoveNext())
                {
                    p_Writer.WriteStartElement("TCElement");
                    p_Writer.WriteAttributeString("key", ide.Key.ToString());
                    p_Writer.WriteString(XmlConvert.ToString((decimal)ide.Value));
                    p_Writer.WriteEndElement();
                }
            }
            else
            {
                p_Writer.WriteElementString("Percentage", XmlConvert.ToString(this.percentage));
            }

            p_Writer.WriteElementString("RepairReserve", XmlConvert.ToString(this.repairReserve));

            ide = this.repairReserveDetail.GetEnumerator();
            while (ide.MoveNext())
            {
                p_Writer.WriteStartElement("RDElement");
                p_Writer.WriteAttributeString("key", ide.Key.ToString());
                p_Writer.WriteString(XmlConvert.ToString((decimal)ide.Value));
                p_Writer.WriteEndElement();
            }

            // Reached only when every write above succeeded. If the writer throws, the object
            // stays marked as modified.
            this.isModified = false;
        }

        /// <summary>
        /// Expects the reader to sit on the first child, or on the closing tag, of the caller's
        /// element. It loops until it reaches an EndElement and leaves that end tag for the caller
        /// to consume. Elements may come in any order. A scalar that is absent keeps its current
        /// in-memory value, while the tables always start out empty. Fields are assigned directly,
        /// so no DataChanged is raised while loading.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public override 
        void Read(XmlReader reader)
        {
            int newKey = 0;
            decimal newVal = 0;

            // Clearing first stops loaded entries from mixing with old ones. Hashtable.Add throws
            // on a duplicate key, so two entries with the same key in one table make the load
            // fail.
            this.annualIncreaseDetail.Clear();
            this.totalCostsDetail.Clear();
            this.repairReserveDetail.Clear();

            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement("Type"))
                {
                    // An unknown member name makes Enum.Parse throw.
                    this.type = (RunningCostsType)Enum.Parse(typeof(RunningCostsType), reader.ReadElementString("Type"), true);
                }
                else if (reader.IsStartElement("Percentage"))
                {
                    this.percentage = XmlConvert.ToDecimal(reader.ReadElementString("Percentage"));
                }
                else if (reader.IsStartElement("AnnualIncrease"))
                {
                    this.annualIncrease = XmlConvert.ToDecimal(reader.ReadElementString("AnnualIncrease"));
                }
                else if (reader.IsStartElement("Repair"))
                {
                    this.repair = XmlConvert.ToDecimal(reader.ReadElementString("Repair"));
                }
                else if (reader.IsStartElement("Service"))
                {
                    this.service = XmlConvert.ToDecimal(reader.ReadElementString("Service"));
                }
                else if (reader.IsStartElement("Counter"))
                {
                    this.counter = XmlConvert.ToDecimal(reader.ReadElementString("Counter"));
                }
                else if (reader.IsStartElement("Insurance"))
                {
                    this.insurance = XmlConvert.ToDecimal(reader.ReadElementString("Insurance"));
                }
                else if (reader.IsStartElement("Rent"))
                {
                    this.rent = XmlConvert.ToDecimal(reader.ReadElementString("Rent"));
                }
                else if (reader.IsStartElement("Administration"))
                {
                    this.administration = XmlConvert.ToDecimal(reader.ReadElementString("Administration"));
                }
                else if (reader.IsStartElement("RepairReserve"))
                {
                    this.repairReserve = XmlConvert.ToDecimal(reader.ReadElementString("RepairReserve"));
                }
                else if (reader.IsStartElement("Misc"))
                {
                    this.misc = XmlConvert.ToDecimal(reader.ReadElementString("Misc"));

                }
                else if (reader.IsStartElement("ADElement"))
                {
                    // The key attribute has to be read before ReadElementString, because that call
                    // moves the reader past the element. A missing or non-integer key makes the
                    // conversion throw.
                    newKey = XmlConvert.ToInt32(reader.GetAttribute("key"));
                    newVal = XmlConvert.ToDecimal(reader.ReadElementString("ADElement"));
                    this.annualIncreaseDetail.Add(newKey, newVal);
                }
                else if (reader.IsStartElement("TCElement"))
                {
                    newKey = XmlConvert.ToInt32(reader.GetAttribute("key"));
                    newVal = XmlConvert.ToDecimal(reader.ReadElementString("TCElement"));
                    this.totalCostsDetail.Add(newKey, newVal);
                }
                else if (reader.IsStartElement("RDElement"))
                {
                    newKey = XmlConvert.ToInt32(reader.GetAttribute("key"));
                    newVal = XmlConvert.ToDecimal(reader.ReadElementString("RDElement"));
                    this.repairReserveDetail.Add(newKey, newVal);
                }
                else
                {
                    // Any element not listed above aborts the load with an XmlException. The
                    // message comes from the localized string table and contains the element's
                    // name.
                    throw new XmlException(string.Format(StringTable.GetString("Element2NotExpected"), reader.Name));
                }
            }

            // The in-memory state now matches the source, so the object counts as unmodified.
            this.isModified = false;
        }
    }
}
