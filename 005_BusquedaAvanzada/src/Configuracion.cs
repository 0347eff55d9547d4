/*
 * Resolves the advanced search's database connection strings into shared static fields and caches
 * the maximum upload size read from configuration. Conectar points the data-access helper at an
 * ini file under Program Files, then looks up the CATALOGOS entry and the requested entity.
 * Callers read the static fields after Conectar has run. Errors are shown in a message box, not
 * thrown.
 */
using System;
using System.Windows.Forms;
using Privenex.DamNet;
using Privenex.Util;
using System.Security.Cryptography;

namespace Busqueda_Avanzada
{
    public class Configuracion : ConfiguracionBase
    {
        public static string Connection;
        public static string HistConnection;
        public static Tipos TipoConexion;

        public static void Conectar(string Entidad, string hconeccionStringReg)
        {
            DatosConexionNet dataNet;
            DamNetMain dam = new DamNetMain();

            try
            {
                string lRutaDAC = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles);
                // The helper needs the ini path before any getDatosConexion lookup below.
                dam.setRutaDAC(lRutaDAC + "\\Privenex 2000\\dataaccessconfig.ini");

                hconeccionStringReg = String.Empty;
                if (hconeccionStringReg == String.Empty)
                {

                    dataNet = dam.getDatosConexion("CATALOGOS");
                    // HistConnection is set only when CATALOGOS exists and is of type CACHE;
                    // otherwise it keeps its earlier value.
                    if (dataNet != null && dataNet.Tipo == Tipos.CACHE)
                    {
                        HistConnection = dataNet.ConnectionStringNet;
                    }

                    dataNet = dam.getDatosConexion(Entidad);
                    // If the entity is not found, Connection and TipoConexion keep their earlier
                    // values.
                    if (dataNet != null)
                    {
                        Connection = dataNet.ConnectionStringNet;
                        TipoConexion = dataNet.Tipo;
                    }
                }
                else
                {
                    HistConnection = hconeccionStringReg;
                    Connection = hconeccionStringReg;
                }
            }
            catch (Exception ex)
            {
                string mens = ex.StackTrace.ToString();
                MessageBox.Show("Error de Conexion" + "\n\n" + mens + "\n" + ex.Message.ToString());
            }
        }

        /// <summary>
        /// The value -1 means not yet loaded, so the setting is read only on the first FileMaxMB
        /// access.
        /// </summary>
        private static int _FileMax = -1;

        /// <summary>
        /// Obtiene la configuracion de tamaño máximo de archivo al subir o al 
        /// reemplazar
        /// </summary>
        public static int FileMaxMB
        {
            get
            {
                if (_FileMax == -1)
                {
                    _FileMax = ConfiguracionBase.getConfigInt32("MaxFileUploadMB");
                }
                return _FileMax;
            }
        }
    }
}
