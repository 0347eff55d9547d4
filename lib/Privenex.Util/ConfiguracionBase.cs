using System;
using System.Configuration;
using System.Globalization;

namespace Privenex.Util
{
    /// <summary>Settings of the running program, read from the appSettings of its App.config.</summary>
    public class ConfiguracionBase
    {
        public static string getConfigString(string clave, string porDefecto)
        {
            return ConfigurationManager.AppSettings[clave] ?? porDefecto;
        }

        /// <summary>The setting as an integer; a missing or non-numeric setting throws.</summary>
        public static int getConfigInt32(string clave)
        {
            string valor = ConfigurationManager.AppSettings[clave];
            if (valor == null) throw new ConfigurationErrorsException("Falta la configuracion " + clave);
            return int.Parse(valor, CultureInfo.InvariantCulture);
        }
    }

    public static class Validation
    {
        /// <summary>True when the text is a number (sign, digits, decimal point).</summary>
        public static bool isValidNumeric(string valor)
        {
            return decimal.TryParse(valor, NumberStyles.Number, CultureInfo.InvariantCulture, out _);
        }
    }
}
