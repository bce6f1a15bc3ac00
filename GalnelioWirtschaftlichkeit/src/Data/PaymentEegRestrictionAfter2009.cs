/*
 * Lists nine restriction bands, three for each of three years, each year split into under, between
 * and over megawatt thresholds; declaration order numbers them 0 to 8, lowest band first within
 * each year.
 */
using System.Xml.XPath;
using System.Security.Cryptography;
using Galnelio.Wirtschaftlichkeit.Konverter;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.Data {
    public enum PaymentEegRestrictionAfter2009 {
        PaymentEeg2009Under1000MW,
        PaymentEeg2009Between1000MWand1500MW,
        PaymentEeg2009Overl1500MW,
        PaymentEeg2010Under1100MW,
        PaymentEeg2010Between1100MWand1700MW,
        PaymentEeg2010Over1700MW,
        PaymentEeg2011Under1200MW,
        PaymentEeg2011Between1200MWand1900MW,
        PaymentEeg2011Over1900MW
    }
}
