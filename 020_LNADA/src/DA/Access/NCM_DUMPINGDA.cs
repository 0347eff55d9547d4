/*
 * Rebuilds the NCM_DUMPING table and loads NCM codes into it. crearTablaNCM_DUMPING drops the
 * table when ExisteTablaNCM_DUMPING finds a row in it, then creates it with one NCM column.
 * insertar_NCM_DUMPING only appends, one row per list entry over a single connection, so a fresh
 * load needs the create method called first.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using LNADA.Entidades;
using System.Windows.Forms;


namespace LNADA.DA.Access
{
    public class NCM_DUMPINGDA
    {
        private string _connection = null;


        public NCM_DUMPINGDA()
        {
            _connection = LeerDataAccess.Connection;
        }

        public void crearTablaNCM_DUMPING()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    // An existing empty table is not dropped, so the CREATE below fails. The error
                    // is logged and swallowed, and the old empty table stays.
                    if (ExisteTablaNCM_DUMPING())
                    {
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            cmd.CommandText = "DROP TABLE NCM_DUMPING";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }

                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        // nvarchar(15) holds codes of up to 15 characters.
                        cmd.CommandText = "CREATE TABLE NCM_DUMPING (NCM nvarchar(15))";
                        cmd.CommandType = CommandType.Text;
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "CREATE  AND DROP TABLE NCM_DUMPING (NCM nvarchar(15))");
            }
        }

        private bool ExisteTablaNCM_DUMPING()
        {
            OleDbDataReader dataReader = null;
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandText = "Select * from NCM_DUMPING";
                        // One row is enough for true; a missing table throws, is logged and gives
                        // false.
                        dataReader = cmd.ExecuteReader();
                        if (dataReader.Read())
                        {
                            return true;
                        }
                        else
                        {
                            return false;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "Error al intentar consultar la tabla NCM_DUMPING");
                return false;
            }
        }

        public void insertar_NCM_DUMPING(List<Dumping> Posiciones, ref Label dumping_insertados)
        {
            int xClave = 0;
            using (OleDbConnection DBConexion = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand cmd = new OleDbCommand())
                {
                    DBConexion.Open();
                    cmd.Connection = DBConexion;
                    cmd.CommandType = CommandType.Text;
                    // The single positional placeholder takes each entry's Posicion.
                    cmd.CommandText = ("Insert Into NCM_DUMPING (NCM) VALUES (@Posicion)");

                    foreach (Dumping pos in Posiciones)
                    {
                        // Cleared each pass so only the current entry's value is bound.
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", pos.Posicion);
                        // Insert errors are not caught here: the loop stops and the exception
                        // reaches the caller, with earlier rows kept.
                        cmd.ExecuteNonQuery();
                        xClave = xClave + 1;
                        // Example: after 10 entries the label reads "10 Posiciones cargadas".
                        dumping_insertados.Text = xClave + " Posiciones cargadas";
                    }
                }
            }
        }
    }
}
