/*
 * Statutory funding length in years and how precisely its start is counted.
 */
using System;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IGesetzlicheDauer {
        Int32 Jahre { get; set; }
        Startgenauigkeit Startgenauigkeit { get; set; }
    }
}
