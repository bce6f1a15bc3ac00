/*
 * Holds one project's customer, tax, installation, financing and self-consumption data, and saves
 * or loads them as an indented XML file. The FileName setter splits a full path into a directory
 * part and a name part, and both reading and writing join the two again. A demo flag makes several
 * getters return fixed example content and makes several setters ignore their input. Cached yearly
 * result arrays are set to null in DocumentChanged, so values computed before an edit are dropped
 * before the base class handles the change.
 */
using System;
using System.IO;
using System.Xml;
using System.Windows;
using System.Text;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    #region Project

    /// <summary>
    /// Repräsentiert das Project.
    /// </summary>
    public partial class Project : Document
    {
        /// <summary>
        /// Faktor zur CO2 berechnung
        /// </summary>
        public static readonly decimal CO2Faktor = 0.0008m;

        /// <summary>
        /// Covers only this object's own fields; IsModified ORs it with the flags of the
        /// sub-objects.
        /// </summary>
        private bool isModified;
        /// <summary>
        /// Cleared after a completed write or read from file.
        /// </summary>
        private bool isNew;

        private string fileName;
        /// <summary>
        /// Keeps its trailing backslash, so path + fileName rebuilds the full file path used by
        /// WriteToFile and ReadFromFile.
        /// </summary>
        private string path;     
        private string description;

        private Address customer;
        private Tax tax;
        private Installation installation;
        private Financing financing;
        private Eigenstromnutzung eigenstromnutzung;

        private int version = 0;
        private bool _isDemo = false;

        /// <summary>
        /// When true, the FileName, Description and Customer getters return example content, and
        /// the FileName, Description and Customer setters leave the stored values untouched.
        /// </summary>
        public bool isDemo {
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
				return this._isDemo;
			}
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set {
				this._isDemo = value;
			}
		}

        /// <summary>
        /// Cached calculation results; DocumentChanged resets all six of these arrays to null.
        /// </summary>
        private decimal[] depreciation;
        private decimal[] residualValue;
        private decimal[] accountBalance;
        private decimal[] accountBalanceDirektverbrauch;
        private decimal[][] creditAmortisation;
        private decimal[][] creditResidualDebt;

        /// <summary>
        /// Twelve fixed factors; the fourth and fifth entries (0.124) are the largest.
        /// </summary>
        private readonly decimal[] monthProfit = { 0.036m, 0.065m, 0.119m, 0.124m, 0.124m, 0.119m, 0.098m, 0.093m, 0.072m, 0.065m, 0.057m, 0.059m };

        #region Properties

        /// <summary>
        /// Gibt an, ob das Dokument geändert wurde.
        /// </summary>
        public override bool IsModified
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                // The non-short-circuit | evaluates every operand, so each listed sub-object's
                // flag is read, and each must be non-null.
                return this.isModified | this.tax.IsModified | this.installation.IsModified | this.financing.IsModified | this.customer.IsModified;
            }
        }

        /// <summary>
        /// Gibt an, ob die Datei neu ist oder nicht.
        /// </summary>
        public bool IsNew
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                return this.isNew;
            }
        }

        /// <summary>
        /// Gibt den Dateinamen sowie den Pfad an.
        /// </summary>
        public string FileName
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                if (this.isDemo) {
					// In demo mode the localized example project name replaces the stored name.
					return (VorschauHelper.Strings as Strings).Demo_ExampleProject;
				} else {
					return this.fileName;
				}
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set {
                // In demo mode the path, the name and Caption all keep their previous values.
                if (this.isDemo)
                    return;

                int last = 0;
                int i;

                // Finds the last backslash, starting the search at index 1. Example:
                // "C:\Daten\p.xml" has its last backslash at index 8, so path becomes "C:\Daten\"
                // and fileName becomes "p.xml".
                while ((i = value.IndexOf('\\', last + 1)) >= 0)
                {
                    last = i;
                }

                this.path = value.Substring(0, last + 1);
                this.fileName = value.Substring(last + 1);
                
                // A value ending in a backslash gives an empty name, and in that case the modified
                // flag is not set.
                if (this.fileName != String.Empty)
                {
                    this.isModified = true;
                }

                // Caption is refreshed through the getter, so it shows the plain name without the
                // directory.
                this.Caption = this.FileName;
            }
        }

        /// <summary>
        /// Gibt den Pfad zum Dokument an.
        /// </summary>
        public string Path
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                return this.path;
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set {
                // If the value ends with the example project name, Replace removes every
                // occurrence of that name, so it does not become part of the stored directory.
                if (!value.EndsWith((VorschauHelper.Strings as Strings).Demo_ExampleProject)) {
					this.path = value;
				} else {
					this.path = value.Replace((VorschauHelper.Strings as Strings).Demo_ExampleProject, string.Empty);
				}
                
                
                this.Caption = this.FileName;

                // The flag is set on every call, including in demo mode.
                this.isModified = true;
            }
        }

        /// <summary>
        /// Gibt die Beschreibung an.
        /// </summary>
        public string Description
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                if (this.isDemo) {
                    // The demo description is the example name with each "Vorschau" wrapped in
                    // brackets.
                    return (VorschauHelper.Strings as Strings).Demo_ExampleProject.Replace("Vorschau", "[Vorschau]");
                }
                return description;
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set {
                // In demo mode the value is discarded, but the modified flag and Caption are still
                // updated.
                if(!this.isDemo)
                    description = value;
                this.isModified = true;
                this.Caption = this.FileName;
            }
        }

        /// <summary>
        /// Gibt die Kundendaten an.
        /// </summary>
        public Address Customer
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                Address returnAddress = null;
                
                if (this.isDemo)
                {
                    // A fresh Address is built on each get in demo mode, so changes made to a
                    // returned demo address do not survive to the next read.
                    returnAddress = new Address(this, this.isDemo);
                }

                return isDemo ? returnAddress : this.customer;
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set {
                // In demo mode the stored customer stays unchanged, yet the document is still
                // marked modified.
                if(!this.isDemo)
                    this.customer = value;
                this.isModified = true;
                this.Caption = this.FileName;
            }
        }

        /// <summary>
        /// Gibt die Steuerwerte an.
        /// </summary>
        public Tax Tax
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                return this.tax;
            }
        }

        /// <summary>
        /// Gibt die Anlagenwerte an.
        /// </summary>
        public Installation Installation
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                return this.installation;
            }
        }

        /// <summary>
        /// Gibt die Finanzierungsdaten an.
        /// </summary>
        public Financing Financing
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get {
                return this.financing;
            }
        }

        public Eigenstromnutzung Eigenstromnutzung
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get
            {
                return this.eigenstromnutzung;
            }
        }

        /// <summary>
        /// Gibt das letzte Jahr der Berechnung an (INBETRIEBNAHME + JAHRE - 1).
        /// </summary>
        public int LastYear
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get
            {
                // Years are counted from 1, the year of commissioning: the duration in years, and
                // one more when the plant starts after January, so that the last year holds the
                // remaining months. Example: start in April, duration 20 gives 21.
                return (int)this.Duration() + (this.MonthBegin() == 1 ? 0 : 1);
            }
        }

        public int Version
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get { return this.version; }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			set { this.version = value; }
        }
        #endregion


        /// <summary>
        /// Ein Wert im Hauptdokument hat sich geändert.
        /// </summary>
        /// <param name="data">Geänderte Header-Daten.</param>
        /// <returns></returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public override bool DocumentChanged(DocData data)
        {

            // Clears all cached results before the base class handles the change.
            this.accountBalance = null;
            this.residualValue = null;
            this.depreciation = null;
            this.creditResidualDebt = null;
            this.creditAmortisation = null;
            this.accountBalanceDirektverbrauch = null;

            return base.DocumentChanged(data);
        }

        /// <summary>
        /// Speichert das Dokument in der Datei.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public override void WriteToFile()
        {
            // The writer is created with a UTF8Encoding that writes no byte order mark. No XML
            // declaration is written, because WriteStartDocument is not called.
            XmlTextWriter xtw = new XmlTextWriter(this.path + this.fileName, new UTF8Encoding());
            
            xtw.Formatting = Formatting.Indented;
            xtw.Indentation = 4;
            xtw.IndentChar = ' ';

            xtw.WriteStartElement(XmlTag.FILE);
            // The root element always carries version "2", whatever the Version property holds.
            xtw.WriteAttributeString(XmlTag.VERSION, "2");

            // Sections are written in this order. In demo mode the Customer getter supplies a
            // fresh example address instead of the stored customer.
            this.Customer.WriteOut(xtw);
            this.Tax.WriteOut(xtw);
            this.Installation.WriteOut(xtw);
            this.Financing.WriteOut(xtw);
            this.Eigenstromnutzung.WriteOut(xtw);

            xtw.WriteEndElement();

            // Closing flushes the buffered XML to the file.
            xtw.Close();

            // Marks the document as saved.
            this.isNew = false;
        }

        /// <summary>
        /// Lesen aus einem Stream.
        /// </summary>
        /// <param name="fileStream">Stream der Datei.</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public void ReadFromFile(Stream fileStream)
        {
            XmlTextReader xtr = new XmlTextReader(fileStream);
            // With no resolver, external DTDs and entities referenced by the file are not fetched.
            xtr.XmlResolver = null;
            
            xtr.WhitespaceHandling = WhitespaceHandling.None;

            while (xtr.Read())
            {
                // MoveToContent skips whitespace, comments and processing instructions. Elements
                // whose names match no case, such as the root, fall through, so Read continues
                // into their children.
                if (xtr.MoveToContent() == XmlNodeType.Element)
                {
                    switch (xtr.Name)
                    {
                        case XmlTag.IDENTITY:
                            {
                                // Only the identity section has its start tag consumed here before
                                // the sub-object reads. The other readers receive the reader
                                // positioned on their own start tag.
                                xtr.ReadStartElement(XmlTag.IDENTITY);
                                // In demo mode Customer returns a temporary address, so the
                                // identity data read here is not kept.
                                this.Customer.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.TAXDEBIT:
                            {
                                this.Tax.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.INSTALATION:
                            {
                                this.Installation.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.FINANCING:
                            {
                                this.Financing.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.ENERGYUSAGE:
                            {
                                this.Eigenstromnutzung.ReadStart(xtr);
                                break;
                            }
                    }
                }
            }
            xtr.Close();
            // The stream comes from the caller, and closing the reader here also ends its use of
            // that stream.
            this.isNew = false;
        }

        /// <summary>
        /// Lesen aus der Datei.
        /// </summary>
        /// <param name="fileName">Name der Datei.</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public override void ReadFromFile(string fileName)
        {
            // Splits the argument into path and fileName. A non-empty name also marks the document
            // as modified and updates Caption; in demo mode nothing changes, so the previous path
            // and name are opened.
            this.FileName = fileName;

            // The same dispatch as the stream overload, but reading from the file named by the
            // joined path.
            XmlTextReader xtr = new XmlTextReader(this.path + this.fileName);
            xtr.XmlResolver = null;

            xtr.WhitespaceHandling = WhitespaceHandling.None;

            while (xtr.Read())
            {
                if (xtr.MoveToContent() == XmlNodeType.Element)
                {
                    switch (xtr.Name)
                    {
                        case XmlTag.IDENTITY:
                            {
                                // As in the stream overload, the identity start tag is consumed
                                // before the customer reads its content.
                                xtr.ReadStartElement(XmlTag.IDENTITY);
                                this.Customer.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.TAXDEBIT:
                            {
                                this.Tax.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.INSTALATION:
                            {
                                this.Installation.ReadStart(xtr);
                                break;
                            }
                        case XmlTag.FINANCING:
                            {
                                this.Financing.ReadStart(xtr);
                                break;
                            }

                        case XmlTag.ENERGYUSAGE:
                            {
                                    this.Eigenstromnutzung.ReadStart(xtr);  
                                break;
                            }
                    }
                }
            }
            xtr.Close();
            // Marks the document as loaded from an existing file.
            this.isNew = false;
        }
    }

    #endregion
}
