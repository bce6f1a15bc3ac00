/*
 * Holds static string-to-int lookup tables shared across the whole process; none has an
 * initializer, so each is null until assigned, and any lookup on one before that throws a
 * NullReferenceException.
 */
using System.Collections.Generic;

internal class Global
{

    internal static Dictionary<string, int> dk;
    internal static Dictionary<string, int> dl;
    internal static Dictionary<string, int> EigenstromnutzungElementIndex;
    internal static Dictionary<string, int> dn;

    internal static Dictionary<string, int> dp;
    internal static Dictionary<string, int> dq;
    internal static Dictionary<string, int> dr;

    internal static Dictionary<string, int> ds;
    internal static Dictionary<string, int> dt;
    internal static Dictionary<string, int> du;
    internal static Dictionary<string, int> dv;
    internal static Dictionary<string, int> dw;
    internal static Dictionary<string, int> dx;
}
