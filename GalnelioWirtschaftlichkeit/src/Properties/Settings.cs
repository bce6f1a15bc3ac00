/*
 * Application settings, reached through one shared default instance.
 */
namespace Galnelio.Wirtschaftlichkeit.Properties
{
    /// <summary>
    /// The part's settings.
    /// </summary>
    internal sealed class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        /// <summary>
        /// Synchronized wraps the instance so that access from several threads is serialised.
        /// </summary>
        private static Settings defaultInstance = (Settings)Synchronized(new Settings());

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [global::System.Configuration.ApplicationScopedSetting()]
        [global::System.Configuration.DefaultSettingValue("Arial")]
        public string FontNamePrint
        {
            // Application-scoped and read-only; without a configured value it gives "Arial".
            get { return (string)this["FontNamePrint"]; }
        }
    }
}
