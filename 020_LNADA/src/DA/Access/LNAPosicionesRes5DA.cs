/*
 * Holds the list of LNA positions with their anexo and a comodin flag. CargarLnaPosicionesRes5
 * calls crearTablaLNAPosicionesRes5, which drops the table if it can and creates it empty. It then
 * inserts one row per position with comodin 0 and updates a label with the count.
 * LoadAllLnaPosicionesRes5 reads all three columns back, and crearColumnasLNAcatarticulos joins
 * against this table by posicion.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.Access
{
    public class LNAPosicionesRes5DA
    {
        private string _connection = null;

        public LNAPosicionesRes5DA()
        {
            _connection = LeerDataAccess.Connection;
        }

        /// <summary>
        /// The drop is tried without an existence check, and every error is ignored without
        /// logging, for example when the table does not exist yet on a first run.
        /// </summary>
        private void IntentaEliminarLNAPosicionesRes5()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        con.Open();
                        cmd.Connection = con;
                        cmd.CommandType = CommandType.Text;
                        cmd.CommandText = "DROP TABLE LNAPosicionesRes5";
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Not wrapped in a try, so a failed CREATE reaches the caller and CargarLnaPosicionesRes5
        /// then stops before inserting.
        /// </summary>
        public void crearTablaLNAPosicionesRes5()
        {
            IntentaEliminarLNAPosicionesRes5();
            using (OleDbConnection con = new OleDbConnection(_connection))
            {
                con.Open();
                using (OleDbCommand cmd = new OleDbCommand())
                {
                    cmd.Connection = con;
                    // posicion and anexo take up to 100 characters; comodin is an integer set to 0
                    // by every load in this class.
                    cmd.CommandText = "CREATE TABLE LNAPosicionesRes5 (posicion varchar(100), anexo varchar(100), comodin int)";
                    cmd.CommandType = CommandType.Text;
                    cmd.ExecuteNonQuery();
                }
            }
        }
        private bool tablaLNAPosicionesRes5()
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
                        cmd.CommandText = "SELECT * FROM LNAPosicionesRes5";
                        cmd.CommandType = CommandType.Text;
                        dataReader = cmd.ExecuteReader();
                        if (dataReader.Read())
                        {
                            return true;
                        }
                        return false;
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "No se pudo determinar si existe la tabla LNAPOSICIONESRES5");
                return false;
            }
        }
        /// <summary>
        /// Returns every row as a DataTable filled over the open connection. After a logged error
        /// callers get null rather than an empty table.
        /// </summary>
        public DataTable LoadAllLnaPosicionesRes5()
        {
            try
            {
                using (OleDbConnection DBConexion = new OleDbConnection(_connection))
                {
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        DBConexion.Open();
                        cmd.Connection = DBConexion;
                        cmd.CommandType = CommandType.Text;
                        cmd.CommandTimeout = 90;
                        cmd.CommandText = "select posicion,anexo,comodin from lnaposicionesres5";
                        cmd.ExecuteNonQuery();
                        DataTable Tabla = new DataTable();
                        OleDbDataAdapter Adaptador = new OleDbDataAdapter(cmd);
                        Adaptador.Fill(Tabla);
                        return Tabla;
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "select posicion,anexo,comodin from lnaposicionesres5");
                return null;
            }
        }

        public void CargarLnaPosicionesRes5(List<LNAPosicionesRes5> Posiciones, ref Label lna_insertadas)
        {
            // Every load starts from an empty table, so the positions in the list fully replace
            // any earlier ones.
            crearTablaLNAPosicionesRes5();
            int xClave = 0;

            using (OleDbConnection DBConexion = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand cmd = new OleDbCommand())
                {
                    DBConexion.Open();
                    cmd.Connection = DBConexion;
                    cmd.CommandType = CommandType.Text;
                    // comodin is written as the literal 0, so only two values are bound per row.
                    cmd.CommandText = ("Insert Into LNAPosicionesRes5 (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)");

                    // The try wraps the whole loop, so the first failed insert stops loading
                    // and the error reaches the caller; the label shows how many rows got in.
                    try
                    {
                        foreach (LNAPosicionesRes5 pos in Posiciones)
                        {
                            // The parameter names lack the @ used in the SQL. OleDb binds by
                            // position, so Posicion must stay first and anexo second.
                            cmd.Parameters.Clear();
                            cmd.Parameters.AddWithValue("Posicion", pos.Posicion);
                            cmd.Parameters.AddWithValue("anexo", pos.Anexo);
                            cmd.ExecuteNonQuery();
                            xClave = xClave + 1;
                            // Example: a failure on the fifth position leaves four rows stored and
                            // the label at "4 Posiciones cargadas".
                            lna_insertadas.Text = xClave + " Posiciones cargadas";
                        }
                    }
                    catch (Exception ex)
                    {
                        Utils.setError(ex, "Insert Into LNAPosicionesRes5");
                        throw;
                    }
                }
            }
        }
    }
}
