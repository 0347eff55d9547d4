/*
 * Keeps the dates of the last LNA load and the last catalog load in LNAPIFECHADEDATOS, a table the
 * code treats as holding one row with the columns fecha and fechaCatalogos. The table is created
 * if possible, and fecha is read back as a nullable date. fechaCatalogos is set in place. fecha is
 * saved by deleting every row and inserting a fresh one that carries the old fechaCatalogos over.
 * Each method opens its own connection from the string taken in the constructor, and failures
 * outside table creation go to Utils.setError.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using LNADA.Entidades;

namespace LNADA.DA.SQlServer
{
    public class LNAPIFechaDeDatos
    {
        private String _connection = null;

        public LNAPIFechaDeDatos()
        {
            _connection = LeerDataAccess.Connection; 
        }



        public void CrearTablaLNAPIfechaDeDatos()
        {
            // Every exception is swallowed, so calling this when the table already exists leaves
            // the table as it is.
            try
            {
                using(SqlConnection conn=new SqlConnection(_connection))
                {
                    conn.Open();

                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandText = "CREATE TABLE [dbo].[LNAPIFECHADEDATOS] (fecha datetime,fechaCatalogos datetime)";
                        comm.CommandType = CommandType.Text;
                        comm.ExecuteNonQuery();
                    }

                }
            }
            catch (Exception)
            {
            }
        }

        public DateTime? getFechaLNA(){
            DateTime ?fecha;
            fecha = null;
            SqlDataReader reader = null;
            // Returns null in three cases: there is no row, the first row's fecha is NULL, or the
            // query fails. Otherwise it returns the first row's fecha, and any other rows are
            // ignored.
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();
                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.Text;
                        comm.CommandText = "select fecha from LNAPIFECHADEDATOS";
                        // The query may wait up to 90 seconds before the command times out.
                        comm.CommandTimeout = 90;
                        reader = comm.ExecuteReader();
                        if (reader.Read())
                        {
                            if (!Convert.IsDBNull(reader["fecha"]))
                            {
                                fecha = Convert.ToDateTime(reader["fecha"]);
                            }
                        }
                    }
                }
                return fecha;
            }
            catch (Exception e)
            {
                Utils.setError(e, "Error al consultar la fecha de lnapifechadedatos");
                return null;
            }
        }

        /// <summary>
        /// establece la fecha de catalagos en la base lna
        /// </summary>
        public void retornarFechaLNACatalogos_BD(DateTime ?fecha)
        {
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();
                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        // With no WHERE clause, every row gets the date, and if the table has no
                        // rows nothing is stored. A null argument is written as DBNull, so the
                        // column becomes NULL.
                        comm.CommandText = "update LNAPIFechaDeDatos set fechaCatalogos=@fecha";
                        comm.CommandType = CommandType.Text;
                        comm.Parameters.AddWithValue("@fecha", (object)fecha ?? DBNull.Value);
                        comm.ExecuteNonQuery();
                    }

                }
            }
            catch (Exception e)
            {
                Utils.setError(e, "update LNAPIFechaDeDatos set fechaCatalogos=@fecha");

            }
        }

        /// <summary>
        /// guarda la fecha en la base de datos.
        /// </summary>
        public void retornarFechaLNA_BD(DateTime ?fecha)
        {
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();
                    object fechaCatalogos = null;

                    using (SqlCommand comm = new SqlCommand())// borrar la fecha para volves a crear 
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.Text; 
                        // fechaCatalogos is read before the delete so that it can be written into
                        // the new row. ExecuteScalar gives null when there is no row and DBNull
                        // when the column is NULL; both end up as NULL in the insert below.
                        comm.CommandText = "select top 1 fechaCatalogos from LNAPIFechaDeDatos";
                        fechaCatalogos = comm.ExecuteScalar();
                        // Deleting every row before the insert leaves exactly one row after a
                        // successful call. If the insert then fails, the table is left with no
                        // rows.
                        comm.CommandText = "delete from LNAPIFechaDeDatos";
                        comm.ExecuteNonQuery();
                    }
                    using (SqlCommand comm = new SqlCommand()) // insert the last modify file lna 
                    {
                        comm.Connection = conn;
                        // The DateTime type is set explicitly, so the parameter stays typed even
                        // when a null fecha is sent as DBNull.
                        SqlParameter parm = new SqlParameter("@fecha", SqlDbType.DateTime);
                        parm.Value = (object)fecha ?? DBNull.Value;
                        comm.CommandText = "insert into LNAPIFechaDeDatos (fecha, fechaCatalogos) VALUES (@fecha, @fechaCatalogos)";
                        comm.Parameters.Add(parm);
                        SqlParameter parmCatalogos = new SqlParameter("@fechaCatalogos", SqlDbType.DateTime);
                        parmCatalogos.Value = fechaCatalogos ?? DBNull.Value;
                        comm.Parameters.Add(parmCatalogos);
                        comm.ExecuteNonQuery();
                    }

                }
            }
            catch (Exception e)
            {
                Utils.setError(e, "insert into LNAPIFechaDeDatos (fecha) VALUES (@fecha)");

            }
        }

    }
}
