/*
 * Declares a loan kind that adds nothing to KreditMonatswerte; both constructors only forward to
 * it.
 */
namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    internal class Annuitaetendarlehen : KreditMonatswerte
    {
        public Annuitaetendarlehen() : base()
        {
        }

        public Annuitaetendarlehen(int p_AnzahlMonatsraten) : base(p_AnzahlMonatsraten)
        {
        }
    }
}
