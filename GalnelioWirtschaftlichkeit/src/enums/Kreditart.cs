namespace Galnelio.Wirtschaftlichkeit.enums {
    /// <summary>
    /// Kreditart
    /// Mögliche Varianten: Annuitäten, Ratenkredit
    /// </summary>
    public enum Kreditart {
        /// <summary>
        /// Explicit values 1 and 2, so the default 0 matches neither member.
        /// </summary>
        Annuitaetendarlehen = 1,
        Ratenkredit = 2
    }
}
