/*
 * Hosts a WCF ServiceHost for the service type T inside a Windows service: OnStart only enables a
 * timer, and when it elapses HostBinaryService opens the host and keeps it in a static field. On a
 * fault, OnFaulted aborts the host and opens a new one; OnStop disables the timer, clears the
 * field and closes the host.
 */
using System;
using System.ComponentModel;
using System.ServiceModel;
using System.ServiceProcess;
using System.Timers;

namespace Galnelio.Practices.winservice
{
	/// <summary>
	/// Klasse zum initialisieren und hosten eines Wcf Services in einem Windows Service
	/// </summary>
    public class WindowsService<T> : ServiceBase
    {
		#region fields (private)

		private IContainer components = null;

		private System.Timers.Timer timerWindowsService;

		/// <summary>
		/// Static, so each closed type WindowsService&lt;T&gt; has one host shared by all its
		/// instances.
		/// </summary>
		private static ServiceHost s_ServiceHost;

		#endregion

		#region constructors (public)

		public WindowsService()
			: this("Mein WindowsService", 10)
        { }

		protected WindowsService(string p_ServiceName, double p_StartDelayInSeconds = 10)
        {
			this.ServiceName = p_ServiceName;

			InitializeComponent();

			// Replaces the 10000 ms set in InitializeComponent; a delay of 2.5 seconds gives 2500
			// ms.
			this.timerWindowsService.Interval = p_StartDelayInSeconds*1000;
        }

		#endregion

		#region constructors (private)

		protected override void OnStart(string[] p_Args)
		{
			this.timerWindowsService.Enabled = true;
		}

		protected override void OnStop()
		{
			this.timerWindowsService.Enabled = false;

			ServiceHost serviceHost = WindowsService<T>.s_ServiceHost;
			WindowsService<T>.s_ServiceHost = null;
			if (serviceHost != null)
			{
				// Detached before closing so a fault during shutdown does not reopen the host
				// through OnFaulted.
				serviceHost.Faulted -= new EventHandler(WindowsService<T>.OnFaulted);
				try
				{
					serviceHost.Close();
				}
				catch (CommunicationException)
				{
					serviceHost.Abort();
				}
				catch (System.TimeoutException)
				{
					serviceHost.Abort();
				}
			}
		}

		private static void HostBinaryService()
		{
			ServiceHost serviceHost = null;
			try
			{
				serviceHost = new ServiceHost(typeof(T));

				serviceHost.Faulted += new EventHandler(WindowsService<T>.OnFaulted);

				serviceHost.Open();

				WindowsService<T>.s_ServiceHost = serviceHost;
			}
			finally
			{
				// Only a host left Faulted is aborted; when Open throws, s_ServiceHost is not set.
				if (serviceHost != null && serviceHost.State == CommunicationState.Faulted)
				{
					serviceHost.Abort();
				}
			}
		}

		private static void OnFaulted(object p_Sender, EventArgs p_EventArgs)
		{
			if (p_Sender != null && p_Sender.GetType() == typeof(ServiceHost))
			{
				ServiceHost serviceHost = (ServiceHost) p_Sender;
				serviceHost.Abort();
				serviceHost.Close();
			}

			WindowsService<T>.HostBinaryService();
		}

		private void OnTimerWindowsServiceElapsed(object p_Sender, ElapsedEventArgs p_ElapsedEventArgs)
		{
			WindowsService<T>.HostBinaryService();

			// The timer repeats by default, so it is switched off after a successful open; if
			// HostBinaryService throws, this line is not reached and the timer stays enabled.
			this.timerWindowsService.Enabled = false;
		}

		#endregion

		#region methods (protected override)

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
				components.Dispose();

			base.Dispose(disposing);
		}

		#endregion

		#region methods (private)

		/// <summary>
		/// Required method for designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.timerWindowsService = new System.Timers.Timer();
			((System.ComponentModel.ISupportInitialize)(this.timerWindowsService)).BeginInit();
			// 
			// timerWindowsService
			// 
			this.timerWindowsService.Interval = 10000;
			this.timerWindowsService.Elapsed += new System.Timers.ElapsedEventHandler(this.OnTimerWindowsServiceElapsed);
			((System.ComponentModel.ISupportInitialize)(this.timerWindowsService)).EndInit();
		}

		#endregion
    }
}
