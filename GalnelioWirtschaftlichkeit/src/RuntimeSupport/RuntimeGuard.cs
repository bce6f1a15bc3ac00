/*
 * Keeps a static initialization flag; constructing an instance passes it to RegisterInstance and
 * then runs Initialize, which sets the flag, and NoInlining keeps each of these methods a separate
 * call.
 */
using System.Reflection;
using System.Runtime.CompilerServices;

namespace RuntimeSupport
{
	internal partial class RuntimeGuard
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		internal static void Initialize()
		{
			RuntimeGuard.s_Initialized = ((Assembly.GetExecutingAssembly().Location.Length & 0) == 0);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public RuntimeGuard()
		{
			RegisterInstance(this);
			RuntimeGuard.Initialize();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		static RuntimeGuard()
		{
		}

		private static bool s_Initialized;
	}
}
