using System.Collections.Concurrent;

namespace Galnelio.Practices.asynch
{
	/// <summary>
	/// Legt die möglichen Status einer Gruppe von BackgroundWorkern fest!
	/// </summary>
	public enum BackgroundWorkerGroupStatus
	{
		NotStarted = 0,

		Running = 1,

		Finished = 2,

		/// <summary>
		/// Negative values mark groups that ended early rather than normally.
		/// </summary>
		AbortByUser = -1,

		StoppedByTimer = -2,
	}
}
