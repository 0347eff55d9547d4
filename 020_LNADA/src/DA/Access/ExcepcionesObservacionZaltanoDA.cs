/*
 * Recreates the ExcepcionesObservacionZaltano table and loads exception records into it.
 * crearTablaExcepcionesObservacionZaltano5 uses TABLAExcepcionesObservacionZaltano to decide
 * whether to drop before creating the four-column table. insertar_ExcepcionesObservacionZaltano
 * does not rebuild anything: it appends each record to whatever the table holds. A clean load
 * therefore needs the create method to run first.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.Access
{
    public class ExcepcionesObservacionZaltanoDA
    {
        private string _connection = null;

        public ExcepcionesObservacionZaltanoDA()
        {
            _connection = LeerDataAccess.Connection;
        }

        /// <summary>
        /// When the table has rows it is dropped and then created again. When it is missing or
        /// empty, CREATE runs, and it fails if an empty table already exists.
        /// </summary>
        public void crearTablaExcepcionesObservacionZaltano5()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    // Drop and create share this connection; the row check opens a separate one.
                    con.Open();
                    if (TABLAExcepcionesObservacionZaltano())
                    {
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            cmd.CommandText = "DROP TABLE ExcepcionesObservacionZaltano";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        // NombreObservacion and Posicion hold up to 100 characters.
                        // ExcepcionObservacion is a memo column so long observation text fits, and
                        // ExcepcionID is an integer.
                        cmd.CommandText = "CREATE TABLE ExcepcionesObservacionZaltano (NombreObservacion varchar(100), ExcepcionObservacion memo, ExcepcionID int, Posicion varchar(100))";
                        cmd.CommandType = CommandType.Text;
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                // The error is logged and swallowed, so a caller learns of a failed rebuild only
                // from the log.
                Utils.setError(ex, "No se pudo eliminar y crear la tabla ExcepcionesObservacionZaltano");
            }
        }

        /// <summary>
        /// Returns true when the table exists and has at least one row. If the query fails, the
        /// error is logged and this returns false.
        /// </summary>
        private bool TABLAExcepcionesObservacionZaltano()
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
                        cmd.CommandText = "SELECT * FROM ExcepcionesObservacionZaltano";
                        cmd.CommandType = CommandType.Text;
                        // A missing table makes this throw; an empty one simply yields no row.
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
                Utils.setError(ex, "No se pudo determinar si existe la tabla ExcepcionesObservacionZaltano");
                return false;
            }
        }

        public void insertar_ExcepcionesObservacionZaltano(List<Excepciones> Posiciones, ref Label excepciones_isnertadas)
        {
            int xClave = 0;
            using (OleDbConnection DBConexion = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand cmd = new OleDbCommand())
                {
                    DBConexion.Open();
                    cmd.Connection = DBConexion;
                    cmd.CommandType = CommandType.Text;
                    // OleDb binds parameters by position, so the AddWithValue calls below must
                    // stay in the same order as this column list: name, observation, ID, position.
                    cmd.CommandText = "INSERT INTO ExcepcionesObservacionZaltano ([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES "
                                + " (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";

                    foreach (Excepciones pos in Posiciones)
                    {
                        // Each record gets a fresh set of four values. Without the clear,
                        // parameters from earlier rows would pile up ahead of the new ones and be
                        // bound instead.
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@NombreObservacion", pos.Nombre);
                        cmd.Parameters.AddWithValue("@ExcepcionObservacion", pos.Observacion);
                        cmd.Parameters.AddWithValue("@ExcepcionID", pos.ExcepcionID);
                        cmd.Parameters.AddWithValue("@Posicion", pos.Posicion);
                        // A failed insert is not caught, so the loop stops there and the exception
                        // reaches the caller with earlier rows already stored.
                        cmd.ExecuteNonQuery();
                        xClave = xClave + 1;
                        // The label shows how many rows have gone in so far, for example "2
                        // Posiciones cargadas" after two records.
                        excepciones_isnertadas.Text = xClave + " Posiciones cargadas";
                    }
                }
            }
        }
    }
}
