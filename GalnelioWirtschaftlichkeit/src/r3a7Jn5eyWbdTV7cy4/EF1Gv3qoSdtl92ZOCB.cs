namespace r3a7Jn5eyWbdTV7cy4
{
    /// <summary>
    /// Stands in for the obfuscator's string table, whose encoded strings are not in the source.
    /// It decodes nothing: each id gives the fixed token "_" + id, so that a name written under an
    /// id is read back under the same id.
    /// </summary>
    internal static class EF1Gv3qoSdtl92ZOCB
    {
        internal static string U8IPZoo1I(int p_Id)
        {
            return "_" + p_Id;
        }
    }
}
