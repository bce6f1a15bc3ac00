using System;
using System.ServiceProcess;

namespace Galnelio.Practices.winservice
{
	/// <summary>
	/// Bietet einfache Methoden zum Start/Restart und Stop eines Windowsdienstes, abgestimmt auf die Win32-Api-Calls
	/// </summary>
	public static class WindowsServiceController
	{
		/// <summary>
		/// Startet einen Windows-Dienst mit dem übergebenen Namen
		/// </summary>
		/// <param name="p_ServiceName">Name des WinDienstes</param>
		/// <param name="p_TimeoutMilliseconds">Maximale Zeit in Millisekunden für den Dienst startvorgang</param>
		public static void StartService(string p_ServiceName, int p_TimeoutMilliseconds)
		{
			var service = new ServiceController(p_ServiceName);
			var timeout = TimeSpan.FromMilliseconds(p_TimeoutMilliseconds);
			// Start throws if the service cannot be started, for instance when it is already
			// running. WaitForStatus throws System.ServiceProcess.TimeoutException once the
			// timeout passes.
			service.Start();
			service.WaitForStatus(ServiceControllerStatus.Running, timeout);
		}

		/// <summary>
		/// Stoppt einen Windows-Dienst mit dem übergebenen Namen
		/// </summary>
		/// <param name="p_ServiceName">Name des WinDienstes</param>
		/// <param name="p_TimeoutMilliseconds">Maximale Zeit in Millisekunden für den Dienst-Stop vorgang</param>
		public static void StopService(string p_ServiceName, int p_TimeoutMilliseconds)
		{
			var service = new ServiceController(p_ServiceName);
			var timeout = TimeSpan.FromMilliseconds(p_TimeoutMilliseconds);
			service.Stop();
			service.WaitForStatus(ServiceControllerStatus.Stopped, timeout);
		}

		/// <summary>
		/// Startet einen Windows-Dienst neu
		/// </summary>
		/// <param name="p_ServiceName">Name des WinDienstes</param>
		/// <param name="p_TimeoutMilliseconds">Maximale Zeit in Millisekunden für den gesamten Neustart-Vorgang. Die Zeit für den Dienst-Start muss hierin enthalten sein!</param>
		public static void RestartService(string p_ServiceName, int p_TimeoutMilliseconds)
		{
			var service = new ServiceController(p_ServiceName);

			// A single timeout covers stopping and starting together.
			var millisec1 = Environment.TickCount;
			var timeout = TimeSpan.FromMilliseconds(p_TimeoutMilliseconds);
			service.Stop();
			service.WaitForStatus(ServiceControllerStatus.Stopped, timeout);

			// count the rest of the timeout
			var millisec2 = Environment.TickCount;
			// Only the remaining time goes to the start. For example, 30000 ms in total with a
			// stop taking 12000 ms leaves 18000 ms. Unchecked int subtraction keeps the elapsed
			// value correct when TickCount wraps.
			timeout = TimeSpan.FromMilliseconds(p_TimeoutMilliseconds - (millisec2 - millisec1));

			service.Start();
			service.WaitForStatus(ServiceControllerStatus.Running, timeout);
		}
	}
}
