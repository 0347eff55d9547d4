 
using Privenex.Util;

namespace Privenex.CargaMasiva.Net
{
    /// <summary>
    /// Rutinas de configuración
    /// </summary>
    public class Configuracion : ConfiguracionBase
    {
                #region Constructor
        /// <summary>
        /// El constructor se ha sobreescrito para evitar ver la configuración por defecto
        /// ya que esta puede es inmutable bajo la clase ConfiguracionBase
        /// </summary>        
        public Configuracion()
        {
        }
        #endregion Constructor

        private static string _connectionString;

        
        /// <summary>
        /// Cadena de conexión de la aplicación
        /// </summary>
        public static string Connection
        {
            get
            {
                // The setting is read once and cached; an empty string is cached too, so later
                // calls never read the configuration again.
                if (_connectionString == null)
                    _connectionString = getConfigString("connectionString","");
                return _connectionString;

            }

        }
    }
}
