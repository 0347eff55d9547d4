/*
 * Holds the process-wide connection settings that both loaders read. Conectar asks DamNetMain for
 * the settings of a named entity. For an ORACLE_OLEDB or ACCESS type, it stores the type name and
 * connection string in static fields. Any exception during the lookup is caught and shown in a
 * message box with its stack trace.
 */
using System;
using System.Windows.Forms;
using Privenex.DamNet;
using System.Text.RegularExpressions;

namespace LNA
{
    class LeerDataAccess
    {
        /// <summary>
        /// tipoDeConexion stays empty and Connection stays null until Conectar finds one of the two
        /// handled types; for any other type, neither field changes.
        /// </summary>
        public static string tipoDeConexion = "";
        public static string Connection;
        public static void Conectar(string Entidad)
        {

            DamNetMain d = new DamNetMain();

            try
            {
                DatosConexionNet Datos = d.getDatosConexion(Entidad);
                if (Datos != null && Datos.Tipo == Tipos.ORACLE_OLEDB)
                {
                    tipoDeConexion = Datos.Tipo.ToString();
                    Connection = Datos.ConnectionStringNet;

                }
                else if (Datos != null && Datos.Tipo == Tipos.ACCESS)
                {
                    tipoDeConexion = Datos.Tipo.ToString();
                    Connection = Datos.ConnectionStringNet;
                    string programFiles = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles);
                    // Expands %ProgramFiles% in any letter case to the local Program Files folder.
                    // A stored path such as %programfiles%\App\db.mdb therefore resolves on each
                    // machine.
                    Connection = Regex.Replace(Connection, "%ProgramFiles%", programFiles, RegexOptions.IgnoreCase);

                }




                
                if (Datos.Equals(""))
                {
                    MessageBox.Show("Error Conectando con la Base de Datos \n La cadena de conexión " + Entidad + " no puede estar vacía");
                    Application.ExitThread();
                    return;
                }
            }
            catch (Exception e)
            {
                string aux = e.StackTrace.ToString();
                MessageBox.Show("Error de Conexion.\n Verificar el DataAccessConfig.ini y todas sus ENTIDADES.\n\n" + aux + "\n" + e.Message.ToString());


            }
        }


    }

}
