/*
 * Keeps the LNAPIFECHADEDATOS table, which holds a data date (fecha) and a catalogue date
 * (fechaCatalogos). CrearTablaLNAPIfechaDeDatos creates it when ExisteTablaDeFechas finds no row.
 * getFechaLNA reads fecha from the first row returned. retornarFechaLNA_BD replaces the whole
 * table with one new row carrying the new fecha and the old fechaCatalogos.
 * retornarFechaLNACatalogos_BD sets fechaCatalogos in every row.
 */
using System;
using System.Data;
using System.Data.OleDb;
using LNADA.Entidades;


namespace LNADA.DA.Access
{
    public class LNAPIFechaDeDatosDA
    {
        private string _connection = null;

        public LNAPIFechaDeDatosDA()
        {
            _connection = LeerDataAccess.Connection;
        }

        /// <summary>
        /// True only when the table exists and has a row; a missing table throws, is logged and
        /// gives false.
        /// </summary>
        private bool ExisteTablaDeFechas()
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
                        cmd.CommandType = CommandType.Text;
                        cmd.CommandText = "Select * from LNAPIFECHADEDATOS";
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
                Utils.setError(ex, "Error al intentar consultar la tabla LNAPIFECHADEDATOS");
                return false;
            }

        }

        public void CrearTablaLNAPIfechaDeDatos()
        {
            try
            {
                // An existing empty table also gives false here, so CREATE runs and fails on it.
                // That error is logged and the table is left as it was.
                if (!ExisteTablaDeFechas())
                {
                    using (OleDbConnection con = new OleDbConnection(_connection))
                    {
                        con.Open();
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            cmd.CommandText = "CREATE TABLE LNAPIFECHADEDATOS (fecha datetime,fechaCatalogos datetime)";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "Error al crear la tabla LNAPIFECHADEDATOS");
            }
        }

        public DateTime? getFechaLNA()
        {
            DateTime? DateFecha = null;
            OleDbDataReader dataReader = null;
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandType = CommandType.Text;
                        cmd.CommandText = "select fecha from LNAPIFECHADEDATOS";
                        cmd.CommandTimeout = 90;
                        dataReader = cmd.ExecuteReader();

                        // Only the first row returned is read. With no rows or a null fecha the
                        // method returns null, as it does after a logged error.
                        if (dataReader.Read())
                        {
                            if (!Convert.IsDBNull(dataReader["fecha"]))
                            {
                                DateFecha = Convert.ToDateTime(dataReader["fecha"]);
                            }
                        }
                    }
                }
                return DateFecha;
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "Error al consultar la fecha de lnapifechadedatos");
                return null;
            }
        }

        public void retornarFechaLNACatalogos_BD(DateTime? fecha)
        {
            try
            {
                using (OleDbConnection DBConexion = new OleDbConnection(_connection))
                {
                    DBConexion.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = DBConexion;
                        // There is no WHERE clause, so every row gets the date. With an empty
                        // table nothing is written and no error is raised.
                        cmd.CommandText = "update LNAPIFechaDeDatos set fechaCatalogos=@fecha";
                        cmd.CommandType = CommandType.Text;
                        // A null date goes out as DBNull, which clears fechaCatalogos.
                        cmd.Parameters.AddWithValue("@fecha", (object)fecha ?? DBNull.Value);
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "update LNAPIFechaDeDatos set fechaCatalogos=@fecha");
            }
        }

        /// <summary>
        /// Deleting first keeps exactly one row in the table. The catalogue date is read first
        /// and written back into the new row.
        /// </summary>
        public void retornarFechaLNA_BD(DateTime? fecha)
        {
            try
            {
                using (OleDbConnection DBConexion = new OleDbConnection(_connection))
                {
                    DBConexion.Open();
                    object fechaCatalogos = null;
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = DBConexion;
                        cmd.CommandType = CommandType.Text;
                        // Read before the delete, because the delete removes the only place the
                        // catalogue date is kept.
                        cmd.CommandText = "select top 1 fechaCatalogos from LNAPIFechaDeDatos";
                        // ExecuteScalar gives null when the table has no rows and DBNull when the
                        // stored date is null; both end up as DBNull in the new row.
                        fechaCatalogos = cmd.ExecuteScalar();
                        // Reusing the command swaps only the text; no parameters were added to it.
                        cmd.CommandText = "delete from LNAPIFechaDeDatos";
                        cmd.ExecuteNonQuery();
                    }
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        // A null fecha goes out as DBNull, so the new row is written with no date.
                        OleDbParameter xParam = new OleDbParameter("@fecha", OleDbType.Date);
                        xParam.Value = (object)fecha ?? DBNull.Value;
                        cmd.Connection = DBConexion;
                        // Parameters are bound by position, so xParam must be added before
                        // xCatalogos to match the column order.
                        cmd.CommandText = "insert into LNAPIFechaDeDatos (fecha, fechaCatalogos) VALUES (@fecha, @fechaCatalogos)";
                        cmd.Parameters.Add(xParam);
                        // Example: with a stored fechaCatalogos and a new fecha, the table ends
                        // with one row holding the new fecha and the old catalogue date. With an
                        // empty table it ends with one row holding the new fecha and a null
                        // catalogue date.
                        OleDbParameter xCatalogos = new OleDbParameter("@fechaCatalogos", OleDbType.Date);
                        xCatalogos.Value = fechaCatalogos ?? DBNull.Value;
                        cmd.Parameters.Add(xCatalogos);
                        // The delete and insert run without a transaction. If the insert throws,
                        // the table is left empty and the error is only logged.
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "insert into LNAPIFechaDeDatos (fecha) VALUES (@fecha)");
            }
        }
    }
}
