/*
 * A threshold band from Min to Max with its value and limit held as strings, plus a list of bands
 * that carries an effective date.
 */
using System;
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface ISchwelle {
        double Min { get; set; }
        double Max { get; set; }
        String Value { get; set; }
        String Grenze { get; set; }
        bool Anteilig { get; set; }
    }

    public interface ISchwelleList : IList<ISchwelle> {
        DateTime DatumDesInkrafttretens { get; set; }
    }
}
