/*
 * Models a plant type with a localized name, a parent group, a default flag within that group, and
 * threshold lists for grid feed-in and for self-consumption quotas below or above a limit.
 */
using System.Collections.Generic;
using Galnelio.Contracts.models;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IAnlagentyp {
        string Key { get; set; }
        IMehrsprachlichkeit Name { get; set; }

        IAnlagentyp Gruppe { get; set; }
        bool DefaultInGruppe { get; set; }

        List<ISchwelle> SchwellenNetzeinspeisung { get; set; }

        bool zusatzlichesJahr { get; set; }

        List<ISchwelle> SchwellenEigenverbrauchsquoteUnterschritten { get; set; }
        List<ISchwelle> SchwellenEigenverbrauchsquoteUeberschritten { get; set; }
    }
}
