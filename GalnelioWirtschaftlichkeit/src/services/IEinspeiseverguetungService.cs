/*
 * Contract for feed-in tariff work. It reads tariff data from an XML file into a data object,
 * optionally through a byte transformation, and raises an event with a list of country strings
 * when reading the countries with statutory funding is done. It also computes tariffs from
 * threshold lists for a plant type, commissioning date and rated power, and derives the statutory
 * funding period in years.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.services {
    public interface IEinspeiseverguetungService {
        event Action<List<string>> EinlesenDerLaenderMitGesetzlicherFoerderungFertig;

        void LeseXmlDateiDerEinspeiseverguetungEin(FileInfo p_Dateiname, bool p_UseByteTransformation, IEinspeiseverguetungsdaten p_Einspeiseverguetungsdaten);

        double CalcEinspeiseverguetung(IAnlagentyp p_anlagentyp, List<ISchwelle> p_ListeSchwellen, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp);
        /// <summary>
        /// Overload taking separate threshold lists for below and above the year's self-consumption
        /// threshold, plus the plant's actual self-consumption share.
        /// </summary>
        double CalcEinspeiseverguetung(IAnlagentyp p_anlagentyp, List<ISchwelle> p_ListeSchwellenUnterhalb, List<ISchwelle> p_ListeSchwellenOberhalb, double p_EigenverbrauchsSchwelleIndemJahr_prozent, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp, double p_EigenverbrauchsAnteil_prozent);

        double CalcGesetzlicheVerguetungNetzeinspeisungEurocentProkWh(List<ILand> p_Laender, ILand p_Land, DateTime p_Inbetriebnahme, IAnlagentyp p_Anlagentyp, double p_NennleistungSolargenerator_kWp);
        double CalcGesetzlicheVerguetungDirektverbrauchEurocentProkWh(List<ILand> p_Laender, ILand p_Land, DateTime p_Inbetriebnahme, IAnlagentyp p_Anlagentyp, double p_NennleistungSolargenerator_kWp, double p_EigenverbrauchsAnteil_prozent);

        int GetZeitraumDerGesetzlichenFoerderunginJahren(DateTime p_Inbetriebnahmedatum, Startgenauigkeit p_Startgenauigkeit);
    }
}
