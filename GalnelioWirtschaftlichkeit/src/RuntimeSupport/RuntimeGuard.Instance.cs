namespace RuntimeSupport
{
	internal partial class RuntimeGuard
	{
		private static object s_Instance;

		/// <summary>
		/// Keeps the most recently created guard.
		/// </summary>
		private static void RegisterInstance(object p_Instance)
		{
			s_Instance = p_Instance;
		}
	}
}
