/*
 * Names of the XML elements and attributes in a project file, shared by the code that writes and
 * reads it. The reader picks each section by comparing the element name with these exact strings
 * and skips names it does not know, so changing a value stops that section loading from files
 * written with the old value.
 */
namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Element names of the project file (Project.WriteToFile / ReadFromFile).
    /// </summary>
    public static class XmlTag
    {
        public const string FILE = "File";
        /// <summary>
        /// Written as an attribute of the File root element, not as an element of its own.
        /// </summary>
        public const string VERSION = "Version";
        /// <summary>
        /// The reader consumes this start element itself before the customer data reads on, unlike
        /// the other sections.
        /// </summary>
        public const string IDENTITY = "Identity";
        public const string TAXDEBIT = "TaxDebit";
        public const string INSTALATION = "Installation";
        public const string FINANCING = "Financing";
        public const string ENERGYUSAGE = "EnergyUsage";
    }

    /// <summary>
    /// Element names of the tax data (Tax.Write / Read).
    /// </summary>
    public static class WriterKey
    {
        public const string AFA = "Afa";
        public const string VAT = "Vat";
        public const string HAS_TAX = "HasTax";
        public const string DEPRECIATIONTYPE = "DepreciationType";
        public const string DEPRECIATION = "Depreciation";
        public const string DEPRECIATIONDURATION = "DepreciationDuration";
        public const string SPECIALDEPRECIATION = "SpecialDepreciation";
        public const string SPECDEPRPER = "SpecDeprPer";
        public const string SPECDEPRDIVISION = "SpecDeprDivision";
        public const string SPECDEPRDIVISION_ELEM = "Division";
        public const string CUSTOMERTYPE = "CustomerType";
        public const string INCOMETAX = "IncomeTax";
        public const string INCOMETAXDET_ELEM = "IncomeTaxDetail";
        public const string INCOMETAXDET_YEAR = "Year";
        public const string DEBTTAXBUSINESS = "DebtTaxBusiness";
        public const string DEBTTAXBUSINESS2 = "DebtTaxBusiness2";
        public const string TAXALLOWANCE = "TaxAllowance";
    }
}
