/*
 * Constructors for the converter's value types. Each one passes a text key to the base class and
 * stores one value beside it: an amortisation method, a payment interval in months, a depreciation
 * type, an installation type, a yes/no answer or a cost kind. The copy constructors chain to the
 * key constructor with the source's key and value, so a copy matches the source in both.
 * Abschreibungsmethode has no copy constructor here.
 */
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Konverter.Typ
{
    // The constructor pieces of the partial type classes: a text key with its value, and a copy.

    public partial class Tilgungsart
    {
        public Tilgungsart(string p_TextKey, AmortisationMethod p_Methode)
            : base(p_TextKey)
        {
            m_Methode = p_Methode;
        }

        public Tilgungsart(Tilgungsart p_Tilgungsart)
            : this(p_Tilgungsart.TextKey, p_Tilgungsart.Methode)
        {
        }
    }

    public partial class Tilgungsfrequenz
    {
        public Tilgungsfrequenz(string p_TextKey, int p_MonateBisNaechsteZahlung)
            : base(p_TextKey)
        {
            // This is the number of months from one payment to the next.
            m_MonateBisNaechsteZahlung = p_MonateBisNaechsteZahlung;
        }

        public Tilgungsfrequenz(Tilgungsfrequenz p_Tilgungsfrequenz)
            : this(p_Tilgungsfrequenz.TextKey, p_Tilgungsfrequenz.MonateBisNaechsteZahlung)
        {
        }
    }

    public partial class Abschreibungsmethode
    {
        public Abschreibungsmethode(string p_TextKey, DepreciationType p_Typ)
            : base(p_TextKey)
        {
            m_Typ = p_Typ;
        }
    }

    public partial class Anlagentyp
    {
        public Anlagentyp(string p_TextKey, InstallationType p_Typ)
            : base(p_TextKey)
        {
            m_Typ = p_Typ;
        }

        public Anlagentyp(Anlagentyp p_Anlagentyp)
            : this(p_Anlagentyp.TextKey, p_Anlagentyp.Typ)
        {
        }
    }

    public partial class JaNeinTyp
    {
        public JaNeinTyp(string p_TextKey, EnumJaNein p_Anwort)
            : base(p_TextKey)
        {
            m_Anwort = p_Anwort;
        }

        /// <summary>
        /// The answer is read from the source's field directly rather than through a property.
        /// </summary>
        public JaNeinTyp(JaNeinTyp p_JaNeinTyp)
            : this(p_JaNeinTyp.TextKey, p_JaNeinTyp.m_Anwort)
        {
        }
    }

    public partial class KostenartTyp
    {
        public KostenartTyp(string p_TextKey, EnumKosten p_Art)
            : base(p_TextKey)
        {
            m_Art = p_Art;
        }

        public KostenartTyp(KostenartTyp p_KostenartTyp)
            : this(p_KostenartTyp.TextKey, p_KostenartTyp.Art)
        {
        }
    }
}
