/*
 * Keeps the program-wide calculation settings (VAT, business tax, tax allowance, depreciation
 * values, twelve monthly factors and three restriction choices), along with the user address,
 * proxy data and working paths, and stores them as XML in a per-user file. The constructor fills
 * in defaults and creates the folders. Building the settings folder also copies an embedded
 * default file there when none exists yet. ReadFromFile opens that file, enters the AppSettings
 * root and hands the reader to Read, which walks the child elements; WriteToFile writes the same
 * root and lets Write emit the children in the form Read expects. Most setters set isModified and
 * call DataChanged, and IsModified reports that flag.
 */
namespace Galnelio.Wirtschaftlichkeit.Data
{
	using System;
	using System.IO;
	using System.Net;
	using System.Reflection;
	using System.Text;
	using System.Windows.Forms;
	using System.Xml;
	using Galnelio.Practices;
	
	/// <summary>
	/// The nested Address, CredConManager and PaymentEeg objects receive this instance in their
	/// constructors, and Write and Read hand the Address and CredConManager elements over to them.
	/// </summary>
	public class AppSettings : Document
	{
		//---------------------------------------------------------------	
		// VARIABLEN
		//---------------------------------------------------------------	
		private static string fileName = "wirtschaftlichkeit.user.config";
		
		/// <summary>
		/// Help file name, joined with directoryHelp in the Help property.
		/// </summary>
		private string helpFile;
		/// <summary>
		/// Folder name appended under the documents path by getAndCreateUserDirectoryProject, so it
		/// must be assigned before that call in the constructor.
		/// </summary>
		private string projectDir;
		private string fileExt;
		/// <summary>
		/// Settings folder under local application data; WriteToFile and ReadFromFile build the
		/// settings file path from it.
		/// </summary>
		private string directory;
		/// <summary>
		/// Captured from the current working directory at construction, so Help depends on where
		/// the process was started.
		/// </summary>
		private string directoryHelp;
		/// <summary>
		/// Project folder, returned by ProjectDir with a trailing separator.
		/// </summary>
		private string directoryUserData;

		private bool _isDemo;
		
		private WebProxy _Proxy;
		private bool _ProxyVerwenden;
		
		/// <summary>
		/// Set by the tracking setters and reset to false at the end of the constructor.
		/// </summary>
		private bool isModified;
		
		private Address user;
		
		private CredConManager credConManager;
		
		private PaymentEeg paymentEegApplication;
		
		private PaymentEeg paymentEegUser;
		
		private decimal vat;
		
		private decimal businessTax;
		
		private decimal taxAllowance;
		
		private int minDeprDuration;
		
		private decimal specialDepr;
		
		/// <summary>
		/// Twelve factors indexed by month minus one, read by both GetMonthProfit overloads.
		/// </summary>
		private decimal[] monthProfit;
		
		private decimal taxDegressive;
		
		private bool checkVATVersion21;
		
		/// <summary>
		/// Each of the three restriction fields is written as three boolean attributes and passed
		/// together into the payment lookups.
		/// </summary>
		private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2009;
		
		private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2010;
		
		private PaymentEegRestrictionAfter2009 paymentEegRestrictionAfter2009_2011;
		
		//---------------------------------------------------------------	
		// PROPERTIES
		//---------------------------------------------------------------	
		
		public bool isDemo
		{
			get	{ return _isDemo; }
			// Unlike the tax setters, this setter neither sets isModified nor calls DataChanged,
			// and the same holds for Proxy and ProxyVerwenden.
			set	{ _isDemo = value;}
		}
		
		/// <summary>
		/// für den weltweiten Internetzugriff.
		/// </summary>
		public WebProxy Proxy
		{
			get	{ return _Proxy; }
			set	{ _Proxy = value;}
		}
		
		/// <summary>
		/// für den weltweiten Internetzugriff.
		/// </summary>
		public bool ProxyVerwenden
		{
			get	{ return _ProxyVerwenden; }
			set	{ _ProxyVerwenden = value;}
		}
		
		public bool CheckVATVersion21
		{
			get {
				
				return this.checkVATVersion21;
			}
			set {
				this.checkVATVersion21 = value;
				// The flag is set before DataChanged runs, so a handler that checks IsModified
				// already sees true; the other tracking setters keep the same order.
				this.isModified = true;
				DataChanged();
			}
		}
		
		public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2009
		{
			get {
				
				return this.paymentEegRestrictionAfter2009_2009;
			}
			set {
				this.paymentEegRestrictionAfter2009_2009 = value;
				this.isModified = true;
				DataChanged();
			}
		}
		
		public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2010
		{
			get {
				
				return this.paymentEegRestrictionAfter2009_2010;
			}
			set {
				this.paymentEegRestrictionAfter2009_2010 = value;
				this.isModified = true;
				DataChanged();
			}
		}
		
		public PaymentEegRestrictionAfter2009 PaymentEegRestrictionAfter2009_2011
		{
			get {

				return this.paymentEegRestrictionAfter2009_2011;
			}
			set {
				this.paymentEegRestrictionAfter2009_2011 = value;
				this.isModified = true;
				DataChanged();
			}
		}
		
		public decimal TaxDegressive {
			get {
				return this.taxDegressive;
			}
			set {
				this.taxDegressive = value;
				this.isModified = true;
				DataChanged();
			}
		}
		
		public decimal PaymentEegUserGetPayment(int jahrDerInbetriebnahme, int p_monatDerInbetriebnahme, InstallationType type, decimal size) {

			// Looks the payment up through the PaymentEeg held in PaymentEegApplication, passing
			// the three stored restriction choices rather than values from the caller, and returns
			// what that GetPayment overload yields for year, month, type and size.
			return PaymentEegApplication.GetPayment(jahrDerInbetriebnahme, p_monatDerInbetriebnahme,
			                                        type, this.paymentEegRestrictionAfter2009_2009,
			                                        this.paymentEegRestrictionAfter2009_2010,
			                                        this.paymentEegRestrictionAfter2009_2011,
			                                        size);

		}
		
		public decimal PaymentEigenNutzung(int jahrDerInbetriebnahme, int monatDerInbetriebnahme,
		                                   InstallationType type,
		                                   PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2009,
		                                   PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2010,
		                                   PaymentEegRestrictionAfter2009 p_PaymentEegRestrictionAfter2011) {

			// Uses the GetPayment overload that returns a whole PaymentEegYear, fed with the
			// caller's restriction values instead of the stored ones; the month goes last here,
			// unlike in PaymentEegUserGetPayment.
			PaymentEegYear peg = PaymentEegApplication.GetPayment(jahrDerInbetriebnahme, type, p_PaymentEegRestrictionAfter2009,
			                                        p_PaymentEegRestrictionAfter2010,
			                                        p_PaymentEegRestrictionAfter2011,
				                                    monatDerInbetriebnahme);
			
			// When no year entry is found, the method reports 0 instead of throwing.
			if (peg == null)
				return 0;
			
			return peg.PaymentEigenstromverbrauch;
		}
		
		/// <summary>
		/// The settings with their defaults and folders; ReadFromFile reads the user's settings file.
		/// </summary>
		public AppSettings(bool isDemo) {
			// The demo flag is stored first because the Address built below receives it too.
			this._isDemo = isDemo;
			this.helpFile = "Wirtschaftlichkeit.chm";
			this.projectDir = "Wirtschaftlichkeit";
			this.fileExt = ".xml";
			this.user = new Address(this, isDemo);
			this.credConManager = new CredConManager(this);
			this.paymentEegApplication = new PaymentEeg(this);
			this.paymentEegUser = new PaymentEeg(this);
			this.vat = 19m;
			this.minDeprDuration = 20;
			// Default factor per month; month 1 maps to the first value.
			this.monthProfit = new decimal[] { 0.036m, 0.065m, 0.119m, 0.124m, 0.124m, 0.119m, 0.098m, 0.093m, 0.072m, 0.065m, 0.057m, 0.059m };
			// Each of these calls creates missing folders on disk, and getAndCreateUserDirectory
			// may also write the default settings file, so constructing the object has file-system
			// side effects.
			this.directory = getAndCreateUserDirectory();
			this.directoryHelp = getAndCreateHelpDirectory();
			this.directoryUserData = getAndCreateUserDirectoryProject();
			// Fresh defaults count as unchanged. Read assigns fields directly rather than through
			// the tracking setters, so loading a file leaves this false as well.
			this.isModified = false;
		}

		public Address User {
			get {			
				// In demo mode every read builds a new Address filled by
				// setzeDemoversionBenutzerdaten, so changes to the returned object are not kept.
				if (isDemo) {
					Address demoUser = new Address(this, isDemo);
					demoUser.setzeDemoversionBenutzerdaten();
					return demoUser;
				} 
				return user;
			}
			set {
				// In demo mode the assigned value is dropped, yet the object is still flagged as
				// modified and DataChanged still fires.
				if (isDemo == false) {
					user = value;
				}
				isModified = true;
				DataChanged();
			}
		}
		
		public decimal VAT {
			get {
				return this.vat;
			}
			set {
				this.vat = value;
				isModified = true;
				DataChanged();
			}
		}
		
		public decimal BusinessTax {
			get {
				return this.businessTax;
			}
			set {
				this.businessTax = value;
				isModified = true;
				DataChanged();
			}
		}
		
		public decimal TaxAllowance {
			get {
				return this.taxAllowance;
			}
			set {
				this.taxAllowance = value;
				isModified = true;
				DataChanged();
			}
		}
		
		public int MinDeprDuration {
			get {
				return this.minDeprDuration;
			}
			set {
				this.minDeprDuration = value;
				isModified = true;
				DataChanged();
			}
		}
		
		public decimal SpecialDepr {
			get {
				return this.specialDepr;
			}
			set {
				this.specialDepr = value;
				isModified = true;
				DataChanged();
			}
		}

		public CredConManager CredConManager {
			get {
				return this.credConManager;
			}
		}

		public PaymentEeg PaymentEegApplication {
			get {
				return this.paymentEegApplication;
			}
		}

		public string Help {
			get {
				// Example: with the working directory D:\Prog this yields
				// D:\Prog\Wirtschaftlichkeit.chm on Windows.
				return this.directoryHelp + Path.DirectorySeparatorChar + helpFile;
			}
		}

		public string ProjectDir {
			get {
				return this.directoryUserData + Path.DirectorySeparatorChar;
			}
		}

		public string DefaultExt {
			get {
				return fileExt;
			}
		}

		public string Filter {
			get {
				// Builds a file-dialog filter of description|pattern pairs: the localized project
				// type with *.xml, then all files with *.*.
				return StringTable.GetString("FileTypeProject") + "|" + "*" + fileExt + "|" +
					StringTable.GetString("FileTypeAllFiles") + "|" + "*.*";
			}
		}

		public string FilterAllFiles {
			get {
				return StringTable.GetString("FileTypeAllFiles") + "|" + "*.*";
			}
		}

		public static string getPathAndFileName()
		{
			// Calling this static helper also creates the folders and may extract the default
			// file, because it runs getAndCreateUserDirectory.
			return getAndCreateUserDirectory() + Path.DirectorySeparatorChar + fileName;
		}

		private static string getAndCreateUserDirectory()
		{
			string p_Temporary = "";
			string p_TemporaryAndCompanyName;
			string p_TemporaryWithCompanyAndProduktName = "";
			
			// Builds local application data, then company name, then product name, creating each
			// missing level, and returns the deepest folder.
			p_Temporary = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).ToString();
			p_TemporaryAndCompanyName = p_Temporary + Path.DirectorySeparatorChar + Application.CompanyName;
			if (Directory.Exists(p_TemporaryAndCompanyName) == false)
				Directory.CreateDirectory(p_TemporaryAndCompanyName);
			
			p_TemporaryWithCompanyAndProduktName 
				= p_TemporaryAndCompanyName + Path.DirectorySeparatorChar + Application.ProductName;
			if (Directory.Exists(p_TemporaryWithCompanyAndProduktName) == false)
				Directory.CreateDirectory(p_TemporaryWithCompanyAndProduktName);

			// Runs on every call, but the copy only happens when the settings file is absent, so
			// an existing user file is never overwritten.
			extractFilesToUserPath(p_TemporaryWithCompanyAndProduktName);

			return p_TemporaryWithCompanyAndProduktName;
		}

		public static void extractFilesToUserPath(string p_path) {
			// Any exception during the check or the copy is caught and discarded, so callers get
			// no sign that the default file could not be written.
			try {
				int count;
				byte[] buff = new byte[4096];
				Assembly assembly;
				Stream stream = null;
				FileStream fstream = null;
				
				// The resource is taken from the entry assembly, not from the assembly that
				// defines this class.
				assembly = Assembly.GetEntryAssembly();

				if (File.Exists(p_path + Path.DirectorySeparatorChar + fileName) == false) {
					stream = assembly.GetManifestResourceStream("Galnelio.Wirtschaftlichkeit.Data.wirtschaftlichkeit.user.config");
				
					count = 0;
					fstream = new FileStream(p_path + Path.DirectorySeparatorChar + fileName, FileMode.Create, System.IO.FileAccess.Write);
					
					// Copies in 4096-byte blocks until Read returns 0; count holds the bytes
					// actually read, so a short last block is written exactly.
					while ((count = stream.Read(buff, 0, 4096)) > 0) {
						fstream.Write(buff, 0, count);
					}
					fstream.Close();
					stream.Close();
				}
			}
			catch (System.Exception) {}
		}
		
		private string getAndCreateHelpDirectory()
		{
			// Returns the working directory without creating anything.
			return Directory.GetCurrentDirectory();
		}

		private string getAndCreateUserDirectoryProject()
		{
			string p_Temporary;
			string p_TemporaryAndCompanyName;
			string p_TemporaryWithCompanyAndProduktName;
			string p_TemporaryWithCompanyAndProduktNameAndProjectDir;
			
			// Same pattern as getAndCreateUserDirectory, but rooted at the user's documents folder
			// and with projectDir as a third level.
			p_Temporary = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString();
			
			p_TemporaryAndCompanyName = p_Temporary + Path.DirectorySeparatorChar + Application.CompanyName;
			if (Directory.Exists(p_TemporaryAndCompanyName) == false)
				Directory.CreateDirectory(p_TemporaryAndCompanyName);
			
			p_TemporaryWithCompanyAndProduktName 
				= p_TemporaryAndCompanyName + Path.DirectorySeparatorChar + Application.ProductName;
			if (Directory.Exists(p_TemporaryWithCompanyAndProduktName) == false)
				Directory.CreateDirectory(p_TemporaryWithCompanyAndProduktName);

			p_TemporaryWithCompanyAndProduktNameAndProjectDir 
				= p_TemporaryWithCompanyAndProduktName + Path.DirectorySeparatorChar + projectDir;
			if (Directory.Exists(p_TemporaryWithCompanyAndProduktNameAndProjectDir) == false)
				Directory.CreateDirectory(p_TemporaryWithCompanyAndProduktNameAndProjectDir);

			return p_TemporaryWithCompanyAndProduktNameAndProjectDir;
		}

		#region MonthProfit Verwaltung
		public decimal GetMonthProfit(int month) {
			
			// Months outside 1 to 12 return 0 instead of throwing.
			if (month < 1 || month > 12)
				return 0;
			
			return monthProfit[month - 1];
		}
		
		/// <summary>
		/// Sums the factors from startMonth to endMonth inclusive; for example, 1 to 3 gives 0.036
		/// + 0.065 + 0.119 = 0.220.
		/// </summary>
		public decimal GetMonthProfit(int startMonth, int endMonth) {
			
			decimal result;
			int i;
			
			if (startMonth < 1 || startMonth > 12)
				return 0;
			
			// An endMonth of 0 passes this check. In that case, as with any endMonth below
			// startMonth, the loop does not run and the result is 0.
			if (endMonth < 0 || endMonth > 12)
				return 0;
			
			result = 0;
			for (i = startMonth; i <= endMonth; i++) {
				result += monthProfit[i - 1];
			}
			
			return result;
		}
		#endregion MonthProfit Verwaltung
		
		
		/// <summary>
		/// Signalisiert, dass die Daten nach dem letzten Aufruf
		/// von <see cref="ClearModifiedFlag"/> geändert wurden.
		/// </summary>
		public override bool IsModified
		{
			get
			{
				return this.isModified;
			}
		}

		//---------------------------------------------------------------	
		// MEMBER-FUNCTIONS
		//---------------------------------------------------------------	
		/// <summary>
		/// Schreibt die aktuellen Daten in den übergebenen <see cref="p_Writer"/>.
		/// </summary>
		/// <param name="p_Writer">Schreiber.</param>
		public override void Write(XmlWriter p_Writer)
		{
			// Benutzerdaten
			p_Writer.WriteStartElement("Address");
			// Uses the stored user field, not the User property, so in demo mode the generated
			// demo address is not what gets saved.
			this.user.Write(p_Writer);
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("CredConManager");
			this.credConManager.Write(p_Writer);
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("VAT");
			// XmlConvert writes invariant-culture text, so 19m becomes "19" whatever the locale,
			// and Read parses it back with the matching XmlConvert call.
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.vat));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("BusinessTax");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.businessTax));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("TaxAllowance");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.taxAllowance));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("MinDeprDuration");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.minDeprDuration));
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement("SpecialDepr");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.specialDepr));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("TaxDegressive");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.taxDegressive));
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement("CheckVATVersion21");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(this.checkVATVersion21));
			p_Writer.WriteEndElement();
			
			// Proxy für Internetzugriff
			if (Proxy != null && Proxy.Address != null) {
				// Host and port are written only when a proxy with an address exists; otherwise
				// both elements are absent and Read leaves Proxy as it was.
				p_Writer.WriteStartElement("ProxyAdr");
				p_Writer.WriteString(Proxy.Address.Host);
				p_Writer.WriteEndElement();
				p_Writer.WriteStartElement("ProxyPort");
				p_Writer.WriteString(System.Xml.XmlConvert.ToString(Proxy.Address.Port));
				p_Writer.WriteEndElement();
			}
			
			p_Writer.WriteStartElement("ProxyVerwenden");
			p_Writer.WriteString(System.Xml.XmlConvert.ToString(ProxyVerwenden));
			p_Writer.WriteEndElement();

			p_Writer.WriteStartElement("PaymentEegRestrictionAfter2009_2009");
			// Each restriction becomes three boolean attributes, true only for the one whose enum
			// value equals the field. The element has no content, so Read moves past it with a
			// single Read call.
			p_Writer.WriteAttributeString("PaymentEeg2009Under1000MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Under1000MW));
			p_Writer.WriteAttributeString("PaymentEeg2009Between1000MWand1500MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Between1000MWand1500MW));
			p_Writer.WriteAttributeString("PaymentEeg2009Overl1500MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2009 == PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("PaymentEegRestrictionAfter2009_2010");
			p_Writer.WriteAttributeString("PaymentEeg2010Under1100MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Under1100MW));
			p_Writer.WriteAttributeString("PaymentEeg2010Between1100MWand1700MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Between1100MWand1700MW));
			p_Writer.WriteAttributeString("PaymentEeg2010Over1700MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2010 == PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW));
			p_Writer.WriteEndElement();
			
			p_Writer.WriteStartElement("PaymentEegRestrictionAfter2009_2011");
			p_Writer.WriteAttributeString("PaymentEeg2011Under1200MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Under1200MW));
			p_Writer.WriteAttributeString("PaymentEeg2011Between1200MWand1900MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Between1200MWand1900MW));
			p_Writer.WriteAttributeString("PaymentEeg2011Over1900MW", System.Xml.XmlConvert.ToString(this.paymentEegRestrictionAfter2009_2011 == PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW));
			p_Writer.WriteEndElement();
		}

		/// <summary>
		/// Initialisiert das Objekt mit den Daten aus dem übergebenen <see cref="reader"/>.
		/// </summary>
		/// <param name="reader">Leser.</param>
		public override void Read(XmlReader reader)
		{
			string Adress = "";
			int Port = 0;

			// Loops until the reader stands on an end element, the parent's closing tag, which is
			// left for the caller.
			while (reader.NodeType != System.Xml.XmlNodeType.EndElement) {
				// Benutzerdaten
				if (reader.IsStartElement("Address")) {
					reader.ReadStartElement("Address");
					user.Read(reader);
					reader.ReadEndElement();
				} else if (reader.IsStartElement("CredConManager")) {
					// An empty CredConManager element has no end tag, so one Read skips it;
					// ReadEndElement would fail on it.
					if (reader.IsEmptyElement) {
						reader.Read();
					} else {
						reader.ReadStartElement("CredConManager");
						credConManager.Read(reader);
						reader.ReadEndElement();
					}
				} else if (reader.IsStartElement("VAT")) { 
					vat = System.Xml.XmlConvert.ToDecimal(reader.ReadElementString("VAT"));
				} else if (reader.IsStartElement("BusinessTax")) { 
					businessTax = System.Xml.XmlConvert.ToDecimal(reader.ReadElementString("BusinessTax"));
				} else if (reader.IsStartElement("TaxAllowance")) { 
					taxAllowance = System.Xml.XmlConvert.ToDecimal(reader.ReadElementString("TaxAllowance"));
				} else if (reader.IsStartElement("MinDeprDuration")) { 
					minDeprDuration = System.Xml.XmlConvert.ToInt32(reader.ReadElementString("MinDeprDuration"));
				} else if (reader.IsStartElement("SpecialDepr")) {
					specialDepr = System.Xml.XmlConvert.ToDecimal(reader.ReadElementString("SpecialDepr"));
				} else if (reader.IsStartElement("CheckVATVersion21")) {
					checkVATVersion21 = System.Xml.XmlConvert.ToBoolean(reader.ReadElementString("CheckVATVersion21"));
					// Proxy für Internetzugriff
				} else if (reader.IsStartElement("ProxyAdr")) {
					// Host and port arrive as separate elements, so they are collected in locals
					// first.
					Adress = reader.ReadElementString("ProxyAdr");
				} else if (reader.IsStartElement("ProxyPort")) {
					Port = System.Xml.XmlConvert.ToInt32(reader.ReadElementString("ProxyPort"));
				} else if (reader.IsStartElement("ProxyVerwenden")) {
					ProxyVerwenden = System.Xml.XmlConvert.ToBoolean(reader.ReadElementString("ProxyVerwenden"));
				} else if (reader.IsStartElement("TaxDegressive")) {
					taxDegressive = System.Xml.XmlConvert.ToDecimal(reader.ReadElementString("TaxDegressive"));
				} else if (reader.IsStartElement("ObsoleteSettings")) {
					// ReadInnerXml consumes the whole ObsoleteSettings element, children included,
					// and the content is discarded.
					reader.ReadInnerXml();
				} else if (reader.IsStartElement("PaymentEegRestrictionAfter2009_2009")) {
					// If more than one attribute is true, the last matching check wins.
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2009Under1000MW")))
						paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Under1000MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2009Between1000MWand1500MW")))
						paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Between1000MWand1500MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2009Overl1500MW")))
						paymentEegRestrictionAfter2009_2009 = PaymentEegRestrictionAfter2009.PaymentEeg2009Overl1500MW;
					reader.Read();
				} else if (reader.IsStartElement("PaymentEegRestrictionAfter2009_2010")) {
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2010Under1100MW")))
						paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Under1100MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2010Between1100MWand1700MW")))
						paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Between1100MWand1700MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2010Over1700MW")))
						paymentEegRestrictionAfter2009_2010 = PaymentEegRestrictionAfter2009.PaymentEeg2010Over1700MW;
					reader.Read();
				} else if (reader.IsStartElement("PaymentEegRestrictionAfter2009_2011")) {
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2011Under1200MW")))
						paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Under1200MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2011Between1200MWand1900MW")))
						paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Between1200MWand1900MW;
					if (System.Xml.XmlConvert.ToBoolean(reader.GetAttribute("PaymentEeg2011Over1900MW")))
						paymentEegRestrictionAfter2009_2011 = PaymentEegRestrictionAfter2009.PaymentEeg2011Over1900MW;
					reader.Read();
				} else {
					// Any element not listed above stops reading with an XmlException whose
					// message names that element.
					throw new XmlException(String.Format(StringTable.GetString("IllegalFormat"), reader.Name));
				}

				// Checked after every element, so the proxy is built once both values have been
				// seen, in either order; each later element rebuilds it with the same values.
				if (Port > 0 && !String.IsNullOrEmpty(Adress))
					Proxy = new WebProxy(Adress, Port);
			}
		}

		/// <summary>
		/// Schreibt den Inhalt der Datei, die dem DefaultExt-Property entspricht.
		/// </summary>
		public override void WriteToFile()
		{

			XmlTextWriter w;
			
			// The path is directory plus the static file name, and this encoding object writes
			// UTF-8 without a byte-order mark.
			w = new XmlTextWriter(directory + Path.DirectorySeparatorChar + fileName, new System.Text.UTF8Encoding());

			w.Formatting = Formatting.Indented;
			w.Indentation = 2;
			w.IndentChar = ' ';

			// Passing true writes standalone="yes" into the XML declaration.
			w.WriteStartDocument(true);

			// The root element wraps Write's output and matches ReadStartElement("AppSettings") in
			// ReadFromFile.
			w.WriteStartElement("AppSettings");
			this.Write(w);
			w.WriteEndElement();

			w.WriteEndDocument();
			w.Flush();

			w.Close();
		}	

		/// <summary>
		/// Liest aus der angegebenen Datei.
		/// </summary>
		/// <param name="fileName">Dateiname</param>
		public override void ReadFromFile(string fileName)
		{
			XmlTextReader r = null;
			try {
				// The class-qualified name picks the static field, since the parameter named
				// fileName hides it inside this method.
				r = new XmlTextReader(directory + Path.DirectorySeparatorChar + AppSettings.fileName);
				// With DTD processing prohibited, a file that contains a DOCTYPE raises an
				// XmlException.
				r.DtdProcessing = DtdProcessing.Prohibit;
				
				// Leer-Nodes beim Einlesen überspringen
				r.WhitespaceHandling = WhitespaceHandling.None;
				
				// MoveToContent skips the XML declaration so that ReadStartElement lands on the
				// root element.
				r.MoveToContent();
				r.ReadStartElement("AppSettings");
				Read(r);
				r.Close();
			}
				
			catch (Exception ex) {
				// On failure the reader is closed before the exception is passed on to the caller.
				if (r != null)
					r.Close();
				throw ex;
			}
		}
		
		/// <summary>
		/// Liest aus der in <see cref="DefaultExt"/> angegebenen Datei.
		/// </summary>
		public void ReadFromFile()
		{
			// Passes the static file name; the overload above builds its path from directory and
			// AppSettings.fileName.
			ReadFromFile(fileName);
		}
	}
}
