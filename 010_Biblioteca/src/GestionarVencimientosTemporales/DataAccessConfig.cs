/*
 * Resolves a named entity's connection data through DamNetMain and publishes the connection string
 * in the static Connection field. ConexionTemporalesWeb_SQL reads that field after each call to
 * Conectar.
 */
using Privenex.DamNet;
using Privenex.Fenrador.Desktop;
using System;
using System.Text.RegularExpressions;

namespace GestionarVencimientosTemporales
{
    public class DataAccessConfig
    {
        private static string tipoDeConexion = "";
        public static string Connection;

        public static void Conectar(string Entidad)
        {
            DatosConexionNet con;
            DamNetMain damNetMain = new DamNetMain();
            try
            {
                con = damNetMain.getDatosConexion(Entidad);
                if (con != null && con.Tipo == Tipos.SQLServer)
                {
                    tipoDeConexion = con.Tipo.ToString();
                    Connection = con.ConnectionStringNet;
                }

                // For ODBC, the %ProgramFiles% token is replaced case-insensitively with the
                // Program Files folder path. Connection types other than SQLServer and ODBC leave
                // Connection unchanged.
                if (con != null && con.Tipo == Tipos.ODBC)
                {
                    tipoDeConexion = con.Tipo.ToString();
                    Connection = con.ConnectionStringNet;
                    // reemplazo la variable %ProgramFiles% si la contiene
                    String sContents = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles);
                    Connection = Regex.Replace(Connection, "%ProgramFiles%", sContents, RegexOptions.IgnoreCase);
                }

                if (con == null)
                {
                    Log.Add("ERROR! NO SE ENCONTRO LA ENTIDAD PARA LA CONEXION SQL");
                }
            }
            catch (Exception ex)
            {
                // An exception that has an inner exception is replaced by that inner exception,
                // which drops the outer one and restarts the inner exception's stack trace.
                if (ex.InnerException == null) throw;
                throw ex.InnerException;
            }
        }
    }
}
