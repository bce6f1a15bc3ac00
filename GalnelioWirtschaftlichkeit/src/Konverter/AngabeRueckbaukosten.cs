/*
 * Chooses whether dismantling costs are given as one sum or as a provision.
 */
using System.Xml.XPath;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Konverter {
    public enum AngabeRueckbaukosten {
        Einmalbetrag,
        Rückstellung
    }
}
