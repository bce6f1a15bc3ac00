/*
 * Provides one shared EinspeiseverguetungByteTransformation, created on first access to Singleton
 * and built by passing the same eight-byte array to the ByteTransformation base for both of its
 * constructor arguments. The nested class also offers small static helpers that forward to
 * RuntimeGuard.Initialize or RuntimeHelpers.InitializeArray, or return a fixed bool, each marked
 * NoInlining so that it stays a separate call.
 */
using System;
using System.Runtime.CompilerServices;
using Galnelio.Helper;
using System.Xml.XPath;
using System.Xml.Xsl;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Practices;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Contracts.models;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.services {
    public partial class EinspeiseverguetungService : IEinspeiseverguetungService {
        internal class EinspeiseverguetungByteTransformation : ByteTransformation {
            private static readonly Byte[] s_SchluesselPlatzhalter = new Byte[] { 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00 };

            private static EinspeiseverguetungByteTransformation s_Singleton = null;
            public static EinspeiseverguetungByteTransformation Singleton { get { return s_Singleton ?? (s_Singleton = new EinspeiseverguetungByteTransformation()); } }
            private EinspeiseverguetungByteTransformation() : base(
                s_SchluesselPlatzhalter, s_SchluesselPlatzhalter
                ) { }

            [MethodImpl(MethodImplOptions.NoInlining)]
            internal static void InitializeRuntime() {
                RuntimeSupport.RuntimeGuard.Initialize();
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            internal static void InitializeArray(object p_Array, RuntimeFieldHandle p_Handle) {
                // The cast to Array throws InvalidCastException when p_Array is not an array;
                // InitializeArray then fills the array from the static data that the field handle
                // refers to.
                RuntimeHelpers.InitializeArray((Array)p_Array, p_Handle);
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            internal static bool IsTrue() {
                return true;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            internal static bool IsFalse() {
                return false;
            }
        }
    }
}
