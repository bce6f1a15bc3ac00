/*
 * Holds one year's set of payment rates and turns them into a rate for a given installation.
 * Values come in through a constructor, the property setters or Read from an XML stream, and Write
 * sends them back out as sibling elements. GetPayment derives a size-weighted average across the
 * older tiers for roof, facade and soundproofing installations and returns flat rates for the area
 * types. GetVerguetungsSatz returns one stored rate chosen by AnlagenTyp. All members share the
 * same fifteen decimal fields, which stay at zero when nothing sets them.
 */
using System;
using System.Text;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Speicher für die aktuellen EEG-Sätze eines Jahres
    /// </summary>
    public class PaymentEegYear
    {
        /// <summary>
        /// These first five fields are the older size tiers and the base rate, and they are the
        /// only tier values the blended calculation in GetPayment reads.
        /// </summary>
        decimal m_paymentBase;
        decimal m_paymentUnder30;
        decimal m_payment30Until100;
        /// <summary>
        /// Holds the tier from above 100 up to 1000 kWp. The property Payment100Until1000 and the
        /// XML element of that name both map to this field.
        /// </summary>
        decimal m_paymentOver100;
        decimal m_paymentOver1000;
        /// <summary>
        /// Tiers in effect from April 2012. GetPayment never reads them; they are reached only
        /// through GetVerguetungsSatz, the constructors, Read and Write.
        /// </summary>
        decimal m_paymentUnder10_April2012;
        decimal m_payment10Until40_April2012;
        decimal m_payment10Until1000_April2012;
        decimal m_payment1000Until10000_April2012;
        decimal m_paymentOver10000_April2012;
        /// <summary>
        /// Set by the constructors and by Read and Write, but returned by neither GetPayment nor
        /// GetVerguetungsSatz.
        /// </summary>
        decimal m_paymentEigenstromverbrauch;
        decimal m_paymentFacade;
        /// <summary>
        /// Area-based rates. GetPayment returns the Konversions and Sonstige values directly, while
        /// the Acker value can only be reached through GetVerguetungsSatz.
        /// </summary>
        private decimal _paymentAckerflaeche;
        private decimal _paymentKonversionsflaeche;
        private decimal _paymentSonstigeFlaeche;

        /// <summary>
        /// Zahlung bei nicht vorhandenem Eigenstromanteil
        /// </summary>
        public decimal PaymentBase
        {

            get { return m_paymentBase; }
            set { m_paymentBase = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen bis 30kWp
        /// </summary>
        public decimal PaymentUnder30
        {
            get { return m_paymentUnder30; }
            set { m_paymentUnder30 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 30 bis 100kWp
        /// </summary>
        public decimal Payment30Until100
        {
            get { return m_payment30Until100; }
            set { m_payment30Until100 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 100 bis 1000kWp
        /// </summary>
        public decimal Payment100Until1000
        {
            get { return m_paymentOver100; }
            set { m_paymentOver100 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 1000kWp
        /// </summary>
        public decimal PaymentOver1000
        {
            get { return m_paymentOver1000; }
            set { m_paymentOver1000 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen bis 10kWp ab April-2012
        /// </summary>
        public decimal PaymentUnder10_April2012
        {
            get { return m_paymentUnder10_April2012; }
            set { m_paymentUnder10_April2012 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen bis 40kWp ab April-2012
        /// </summary>
        public decimal Payment10Until40_April2012
        {
            get { return m_payment10Until40_April2012; }
            set { m_payment10Until40_April2012 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 10 bis 1000kWp ab April-2012
        /// </summary>
        public decimal Payment10Until1000_April2012
        {
            get { return m_payment10Until1000_April2012; }
            set { m_payment10Until1000_April2012 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 1000 bis 10000kWp ab April-2012
        /// </summary>
        public decimal Payment1000Until10000_April2012
        {
            get { return m_payment1000Until10000_April2012; }
            set { m_payment1000Until10000_April2012 = value; }
        }

        /// <summary>
        /// Zahlung für Strommengen über 10000kWp ab April-2012
        /// </summary>
        public decimal PaymentOver10000_April2012
        {
            get { return m_paymentOver10000_April2012; }
            set { m_paymentOver10000_April2012 = value; }
        }

        /// <summary>
        /// Vergütung für den Eigenstromverbrauch (03/2012 - 05/2012)
        /// </summary>
        public decimal PaymentEigenstromverbrauch
        {
            get { return m_paymentEigenstromverbrauch; }
            set { m_paymentEigenstromverbrauch = value; }
        }

        /// <summary>
        /// Vergütung für Fassadenflächen (03/2012 - 05/2012)
        /// </summary>
        public decimal PaymentFacade
        {
            get { return m_paymentFacade; }
            set { m_paymentFacade = value; }
        }

        /// <summary>
        /// Vergütung für Ackerflächen (06/2012 - 09/2012)
        /// </summary>
        public decimal PaymentAckerflaeche
        {
            get { return _paymentAckerflaeche; }
            set { _paymentAckerflaeche = value; }
        }

        /// <summary>
        /// Vergütung für Konversionsflächen (06/2012 - 09/2012)
        /// </summary>
        public decimal PaymentKonversionsflaeche
        {
            get { return _paymentKonversionsflaeche; }
            set { _paymentKonversionsflaeche = value; }
        }

        /// <summary>
        /// Vergütung für sonstige Flächen (06/2012 - 09/2012)
        /// </summary>
        public decimal PaymentSonstigeFlaeche
        {
            get { return _paymentSonstigeFlaeche; }
            set { _paymentSonstigeFlaeche = value; }
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public PaymentEegYear()
        { 
            
        }
         
        /// <summary>
        ///  Konstruktor für Zahlungen bis 2010
        /// </summary>
        /// <param name="p_PaymentBase"></param>
        /// <param name="p_PaymentOver1000"></param>
        /// <param name="p_PaymentOver100"></param>
        /// <param name="p_PaymentUnder30"></param>
        /// <param name="p_Payment30Until100"></param>
        /// <param name="p_PaymentEigenstromverbrauch"></param>
        /// <param name="p_PaymentFacade"></param>
        /// <param name="p_PaymentAckerflaeche"></param>
        /// <param name="p_PaymentKonversionsflaeche"></param>
        /// <param name="p_PaymentSonstigeFlaeche"></param>
        public PaymentEegYear(decimal p_PaymentBase, decimal p_PaymentUnder30, decimal p_Payment30Until100,
            decimal p_PaymentOver100, decimal p_PaymentOver1000, decimal p_PaymentEigenstromverbrauch,
            decimal p_PaymentFacade, decimal p_PaymentAckerflaeche, decimal p_PaymentKonversionsflaeche,
            decimal p_PaymentSonstigeFlaeche)
        {
            // Fills the five older tiers plus the surcharge and area rates. Every April-2012 field
            // stays at zero, so GetVerguetungsSatz returns 0 for those categories on such an
            // instance.
            m_paymentBase = p_PaymentBase;
            m_paymentUnder30 = p_PaymentUnder30;
            m_payment30Until100 = p_Payment30Until100;
            m_paymentOver100 = p_PaymentOver100;
            m_paymentOver1000 = p_PaymentOver1000;
            m_paymentEigenstromverbrauch = p_PaymentEigenstromverbrauch;
            m_paymentFacade = p_PaymentFacade;
            _paymentAckerflaeche = p_PaymentAckerflaeche;
            _paymentKonversionsflaeche = p_PaymentKonversionsflaeche;
            _paymentSonstigeFlaeche = p_PaymentSonstigeFlaeche;
        }

        /// <summary>
        /// Konstruktor für Zahlungen ab April 2012
        /// </summary>
        /// <param name="p_PaymentUnder10_April2012"></param>
        /// <param name="p_Payment10Until1000_April2012"></param>
        /// <param name="p_Payment1000Until10000_April2012"></param>
        /// <param name="p_PaymentOver10000_April2012"></param>
        /// <param name="p_PaymentEigenstromverbrauch"></param>
        /// <param name="p_PaymentFacade"></param>
        /// <param name="p_PaymentAckerflaeche"></param>
        /// <param name="p_PaymentKonversionsflaeche"></param>
        /// <param name="p_PaymentSonstigeFlaeche"></param>
        public PaymentEegYear(decimal p_PaymentEigenstromverbrauch,
            decimal p_PaymentFacade, decimal p_PaymentAckerflaeche, decimal p_PaymentKonversionsflaeche,
            decimal p_PaymentSonstigeFlaeche,
            decimal p_PaymentUnder10_April2012, decimal p_Payment10Until1000_April2012,
            decimal p_Payment1000Until10000_April2012, decimal p_PaymentOver10000_April2012 )
        {
            // Fills only the April-2012 tiers, the surcharge and the area rates. The older tiers,
            // PaymentBase and the 10 to 40 tier stay zero, so GetPayment on this instance returns
            // 0 for roof and soundproofing installations and for every type that falls back to the
            // base rate. Assigning through the properties has the same effect as assigning the
            // fields, because the setters only store the value.
            PaymentUnder10_April2012 = p_PaymentUnder10_April2012;
            m_paymentEigenstromverbrauch = p_PaymentEigenstromverbrauch;
            _paymentSonstigeFlaeche = p_PaymentSonstigeFlaeche;
            _paymentKonversionsflaeche = p_PaymentKonversionsflaeche;
            Payment1000Until10000_April2012 = p_Payment1000Until10000_April2012;
            m_paymentFacade = p_PaymentFacade;
            Payment10Until1000_April2012 = p_Payment10Until1000_April2012;
            PaymentOver10000_April2012 = p_PaymentOver10000_April2012;
            _paymentAckerflaeche = p_PaymentAckerflaeche;

        }

        /// <summary>
        /// Kompatibilitäts-Konstruktor
        /// </summary>
        /// <param name="p_neu"></param>
        /// <param name="p_PaymentEigenstromverbrauch"></param>
        /// <param name="p_PaymentFacade"></param>
        /// <param name="p_PaymentAckerflaeche"></param>
        /// <param name="p_PaymentKonversionsflaeche"></param>
        /// <param name="p_PaymentSonstigeFlaeche"></param>
        /// <param name="p_PaymentUnder10_April2012"></param>
        /// <param name="p_Payment10Until40_April2012"></param>
        /// <param name="p_Payment40Until1000_April2012"></param>
        /// <param name="p_Payment1000Until10000_April2012"></param>
        /// <param name="p_PaymentOver10000_April2012"></param>
        public PaymentEegYear(bool p_neu, decimal p_PaymentEigenstromverbrauch,
            decimal p_PaymentFacade, decimal p_PaymentAckerflaeche, decimal p_PaymentKonversionsflaeche,
            decimal p_PaymentSonstigeFlaeche,
            decimal p_PaymentUnder10_April2012, decimal p_Payment10Until40_April2012,
            decimal p_Payment40Until1000_April2012,
            decimal p_Payment1000Until10000_April2012, decimal p_PaymentOver10000_April2012)
        {
            // Works like the nine-argument constructor but also sets the 10 to 40 tier. The p_neu
            // flag is never read, and the 40 to 1000 argument is stored in the field behind
            // Payment10Until1000_April2012.
            PaymentUnder10_April2012 = p_PaymentUnder10_April2012;
            Payment10Until40_April2012 = p_Payment10Until40_April2012;
            m_paymentEigenstromverbrauch = p_PaymentEigenstromverbrauch;
            _paymentSonstigeFlaeche = p_PaymentSonstigeFlaeche;
            _paymentKonversionsflaeche = p_PaymentKonversionsflaeche;
            Payment10Until1000_April2012 = p_Payment40Until1000_April2012;
            Payment1000Until10000_April2012 = p_Payment1000Until10000_April2012;
            m_paymentFacade = p_PaymentFacade;
            PaymentOver10000_April2012 = p_PaymentOver10000_April2012;
            _paymentAckerflaeche = p_PaymentAckerflaeche;

        }
        
        /// <summary>
        /// Vergütungssatz für die angefragte Art der Anlage
        /// </summary>
        /// <param name="p_jahrDerInbetriebnahme"></param>
        /// <param name="p_monatDerInbetriebnahme"></param>
        /// <param name="type"></param>
        /// <param name="size"></param>
        /// <returns></returns>
        public decimal GetPayment(int p_jahrDerInbetriebnahme, int p_monatDerInbetriebnahme, InstallationType type,
            decimal size)
        {

            decimal satzKonversionsflaeche, satzSonstigeFlaeche;
            int jahr = p_jahrDerInbetriebnahme;

            satzKonversionsflaeche = PaymentKonversionsflaeche;
            satzSonstigeFlaeche = PaymentSonstigeFlaeche;
            // Dispatch by installation type. The month parameter affects no branch and is only
            // passed on in the facade recursion.
            switch (type)
            {
                case InstallationType.Facade:
                case InstallationType.Soundproofing:
                case InstallationType.RoofInstallation:
                    // Facade installations from 2004 through 2008 get the roof rate for the same
                    // size plus the facade surcharge. Facades from other years, soundproofing and
                    // roof installations go straight to the plain tier calculation.
                    if (type == InstallationType.Facade && p_jahrDerInbetriebnahme >= 2004 && p_jahrDerInbetriebnahme <= 2008)
                    {
                        // The recursive call changes the type to RoofInstallation, so it cannot
                        // enter this branch again and recurses at most once.
                        return GetPayment(p_jahrDerInbetriebnahme, p_monatDerInbetriebnahme, InstallationType.RoofInstallation, size) + m_paymentFacade;
                    }
                    // Sizes of 30 or less, including zero and negative values, return the first
                    // tier unchanged. This also keeps the divisions by size below from ever seeing
                    // zero.
                    if (size <= 30m)
                    {
                        return m_paymentUnder30;
                    }
                    if (size <= 100m)
                    {
                        // Weighted average: the first 30 units at the first rate, the rest at the
                        // second. Example: size 50 with rates 0.40 and 0.38 gives (30 × 0.40 + 20
                        // × 0.38) / 50 = 19.6 / 50 = 0.392.
                        return (30 * m_paymentUnder30 + (size - 30m) * m_payment30Until100)/ size;
                    }
                    if (size <= 1000m)
                    {
                        // The first 30 and the next 70 units sit fully in their tiers, the part
                        // above 100 gets the third rate, and the sum is divided by the total size.
                        // Example: size 200 with 0.40, 0.38 and 0.36 gives (12 + 26.6 + 36) / 200
                        // = 74.6 / 200 = 0.373.
                        return (30 * m_paymentUnder30 + 70 * m_payment30Until100 + (size - 100m) * m_paymentOver100) / size;
                    }
                    // Above 1000 the three lower tiers add their full widths of 30, 70 and 900
                    // units, and only the amount over 1000 uses the top rate.
                    return (30*m_paymentUnder30 + 70*m_payment30Until100 + 900*m_paymentOver100 +(size-1000m) * m_paymentOver1000) / size;
                case InstallationType.FreiflaecheAckerflaeche:
                    // Every year, 2010 to 2012 included, returns 0 here, so the stored Acker rate
                    // never reaches callers of this method.
                    switch (jahr)
                    {
                        case 2010:
                        case 2011:
                        case 2012:
                            return 0;
                        default:
                            return 0;
                    }
                case InstallationType.FreiflaecheKonversionsflaeche:
                    // Area types return the stored rate as it is, with no size tiers or year
                    // checks.
                    return satzKonversionsflaeche;
                case InstallationType.FreiflaecheSonstige:
                    return satzSonstigeFlaeche;
                case InstallationType.ClearanceSurface:
                    // ClearanceSurface and every type not listed above return the base rate.
                    return m_paymentBase;
                default:
                    return m_paymentBase;
            }
                
        }

        /// <summary>
        /// Liefert die Vergütung für Anlagen
        /// </summary>
        /// <param name="p_AnlagenGroesse"></param>
        /// <returns></returns>
        public decimal GetVerguetungsSatz(AnlagenTyp p_AnlagenGroesse)
        {
            // Maps each category to exactly one stored rate with no blending, so the caller picks
            // the tier. Note that bis1000kWp_April2012 returns the field for the 10 to 1000 tier.
            AnlagenTyp type = p_AnlagenGroesse;
            switch (type)
            {
                case AnlagenTyp.bis30kWp:
                    return PaymentUnder30;
                case AnlagenTyp.bis100kWp:
                    return Payment30Until100;
                case AnlagenTyp.bis1000kWp:
                    return Payment100Until1000;
                case AnlagenTyp.Groesser1000kWp:
                    return PaymentOver1000;
                case AnlagenTyp.Mindesverguetung:
                    return PaymentBase;
                case AnlagenTyp.Fasade:
                    return PaymentFacade;
                case AnlagenTyp.Ackerflaeche:
                    return _paymentAckerflaeche;
                case AnlagenTyp.Konversionsflaeche:
                    return _paymentKonversionsflaeche;
                case AnlagenTyp.Sonstiges:
                    return _paymentSonstigeFlaeche;
                case AnlagenTyp.bis10kWp_April2012:
                    return PaymentUnder10_April2012;
                case AnlagenTyp.bis1000kWp_April2012:
                    return Payment10Until1000_April2012;
                case AnlagenTyp.bis10000kWp_April2012:
                    return Payment1000Until10000_April2012;
                case AnlagenTyp.Groesser10000kWp_April2012:
                    return PaymentOver10000_April2012;
                case AnlagenTyp.bis40kWp_April2012:
                    return Payment10Until40_April2012;
            }
            // Any AnlagenTyp value not matched above, such as an integer cast to the enum, returns
            // 0 instead of throwing.
            return 0;
        }

        /// <summary>
        /// Lesen eines XML-Strom
        /// </summary>
        /// <param name="reader"></param>
        public void Read(XmlReader reader)
        {
            // Expects the reader to be on the first child of an enclosing element. The loop ends
            // as soon as the current node is an end tag and leaves the reader there for the
            // caller. An enclosing element with no children ends the loop at once and leaves all
            // fields unchanged.
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                // Each child is matched by name and read with ReadElementString, which moves the
                // reader past its end tag. The order of children does not matter, and a repeated
                // element overwrites the earlier value. Any other name raises an XmlException with
                // a localized message. XmlConvert.ToDecimal parses culture-independent text and
                // throws on malformed numbers.
                if (reader.IsStartElement("PaymentBase"))
                    m_paymentBase = XmlConvert.ToDecimal(reader.ReadElementString("PaymentBase"));
                else if (reader.IsStartElement("PaymentOver1000"))
                    m_paymentOver1000 = XmlConvert.ToDecimal(reader.ReadElementString("PaymentOver1000"));
                else if (reader.IsStartElement("Payment100Until1000"))
                    m_paymentOver100 = XmlConvert.ToDecimal(reader.ReadElementString("Payment100Until1000"));
                else if (reader.IsStartElement("PaymentUnder30"))
                    m_paymentUnder30 = XmlConvert.ToDecimal(reader.ReadElementString("PaymentUnder30"));
                else if (reader.IsStartElement("Payment30Until100"))
                    m_payment30Until100 = XmlConvert.ToDecimal(reader.ReadElementString("Payment30Until100"));
                else if (reader.IsStartElement("PaymentUnder10_April2012"))
                    m_paymentUnder10_April2012 = XmlConvert.ToDecimal(reader.ReadElementString("PaymentUnder10_April2012"));
                else if (reader.IsStartElement("Payment10Until40_April2012"))
                    m_payment10Until40_April2012 = XmlConvert.ToDecimal(reader.ReadElementString("Payment10Until40_April2012"));
                else if (reader.IsStartElement("Payment10Until1000_April2012"))
                    m_payment10Until1000_April2012 = XmlConvert.ToDecimal(reader.ReadElementString("Payment10Until1000_April2012"));
                else if (reader.IsStartElement("Payment1000Until10000_April2012"))
                    m_payment1000Until10000_April2012 = XmlConvert.ToDecimal(reader.ReadElementString("Payment1000Until10000_April2012"));
                else if (reader.IsStartElement("PaymentOver10000_April2012"))
                    m_paymentOver10000_April2012 = XmlConvert.ToDecimal(reader.ReadElementString("PaymentOver10000_April2012"));
                else if (reader.IsStartElement("PaymentEigenstromverbrauch"))
                    m_paymentEigenstromverbrauch = XmlConvert.ToDecimal(reader.ReadElementString("PaymentEigenstromverbrauch"));
                else if (reader.IsStartElement("PaymentFacade"))
                    m_paymentFacade = XmlConvert.ToDecimal(reader.ReadElementString("PaymentFacade"));
                else
                    throw new XmlException(string.Format(StringTable.GetString("Das Element '{0}' wird in diese Version nicht unterstützt!"), reader.Name));
            }
        }

        /// <summary>
        /// Schreibt die Inhalte in einen XML-Strom
        /// </summary>
        /// <param name="writer"></param>
        public void Write(XmlWriter writer)
        {
            // Writes twelve sibling elements into whatever element the caller has opened, so the
            // caller must write the enclosing start and end tags. Values are formatted with
            // XmlConvert, so they do not depend on culture and match what Read parses. Every
            // element name written here is one that Read accepts.
            writer.WriteStartElement("PaymentBase");
            writer.WriteString(XmlConvert.ToString(m_paymentBase));
            writer.WriteEndElement();

            writer.WriteStartElement("PaymentUnder30");
            writer.WriteString(XmlConvert.ToString(m_paymentUnder30));
            writer.WriteEndElement();

            writer.WriteStartElement("Payment30Until100");
            writer.WriteString(XmlConvert.ToString(m_payment30Until100));
            writer.WriteEndElement();

            writer.WriteStartElement("Payment100Until1000");
            writer.WriteString(XmlConvert.ToString(m_paymentOver100));
            writer.WriteEndElement();

            writer.WriteStartElement("PaymentOver1000");
            writer.WriteString(XmlConvert.ToString(m_paymentOver1000));
            writer.WriteEndElement();

            writer.WriteStartElement("PaymentEigenstromverbrauch");
            writer.WriteString(XmlConvert.ToString(m_paymentEigenstromverbrauch));
            writer.WriteEndElement();

            writer.WriteStartElement("PaymentFacade");
            writer.WriteString(XmlConvert.ToString(m_paymentFacade));
            writer.WriteEndElement();

            // The April-2012 tiers follow the older ones. An instance built with the first
            // constructor writes zeros here.
            writer.WriteStartElement("PaymentUnder10_April2012");
            writer.WriteString(XmlConvert.ToString(m_paymentUnder10_April2012));
            writer.WriteEndElement();

            writer.WriteStartElement("Payment10Until1000_April2012");
            writer.WriteString(XmlConvert.ToString(m_payment10Until1000_April2012));
            writer.WriteEndElement();

            writer.WriteStartElement("Payment1000Until10000_April2012");
            writer.WriteString(XmlConvert.ToString(m_payment1000Until10000_April2012));
            writer.WriteEndElement();

            writer.WriteStartElement("PaymentOver10000_April2012");
            writer.WriteString(XmlConvert.ToString(m_paymentOver10000_April2012));
            writer.WriteEndElement();

            // Written last, after the other April-2012 tiers. Read does not depend on this order
            // because it matches elements by name.
            writer.WriteStartElement("Payment10Until40_April2012");
            writer.WriteString(XmlConvert.ToString(m_payment10Until40_April2012));
            writer.WriteEndElement();
        }

    }
}
