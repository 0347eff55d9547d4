namespace Biblioteca.Properties
{
    /// <summary>Settings of Biblioteca, read from the program's App.config (section Biblioteca.Properties.Settings).</summary>
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    public sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default => defaultInstance;

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("https://api.temporales.example/")]
        public string UrlApiTemporales => ((string)(this["UrlApiTemporales"]));
    }
}
