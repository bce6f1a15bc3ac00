/*
 * Contract for splitting produced energy under a cap on funded energy. It finds the maximum funded
 * share for a plant type, date and rated power, either once or for each year of a period. It
 * divides energy into feed-in, self-consumption and, optionally, direct-marketing percentages,
 * either from given quotas or per year from the thresholds.
 */
using System;
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.services {
    public interface IMarktintegrationsmodelService {
        double GetQuoteDerMaximalGesetzlichGefoerdertenEnergieInProzent(IAnlagentyp p_anlagentyp, List<ISchwelle> p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp);
        /// <summary>
        /// Takes an ISchwelleList, so the thresholds' effective date is available here, which the
        /// single-value overload's plain List does not carry.
        /// </summary>
        double[] GetQuotenDerMaximalGesetzlichGefoerdertenEnergieInProzent(IAnlagentyp p_anlagentyp, ISchwelleList p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahme, double p_NennleistungSolargenerator_kWp, int p_BetrachtungszeitsraumInJahren);

        IProzentualeVerteilungDerProduziertenEnergie CalcProzentualeVerteilungDerProduziertenEnergie(double p_MaximalquoteFuerNetzeinspeisungInProzent, double p_EigenverbrauchsAnteilInProzent);
        IProzentualeVerteilungDerProduziertenEnergie CalcProzentualeVerteilungDerProduziertenEnergie(double p_MaximalquoteFuerNetzeinspeisungInProzent, double p_EigenverbrauchsAnteilInProzent, double p_DirektvermarktungsAnteilInProzent);
        IProzentualeVerteilungDerProduziertenEnergie[] CalcProzentualeVerteilungDerProduziertenEnergie(IAnlagentyp p_anlagentyp, ISchwelleList p_ListeSchwelleMaximaleFoerderquote, DateTime p_Inbetriebnahmedatum, double p_NennleistungSolargenerator_kWp, int p_BetrachtungszeitsraumInJahren, double p_EigenverbrauchsAnteilInProzent);
    }
}
