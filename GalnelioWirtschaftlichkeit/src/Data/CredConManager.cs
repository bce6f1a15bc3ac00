namespace Galnelio.Wirtschaftlichkeit.Data
{
    using System;
    using System.Collections;
    using System.IO;
    using System.Reflection;
    using System.Text;
    using System.Windows.Forms;
    using System.Xml;

    using Galnelio.Helper;

    /// <summary>
    /// Manages the list of credit conditions.
    /// </summary>
    public class CredConManager : DocData
    {
        public CredConManager(DocData parent)
            : base(parent)
        {
        }

        #region Member

        /// <summary>
        /// Name of the file.
        /// </summary>
        private static string fileName = "CredConData.xml";

        /// <summary>
        /// Directory of the file.
        /// </summary>
        private string directory;

        /// <summary>
        /// Indicates, that the data are modified.
        /// </summary>
        private bool isModified = false;

        /// <summary>
        /// List of CreditCondition
        /// </summary>
        private ArrayList creditConditions = new ArrayList();

        #endregion Member

        #region Properties

        ///<summary>
        ///Returns true, if the data has been modified, so that it is worth saving.
        ///</summary>
        public override bool IsModified
        {
            get
            {
                return this.isModified;
            }
        }

        /// <summary>
        /// Anzahl der Konditionen.
        /// </summary>
        public int ConditionCount
        {
            get
            {
                return this.creditConditions.Count;
            }
        }

        /// <summary>
        /// Anzahl der Konditionen vom Type Kredit.
        /// </summary>
        public int ConditionKreditCount
        {
            get
            {
                int result = 0;

                for (int index = 0; index < this.creditConditions.Count; index++)
                {
                    // Each count is a full scan of the list, so calling the counts inside a loop
                    // costs quadratic time.
                    if (((CreditCondition)this.creditConditions[index]).ConditionTyp != CreditConditionTyp.Kredit)
                    {
                        continue;
                    }

                    result++;
                }

                return result;
            }
        }

        /// <summary>
        /// Anzahl der Konditionen vom Type Bausparer.
        /// </summary>
        public int ConditionBausparerCount
        {
            get
            {
                int result = 0;

                foreach (CreditCondition curCondition in this.creditConditions)
                {
                    if (curCondition.ConditionTyp == CreditConditionTyp.Bausparer)
                    {
                        result++;
                    }
                }

                return result;
            }
        }

        /// <summary>
        /// Anzahl der Konditionen vom Type Leasing.
        /// </summary>
        public int ConditionLeasingCount
        {
            get
            {
                int result = 0;

                foreach (CreditCondition curCondition in this.creditConditions)
                {
                    if (curCondition.ConditionTyp == CreditConditionTyp.Leasing)
                    {
                        result++;
                    }
                }

                return result;
            }
        }

        #endregion Properties

        #region Methods

        /// <summary>
        /// Returns the <see cref="CreditCondition"/>.
        /// </summary>
        /// <param name="index">The index of the element that should be returned.</param>
        /// <returns>Den Konditions an der Stelle index.</returns>
        public CreditCondition GetCondition(int index)
        {
            // An index out of range gives null instead of an exception, and the typed lookup
            // relies on this.
            return index >= 0 && index < this.creditConditions.Count
                ? (CreditCondition)this.creditConditions[index]
                : null;
        }

        /// <summary>
        /// Returns the <see cref="CreditCondition"/>.
        /// </summary>
        /// <param name="index">The index of the element that should be returned.</param>
        /// <param name="p_ConditionTyp">Type of the credit condition like kredit, bausparer or leasing.</param>
        /// <returns>Den Konditions an der Stelle index.</returns>
        public CreditCondition GetCondition(int index, CreditConditionTyp p_ConditionTyp)
        {
            CreditCondition result = null;
            int curCount = 0;

            // The index here counts only conditions of the given type. For example, with Kredit,
            // Leasing, Kredit, index 1 for Kredit returns the third entry. The result is null if
            // there are not that many of the type.
            for (int i = 0; i < this.ConditionCount; i++)
            {
                if (this.GetCondition(i).ConditionTyp != p_ConditionTyp)
                {
                    continue;
                }

                if (curCount == index)
                {
                    result = this.GetCondition(i);
                    break;
                }

                curCount++;
            }

            return result;
        }

        /// <summary>
        /// Returns the <see cref="CreditConditionTyp.Kredit"/>.
        /// </summary>
        /// <param name="index">The index of the element that should be returned.</param>
        /// <returns>Den Konditions an der Stelle index.</returns>
        public CreditCondition GetConditionKredit(int index)
        {
            return this.GetCondition(index, CreditConditionTyp.Kredit);
        }

        /// <summary>
        /// Returns the <see cref="CreditConditionTyp.Bausparer"/>.
        /// </summary>
        /// <param name="index">The index of the element that should be returned.</param>
        /// <returns>Den Konditions an der Stelle index.</returns>
        public CreditCondition GetConditionBausparer(int index)
        {
            return this.GetCondition(index, CreditConditionTyp.Bausparer);
        }

        /// <summary>
        /// Returns the <see cref="CreditConditionTyp.Leasing"/>.
        /// </summary>
        /// <param name="index">The index of the element that should be returned.</param>
        /// <returns>Den Konditions an der Stelle index.</returns>
        public CreditCondition GetConditionLeasingt(int index)
        {
            return this.GetCondition(index, CreditConditionTyp.Leasing);
        }

        /// <summary>
        /// Gibt den Index der condition zurück.
        /// </summary>
        /// <param name="condition">Die Condition die gesucht werden soll.</param>
        /// <returns>Der Index.</returns>
        public int Index(CreditCondition condition)
        {
            return this.creditConditions.IndexOf(condition);
        }

        /// <summary>
        /// Returns the position of the given credit condition among the
        /// credit conditions with the same type.
        /// </summary>
        /// <param name="condition">The credit condition to look up.</param>
        /// <returns>The index, or -1 if no condition is given.</returns>
        public int IndexWithTyp(CreditCondition condition)
        {
            // The result starts at -1 and is increased once per condition of the same type until
            // the given condition is reached. For example, with two Kredit entries the second one
            // gives 1.
            int result = -1;

            if (condition == null)
            {
                return result;
            }

            foreach (CreditCondition tempCreditCondition in this.creditConditions)
            {
                if (tempCreditCondition.ConditionTyp != condition.ConditionTyp)
                {
                    continue;
                }

                result++;

                if (tempCreditCondition == condition)
                {
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// Eine neue Condition erzeugen.
        /// </summary>
        /// <returns>Die erzeugte Condition.</returns>
        public CreditCondition NewCondition()
        {
            int index;
            CreditCondition result = new CreditCondition(this);

            // ArrayList.Add returns the position of the new entry. Modified state and DataChanged
            // follow only after the add.
            index = this.creditConditions.Add(result);
            if (index < 0)
            {
                return null;
            }

            this.isModified = true;
            this.DataChanged();
            return result;
        }

        /// <summary>
        /// Erzeugt eine neue Condition aus der übergebenen Condition.
        /// </summary>
        /// <param name="p_Condition">Die Condition nach dem Vorbild der wir eine neue erzeugen.</param>
        /// <returns>Die erzeugte Condition.</returns>
        public CreditCondition NewCondition(CreditCondition p_Condition)
        {
            int index;
            CreditCondition newCondition = new CreditCondition(this, p_Condition);

            // The copy gets this manager as its owner and is added at the end of the list.
            index = this.creditConditions.Add(newCondition);

            if (index < 0)
            {
                return null;
            }

            this.isModified = true;
            this.DataChanged();
            return newCondition;
        }

        /// <summary>
        /// Eine Condition löschen.
        /// </summary>
        /// <param name="creditCondition">Die zu löschende Condition.</param>
        /// <returns>Löschen hat geklappt.</returns>
        public bool DeleteCondition(CreditCondition creditCondition)
        {
            // The method returns true and marks the data modified even when the condition was not
            // in the list.
            if (this.creditConditions != null && this.creditConditions.Contains(creditCondition))
            {
                this.creditConditions.Remove(creditCondition);
            }

            this.isModified = true;
            this.DataChanged();
            return true;
        }

        /// <summary>
        /// Eine Condition löschen.
        /// </summary>
        /// <param name="index">Der index der zu löschenden Condition.</param>
        /// <returns>Löschen hat geklappt.</returns>
        public bool DeleteCondition(int index)
        {
            // An out-of-range index leaves the list and the modified flag unchanged.
            if (index < 0 || index >= this.creditConditions.Count)
            {
                return false;
            }

            this.creditConditions.RemoveAt(index);

            this.isModified = true;
            this.DataChanged();
            return true;
        }

        /// <summary>
        /// Erzeugt einen neuen Namen für condition.
        /// </summary>
        /// <param name="condition">Die Condition, für die der Name erzeugt werden soll.</param>
        /// <returns>Der erzeugte Name.</returns>
        private string CreateNewName(CreditCondition condition)
        {
            // The generated name is currently the condition's own name.
            return condition.Name;
        }

        /// <summary>
        /// Eine Condition mit dem Datenbestand der übergebenen Condition synchronisieren.
        /// </summary>
        /// <param name="condition">Die Condition nach deren Vorbild eine andere synchronisiert werden soll.</param>
        /// <returns>Die gefundene Condition oder die neu angelegte, wenn keine passende gefunden wird.</returns>
        public CreditCondition SyncCondition(CreditCondition condition)
        {
            System.DateTime conditionDate;
            CreditCondition curCondition = null;
            CreditCondition newCondition = null;
            bool hasSameName = false;

            System.Collections.IEnumerator ienumerator = this.creditConditions.GetEnumerator();
            // The loop ends at the first match, and that existing instance is returned instead of
            // a copy.
            while (ienumerator.MoveNext() && newCondition == null)
            {
                curCondition = (CreditCondition)ienumerator.Current;
                if (curCondition == null)
                {
                    continue;
                }

                // A condition counts as the same only if it is Similar, has the same name (or the
                // generated name) and has an equal Date. If any of these differ, a new entry is
                // added.
                if (condition.Similar(curCondition))
                {
                    string newName = this.CreateNewName(condition);
                    if (curCondition.Name.Equals(condition.Name) || curCondition.Name.Equals(newName))
                    {
                        conditionDate = curCondition.Date;
                        if (conditionDate.Equals(condition.Date))
                        {
                            newCondition = curCondition;
                        }
                    }
                }

                // This is checked for every entry visited, so it records whether the name is
                // already taken even when the entry is not a match.
                if (curCondition.Name.Equals(condition.Name))
                {
                    hasSameName = true;
                }
            }

            if (newCondition != null)
            {
                return newCondition;
            }

            System.String strMessage = StringTable.GetString("Die Datenbasis wurde verändert! Andere Konditionsdaten verändern den Namen der Kondition.");
            System.String strHeading = StringTable.GetString("Datenbasis verändert");

            // A taken name leads to the overload that passes a name from CreateNewName, so the
            // copy is built with an explicit name.
            if (!hasSameName)
            {
                newCondition = new CreditCondition(this, condition);
            }
            else
            {
                newCondition = new CreditCondition(this, condition, this.CreateNewName(condition));
            }

            // Any condition not found is added, and the user is told in a message box each time
            // that happens.
            this.creditConditions.Add(newCondition);
            MessageBox.Show(strMessage, strHeading, MessageBoxButtons.OK, MessageBoxIcon.Information);
            this.DataChanged();
            return newCondition;
        }

        /// <summary>
        /// Removes all project specific credit conditions.
        /// </summary>
        public void RemoceProjektSpecificCredits()
        {
            // The loop runs backwards so that RemoveAt does not shift entries that have not been
            // visited yet. Removing entries here neither sets isModified nor calls DataChanged.
            for (int index = this.ConditionCount - 1; index >= 0; index--)
            {
                if (this.GetCondition(index).Projektspezifisch)
                {
                    this.creditConditions.RemoveAt(index);
                }
            }
        }

        /// <summary>
        /// Write all data to the CredCon file.
        /// </summary>
        public void WriteToFile()
        {
            XmlTextWriter writer = null;

            this.directory = getAndCreateUserDirectory();

            writer = new XmlTextWriter(this.directory + "\\" + fileName, new UTF8Encoding());
            writer.Formatting = Formatting.Indented;
            writer.Indentation = 2;
            writer.IndentChar = ' ';
            // The document is written with standalone="yes".
            writer.WriteStartDocument(true);
            writer.WriteStartElement("CreditCondition.List");

            IEnumerator enumerator = this.creditConditions.GetEnumerator();
            while (enumerator.MoveNext())
            {
                // The user file holds only program conditions that are not project specific. The
                // other non-project conditions go through Write(XmlWriter), so each condition
                // belongs to exactly one of the two outputs.
                if (((CreditCondition)enumerator.Current).Projektspezifisch)
                {
                    continue;
                }

                if (!((CreditCondition)enumerator.Current).ProgramCredit)
                {
                    continue;
                }

                writer.WriteStartElement("CreditCondition");
                ((CreditCondition)enumerator.Current).Write(writer);
                writer.WriteEndElement();
            }

            writer.WriteEndElement();

            writer.WriteEndDocument();
            writer.Flush();
            writer.Close();
        }

        /// <summary>
        /// Read all data from the CredCon file.
        /// </summary>
        public void ReadFromFile()
        {
            XmlTextReader reader = null;
            try
            {
                // The folder is LocalApplicationData\CompanyName\ProductName, and the bundled
                // default file is copied there first if it is missing, so the existence check
                // below normally succeeds on the first run as well.
                this.directory = getAndCreateUserDirectory();

                if (File.Exists(this.directory + "\\" + fileName))
                {
                    reader = new XmlTextReader(this.directory + "\\" + fileName);
                    // With no resolver, the reader loads no external resources that the file
                    // refers to.
                    reader.XmlResolver = null;
                    reader.WhitespaceHandling = WhitespaceHandling.None;
                    reader.MoveToContent();
                    // The reader must stand inside the list element before Read runs, because Read
                    // only looks for CreditCondition start elements.
                    reader.ReadStartElement("CreditCondition.List");

                    // Read appends to the existing list without clearing it, so calling this twice
                    // loads every condition twice.
                    this.Read(reader);

                    reader.Close();
                }
            }
            catch (Exception exc)
            {
                // The reader is closed before rethrowing, so a failed read does not keep the file
                // open.
                if (reader != null)
                {
                    reader.Close();
                }

                throw exc;
            }
        }

        /// <summary>
        /// Write data to the xml writer.
        /// </summary>
        /// <param name="p_Writer">The XML writer.</param>
        public override void Write(XmlWriter p_Writer)
        {
            IEnumerator enumerator = this.creditConditions.GetEnumerator();

            while (enumerator.MoveNext())
            {
                if (((CreditCondition)enumerator.Current).Projektspezifisch)
                {
                    continue;
                }

                // This is the reverse of the WriteToFile filter: only non-project, non-program
                // conditions go into the caller's document, and program conditions stay in the
                // user file.
                if (((CreditCondition)enumerator.Current).ProgramCredit)
                {
                    continue;
                }

                p_Writer.WriteStartElement("CreditCondition");
                ((CreditCondition)enumerator.Current).Write(p_Writer);
                p_Writer.WriteEndElement();
            }
        }

        /// <summary>
        /// Read the credit conditions from the xml reader.
        /// </summary>
        /// <param name="reader">The xml reader.</param>
        public override void Read(XmlReader reader)
        {
            // The loop stops at the first element that is not a CreditCondition, which is usually
            // the list's end tag. Each entry is added after its content is read, and its end tag
            // is consumed before the next check.
            while (reader.IsStartElement("CreditCondition"))
            {
                reader.Read();
                CreditCondition condition = new CreditCondition(this);
                condition.Read(reader);
                this.creditConditions.Add(condition);
                reader.ReadEndElement();
            }
        }
        #endregion Methods

        /// <summary>
        /// Extract the data xml to the local application data directory.
        /// </summary>
        /// <param name="p_path">The directory, the data should be extracted to.</param>
        public static void extractFilesToUserPath(string p_path)
        {
            try
            {
                int length;
                byte[] buffer = new byte[0x1000];
                Assembly executingAssembly = Assembly.GetEntryAssembly();
                Stream input = null;
                FileStream output = null;

                // An existing file is never overwritten, so user changes survive later starts, and
                // a new default only reaches users who have no file yet.
                if (!File.Exists(p_path + "\\" + fileName))
                {
                    input = executingAssembly.GetManifestResourceStream("WirtschaftlichkeitData.CredCon.xml");
                    output = new FileStream(p_path + "\\" + fileName, FileMode.Create, FileAccess.Write);
                    // The resource is copied in 4096-byte blocks, and only the number of bytes
                    // actually read is written each time.
                    while ((length = input.Read(buffer, 0, 0x1000)) > 0)
                    {
                        output.Write(buffer, 0, length);
                    }

                    output.Close();
                    input.Close();
                }
            }
            catch (Exception)
            {
            }
        }

        #region Helper

        /// <summary>
        /// Returns a string pointing to the data directory specific for
        /// this app. If the directory doesn't exist, trys to create
        /// it. The data file is extracted there, if it is missing.
        /// </summary>
        /// <returns>Returns the application data directory.</returns>
        private static string getAndCreateUserDirectory()
        {
            string localAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).ToString();
            string companyDirectory = localAppDataPath + "\\" + Application.CompanyName;
            if (!Directory.Exists(companyDirectory))
            {
                Directory.CreateDirectory(companyDirectory);
            }

            string applicationDirectory = companyDirectory + "\\" + Application.ProductName;
            if (!Directory.Exists(applicationDirectory))
            {
                Directory.CreateDirectory(applicationDirectory);
            }

            extractFilesToUserPath(applicationDirectory);

            return applicationDirectory;
        }
        #endregion
    }
}
