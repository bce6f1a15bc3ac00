using r3a7Jn5eyWbdTV7cy4;

namespace Galnelio.Wirtschaftlichkeit
{
    /// <summary>
    /// Ids of the hidden strings, kept as the tokens of <see cref="EF1Gv3qoSdtl92ZOCB"/>.
    /// </summary>
    internal static class R
    {
        internal static class Key
        {
            internal static readonly string Key16064 = EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(16064);
            internal static readonly string Key16082 = EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(16082);
            internal static readonly string Key19846 = EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19846);
            internal static readonly string Key19882 = EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(19882);
        }
    }

    /// <summary>
    /// Names of hidden strings; Get gives the token of the name, it decodes nothing.
    /// </summary>
    internal static class SR
    {
        internal enum Strings
        {
            SC0074,
            SC0087,
            SC0283,
            PMNOXMLIL
        }

        internal static string Get(Strings p_Name)
        {
            return "_" + p_Name;
        }
    }
}
