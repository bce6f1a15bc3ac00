/*
 * Describes how the service is installed: RunInstaller(true) lets install tools find this class,
 * and InitializeComponent adds a process installer running as LocalSystem and a service installer
 * for MyWindowsService with automatic start. After installation the service is started when
 * AutoStartAfterInstall is true.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Configuration.Install;
using System.ServiceProcess;

namespace Galnelio.Practices.winservice
{
	/// <summary>
	/// Installer klasse für eine Windowsservice
	/// </summary>
    [RunInstaller(true)]
    public class WindowsServiceInstaller : Installer
    {
		#region fields (private)

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private IContainer components = null;

		#endregion

		#region constructors (public)

		/// <summary>
		/// Konstruktor der WindowsServiceInstaller Klasse
		/// </summary>
        public WindowsServiceInstaller() : this(true)
        { }

		/// <summary>
		/// Konstruktor der WindowsServiceInstaller Klasse
		/// </summary>
		/// <param name="p_AutoStartAfterInstall">Soll der WindowsService automatisch gestartet werden?</param>
		protected WindowsServiceInstaller(bool p_AutoStartAfterInstall)
		{
			// Must run first, since it creates the installers the class relies on; the flag set
			// next is read only when AfterInstall fires.
			InitializeComponent();

			AutoStartAfterInstall = p_AutoStartAfterInstall;
		}

		#endregion

		#region constructors (private)

		private void OnServiceInstallerAfterInstall(object p_Sender, System.Configuration.Install.InstallEventArgs p_InstallEventArgs)
		{
			if (this.AutoStartAfterInstall)
			{
				// Uses the ServiceName current at install time, so a derived class that renames
				// ServiceInstaller starts its own service.
				ServiceController serviceController = new ServiceController(ServiceInstaller.ServiceName);
				serviceController.Start();
			}
		}

		#endregion

		#region properties (public)

		/// <summary>
		/// Soll der WindowsService automatisch gestartet werden?
		/// </summary>
		[DefaultValue(true)]
		[Description("Soll der WindowsService direkt nach der Installation gestartet werden?")]
		[Category("Galnelio")]
		[Browsable(true)]
		public bool AutoStartAfterInstall { get; set; }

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
            this.ServiceProcessInstaller = new System.ServiceProcess.ServiceProcessInstaller();
            this.ServiceInstaller = new System.ServiceProcess.ServiceInstaller();
            // 
            // ServiceProcessInstaller
            // 
            this.ServiceProcessInstaller.Account = ServiceAccount.LocalSystem;
            this.ServiceProcessInstaller.Password = null;
            this.ServiceProcessInstaller.Username = null;
            // 
            // ServiceInstaller
            // 
            this.ServiceInstaller.Description = "A Windows Service by Galnelio";
            this.ServiceInstaller.DisplayName = "My WindowsService";
            this.ServiceInstaller.ServiceName = "MyWindowsService";
            this.ServiceInstaller.StartType = ServiceStartMode.Automatic;
			this.ServiceInstaller.AfterInstall += new InstallEventHandler(OnServiceInstallerAfterInstall);
            // 
            // WindowsServiceInstaller
            // 
            this.Installers.AddRange(new Installer[] {
            this.ServiceProcessInstaller,
            this.ServiceInstaller});

		}

		#endregion

		#region fields (protected)

        /// <summary>
        /// Protected so derived classes can change account, names and start type after the base
        /// constructor has filled them in.
        /// </summary>
        protected ServiceProcessInstaller ServiceProcessInstaller;

        protected ServiceInstaller ServiceInstaller;

		#endregion
    }
}
