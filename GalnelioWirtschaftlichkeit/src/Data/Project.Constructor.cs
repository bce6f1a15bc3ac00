namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project
	{
		/// <summary>
		/// A new project with its parts, its tax data taken from the settings.
		/// </summary>
		public Project(bool isDemo, string fileName, AppSettings settings)
			: base()
		{
			this._isDemo = isDemo;
			this.isNew = true;
			this.description = string.Empty;
			this.customer = new Address(this, isDemo);
			this.tax = new Tax(this);
			this.installation = new Installation(this);
			this.financing = new Financing(this);
			this.eigenstromnutzung = new Eigenstromnutzung(this);
			this.tax.VAT = settings.VAT;
			this.tax.BusinessTax = settings.BusinessTax;
			this.tax.TaxAllowance = settings.TaxAllowance;
			this.tax.DepreciationDuration = settings.MinDeprDuration;
			this.fileName = this.path = string.Empty;
			if (!string.IsNullOrEmpty(fileName))
				this.FileName = fileName;
			this.isModified = false;
		}

		// The income tax labels per language (StrEn: English).
		private const int StrEn = 0;
		private static readonly string[] StrTaxIncomePerPerson = { "Income tax" };
		private static readonly string[] StrTaxIncomePerCompany = { "Corporation tax" };

		/// <summary>
		/// The title of the project's window, set from its file name.
		/// </summary>
		public string Caption { get; set; }

		public AnlagenZubau ZubauTyp
		{
			get { return PaymentEeg.Anlagenzubau2010; }
			set { PaymentEeg.Anlagenzubau2010 = value; }
		}

		public AnlagenZubau ZubauModus
		{
			get { return PaymentEeg.Anlagenzubau2011; }
			set { PaymentEeg.Anlagenzubau2011 = value; }
		}
	}
}
