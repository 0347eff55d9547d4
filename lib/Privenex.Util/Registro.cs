using Microsoft.Win32;

namespace Privenex.Util
{
    /// <summary>
    /// The VB6 GetSetting/SaveSetting store: HKEY_CURRENT_USER\Software\VB and VBA Program Settings\app\section, one value a key
    /// (under Mono the registry lives in ~/.mono/registry).
    /// </summary>
    public static class Registro
    {
        private const string Raiz = @"Software\VB and VBA Program Settings\";

        public static string GetSetting(string appName, string section, string key, string porDefecto)
        {
            using (RegistryKey k = Registry.CurrentUser.OpenSubKey(Raiz + appName + "\\" + section))
            {
                object valor = k?.GetValue(key);
                return valor == null ? porDefecto : valor.ToString();
            }
        }

        public static void SaveSetting(string appName, string section, string key, string valor)
        {
            using (RegistryKey k = Registry.CurrentUser.CreateSubKey(Raiz + appName + "\\" + section))
            {
                k.SetValue(key, valor);
            }
        }
    }
}
