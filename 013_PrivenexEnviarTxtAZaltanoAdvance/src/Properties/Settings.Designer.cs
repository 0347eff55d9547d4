namespace Privenex.EnviarTxtAZaltanoAdvanced.Properties
{
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
	[global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.8.1.0")]
	internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
	{
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
		{
			get
			{
                return defaultInstance;
			}
		}

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("https://api.despachos.example")]
        public string UrlApiDespachos
        {
            get { return ((string)(this["UrlApiDespachos"])); }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("https://portal.despachos.example")]
        public string UrlPortalDespachos
        {
            get { return ((string)(this["UrlPortalDespachos"])); }
        }
	}
}
