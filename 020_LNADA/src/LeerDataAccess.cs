using System;
using System.Text.RegularExpressions;
using LNADA.Entidades;
using Privenex.DamNet;

namespace LNADA
{
    /// <summary>
    /// Holds the connection string every data-access class of LNADA reads, taken from the entity's
    /// entry in DamNet's dataaccessconfig.ini (as LNA's LeerDataAccess).
    /// </summary>
    public static class LeerDataAccess
    {
        public static string Connection;

        /// <summary>
        /// Fills Connection from the entity, expanding %ProgramFiles%; a missing file or entity is
        /// logged and leaves Connection as it was.
        /// </summary>
        public static void Conectar(string Entidad)
        {
            DatosConexionNet datos = new DamNetMain().getDatosConexion(Entidad);
            if (datos == null || string.IsNullOrEmpty(datos.ConnectionStringNet))
            {
                Utils.setError(new ArgumentException(Entidad), "No se encontró la entidad en el DataAccessConfig.ini");
                return;
            }
            Connection = Regex.Replace(datos.ConnectionStringNet, "%ProgramFiles%",
                Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), RegexOptions.IgnoreCase);
        }
    }
}
