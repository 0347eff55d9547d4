using System;
using System.IO;

namespace Privenex.DamNet
{
    /// <summary>Database engines of dataaccessconfig.ini; each spelling the programs use shares its engine's value.</summary>
    public enum Tipos
    {
        Access = 1, ACCESS = 1, JET = 1, OleDB = 1,
        SqlServer = 2, SQLServer = 2, SQlServer = 2, SQLSERVER = 2, PervasiveSQL = 2,
        ODBC = 3,
        CACHE = 4,
        ORACLE_OLEDB = 5
    }

    public class DatosConexionNet
    {
        public Tipos Tipo { get; set; }
        public string ConnectionStringNet { get; set; }
    }

    /// <summary>
    /// Reads the connection of an entity from dataaccessconfig.ini: one [ENTITY] section each, with
    /// Tipo=(a Tipos name) and ConnectionString=... The file is the one setRutaDAC names (when it exists), else the one
    /// the environment variable PRIVENEX_DATAACCESSCONFIG names, else %ProgramFiles%\Privenex 2000\dataaccessconfig.ini.
    /// </summary>
    public class DamNetMain
    {
        private string _rutaDAC = Environment.GetEnvironmentVariable("PRIVENEX_DATAACCESSCONFIG")
            ?? Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\\Privenex 2000\\dataaccessconfig.ini";

        public void setRutaDAC(string ruta)
        {
            _rutaDAC = ruta;
        }

        /// <summary>The entity's connection, or null when the file or the entity is missing.</summary>
        public DatosConexionNet getDatosConexion(string entidad)
        {
            string ruta = _rutaDAC;
            // A program that names the Windows location (005) still finds the file PRIVENEX_DATAACCESSCONFIG names.
            if (!File.Exists(ruta)) ruta = Environment.GetEnvironmentVariable("PRIVENEX_DATAACCESSCONFIG");
            if (ruta == null || !File.Exists(ruta)) return null;
            DatosConexionNet datos = null;
            bool enSeccion = false;
            foreach (string linea in File.ReadAllLines(ruta))
            {
                string l = linea.Trim();
                if (l.StartsWith("["))
                {
                    enSeccion = string.Equals(l.Trim('[', ']').Trim(), entidad, StringComparison.OrdinalIgnoreCase);
                    if (enSeccion && datos == null) datos = new DatosConexionNet();
                    continue;
                }
                int igual = l.IndexOf('=');
                if (!enSeccion || igual < 0) continue;
                string clave = l.Substring(0, igual).Trim(), valor = l.Substring(igual + 1).Trim();
                if (clave.Equals("Tipo", StringComparison.OrdinalIgnoreCase))
                    datos.Tipo = (Tipos)Enum.Parse(typeof(Tipos), valor, true);
                else if (clave.StartsWith("ConnectionString", StringComparison.OrdinalIgnoreCase))
                    datos.ConnectionStringNet = valor;
            }
            return datos;
        }
    }
}
