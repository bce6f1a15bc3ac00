/*
 * Internal loan type whose constructors only forward to KreditMonatswerte, adding no state.
 */
namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    class Ratenkredit : KreditMonatswerte
    {
        public Ratenkredit()
        {
        }

        public Ratenkredit(int p_AnzahlMonatsraten)
: base(p_AnzahlMonatsraten)
        {
        }
    }
}
