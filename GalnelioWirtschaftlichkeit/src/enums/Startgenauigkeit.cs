namespace Galnelio.Wirtschaftlichkeit.enums {
    /// <summary>
    /// Startgenauigkeit der Vergütung
    /// </summary>
    public enum Startgenauigkeit {
        /// <summary>
        /// Funding starts with the commissioning year or on the exact day.
        /// </summary>
        Inbetriebnahmejahr,
        Tagesgenau,
        MonatGenau
    }
}
