/*
 * Holds loaded tariff data: the countries and the allowed-value lists per category, and answers
 * threshold and plant-type lookups for a country key and commissioning date, the type list leaving
 * out group types.
 */
using System;
using System.Collections.Generic;
using Galnelio.Contracts.models;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IEinspeiseverguetungsdaten {
        List<ILand> Laender { get; set; }
        List<IErlaubterWert> ErlaubteWerteVonAnlagentyp { get; set; }
        List<IErlaubterWert> ErlaubteWerteVonStartgenauigkeit { get; set; }
        List<IErlaubterWert> ErlaubteWerteVonLand { get; set; }
        List<IErlaubterWert> ErlaubteWerteVonSchwellentyp { get; set; }

        ISchwelleList GetSchwellenMaximalerProzentsatzDerFoerderung(string p_LandKey, DateTime p_Inbetriebnahmedatum);
        List<IAnlagentyp> GetAlleAnlagentypenOhneGruppentypen(string p_LandKey, DateTime p_Inbetriebnahmedatum);
    }
}
