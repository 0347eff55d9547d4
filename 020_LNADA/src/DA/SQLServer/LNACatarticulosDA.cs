/*
 * Manages the LNA columns of catarticulos and the fechaCatalogos column of LNAPIFECHADEDATOS in
 * SQL Server. Each method opens its own connection from the string read once in the constructor.
 * One method checks whether the three LNA columns can be read, a create step adds them and fills
 * them from LNAPosicionesRes5, and an update step refreshes them while keeping the previous annex.
 * Both the fill and the refresh take their data from LNAPosicionesRes5, so that table must be
 * loaded first. Errors go to Utils.setError, and the methods return without rethrowing.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using LNADA.Entidades;

namespace LNADA.DA.SQLServer
{
    public class LNACatarticulosDA
    {
        private String _connection = null;

        public LNACatarticulosDA()
        {
            _connection = LeerDataAccess.Connection; 
        }


        /// <summary>
        /// devuelve verdadero si las columnas existen, false si no 
        /// </summary>
        public bool columnasLNAcatarticulos()
        {
            // Returns true only when the SELECT runs and the table has at least one row. A missing
            // column throws and gives false through the catch, and an empty catarticulos also
            // gives false even if the columns exist.
            SqlDataReader dr = null; 
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();

                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandText = "SELECT tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos";

                        comm.CommandType = CommandType.Text;
                        dr = comm.ExecuteReader();

                        if (dr.Read())
                        {
                            return true; 
                        }
                            return false;
                       
                    }
                }
            }
            catch (Exception e)
            {
                Utils.setError(e, "Error al consultar las columnas tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos");
                return false;
            }
        }


        public  void crearColumnasLNAcatarticulos()
        {
            // If any of the three columns already exists, the ALTER throws, the fill below is
            // skipped and the error goes to Utils.setError.
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();

                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandText = "ALTER TABLE dbo.catarticulos ADD tieneLNA bit NULL, anexoLNA varchar(10) NULL, anexoLNAanterior varchar(10) NULL";
                        comm.CommandType = CommandType.Text;
                        comm.ExecuteNonQuery();
                    }


                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        // The left join keeps every article. An article whose ncm has no match in
                        // LNAPosicionesRes5 gets tieneLNA 0 and anexoLNA NULL; a match gets 1 and
                        // that row's anexo. An ncm matching several rows gets one of them, with no
                        // set order, and anexoLNAanterior stays NULL here.
                        comm.CommandText = "update [dbo].[catarticulos] set tieneLNA=case when lna.posicion is null then 0 else 1 end,anexoLNA=lna.anexo from [dbo].[catarticulos] as ca left join [dbo].[LNAPosicionesRes5] as lna on ca.ncm=lna.posicion";
                        comm.CommandType = CommandType.Text;
                        comm.ExecuteNonQuery();
                    }

                }
            }
            catch (Exception e)
            {

                Utils.setError(e, "Error al intentar modificar la tabla catarticulos.");
            }
        }

        /// <summary>
        /// agrega la columna fechaCatalogos en la tabla  
        /// </summary>
        public void crearColumnaFechaCatarticulos()
        {
            try
            {
                // The column is added only when the probe reports it missing, so repeated calls do
                // not try to add it again. Note that it goes into LNAPIFECHADEDATOS, not into
                // catarticulos.
                if (!ExistecolumnaFechaCatarticulos())
                {
                    using (SqlConnection conn = new SqlConnection(_connection))
                    {
                        conn.Open();

                        using (SqlCommand comm = new SqlCommand())
                        {
                            comm.Connection = conn;
                            comm.CommandType = CommandType.Text;
                            comm.CommandText = "ALTER TABLE dbo.LNAPIFECHADEDATOS ADD fechaCatalogos datetime NULL";
                            comm.ExecuteNonQuery();
                        }
                    }

                }
            }
            catch (Exception e)
            {

                Utils.setError(e, "ALTER TABLE dbo.LNAPIFECHADEDATOS ADD fechaCatalogos datetime NULL");
            }
        }
        
        /// <summary>
        /// verdadero existe en caso contrario falso 
        /// </summary>
        bool ExistecolumnaFechaCatarticulos()
        {
            // The probe relies on the SELECT throwing when fechaCatalogos does not exist. Any
            // exception, including a failed connection, is read as a missing column.
            // ExecuteNonQuery runs the query without reading its rows.
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();

                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.Text;
                        comm.CommandText = "SELECT fechaCatalogos FROM LNAPIFECHADEDATOS";
                        comm.ExecuteNonQuery();
                    }

                }
               
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// actualiza las columnas en LNAcatarticulos de catarticulos. 
        /// </summary>
        public void actualizarLNACatarticulos()
        {
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();

                    using (SqlCommand comm = new SqlCommand())
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.Text;
                        // In SQL Server every expression in SET sees the row's values from before
                        // the update, so anexoLNAanterior receives the old anexoLNA. For example,
                        // an article moving from annex A to annex B ends with anexoLNA B and
                        // anexoLNAanterior A.
                        comm.CommandText = @"update catarticulos set tieneLNA=case when lna.posicion is null then 0 else 1 end, 
                                    anexoLNA=lna.anexo,anexoLNAanterior=ca.anexoLNA from catarticulos as ca 
                                    left join LNAPosicionesRes5 as lna on ca.ncm=lna.posicion";
                        comm.ExecuteNonQuery();
                    }

                }
            }
            catch (Exception e)
            {
                Utils.setError(e, @"update catarticulos set tieneLNA=case when lna.posicion is null then 0 else 1 end, 
                                    anexoLNA=lna.anexo,anexoLNAanterior=ca.anexoLNA from catarticulos as ca 
                                    left join LNAPosicionesRes5 as lna on ca.ncm=lna.posicion");

            }
        }
    }
}
