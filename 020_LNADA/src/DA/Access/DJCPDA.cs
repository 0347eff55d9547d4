/*
 * Rebuilds the DJCP table and fills it with NCM codes, one row per list entry. insertar_NCM_DJCP
 * first calls eliminarYcrearTablaDJCP. That method asks ExisteTablaDJCP whether the table has
 * rows, drops it if so, then creates it with a single NCM column. The rows are then inserted over
 * one connection, and a label shows the running count.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.Access
{
    public class DJCPDA
    {
        private string _connection = null;


        public DJCPDA()
        {
            _connection = LeerDataAccess.Connection;
        }

        /// <summary>
        /// Drop and create run on one open connection, while the existence check opens its own.
        /// Failures are only logged through Utils.setError, so the caller carries on even when the
        /// table was not rebuilt.
        /// </summary>
        public void eliminarYcrearTablaDJCP()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    // This is true only when the table has at least one row. An existing but empty
                    // table is not dropped, so the CREATE below fails and that table is kept.
                    if (ExisteTablaDJCP())
                    {
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            cmd.CommandText = "DROP TABLE DJCP";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }

                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandText = "CREATE TABLE [DJCP] (NCM varchar(15))";
                        cmd.CommandType = CommandType.Text;
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex,"Dropear y crear tabla djcp FALLO.");
            }
        }

        private bool ExisteTablaDJCP()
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
                        cmd.CommandText = "Select * from DJCP";
                        dataReader = cmd.ExecuteReader();
                        // Reading one row is enough; a missing table makes the query throw, which
                        // is logged and reported as false.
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
                Utils.setError(ex, "Error al intentar consultar la tabla DJCP");
                return false;
            }
        }

        public void insertar_NCM_DJCP(List<DJCP> Posiciones, ref Label dumping_insertados)
        {
            // Rebuilding first discards rows from any earlier load.
            eliminarYcrearTablaDJCP();
            int xClave = 0;
            using (OleDbConnection DBConexion = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand cmd = new OleDbCommand())
                {
                    DBConexion.Open();
                    cmd.Connection = DBConexion;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = ("Insert Into DJCP (NCM) VALUES (@Posicion)");

                    foreach (DJCP pos in Posiciones)
                    {
                        // Clearing each pass keeps exactly one bound value for the single
                        // placeholder. Errors from any insert are not caught here and reach the
                        // caller.
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", pos.Posicion);
                        cmd.ExecuteNonQuery();
                        xClave = xClave + 1;
                        // Example: after the third row the label reads "3 Posiciones cargadas".
                        dumping_insertados.Text = xClave + " Posiciones cargadas";
                    }
                }
            }
        }
    }
}
