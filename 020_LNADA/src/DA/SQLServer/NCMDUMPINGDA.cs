/*
 * Replaces the SQL Server table NCM_DUMPING with one NCM value per item in the list, running the
 * drop, the create and the inserts in that order on a single connection. One command is reused for
 * every insert, and its single parameter is reset each time. A label passed in by the caller shows
 * the count as rows go in. Any exception stops the load and goes to Utils.setError, so the table
 * may hold only part of the list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using LNADA.Entidades;


namespace LNADA.DA.SQLServer
{
    public class NCMDUMPINGDA
    {
        private String _connection = null;

        public NCMDUMPINGDA() {
            _connection = LeerDataAccess.Connection; 
        }

        public  void insertar_NCM_DUMPING(List<Dumping> Posiciones,ref Label dumping_insertados)
        {
            Int32 posiciones_cargadas = 0; 
            try
            {
                using (SqlConnection conn = new SqlConnection(LeerDataAccess.Connection))
                {
                    conn.Open();
                    // borrar la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[NCM_DUMPING]') IS NOT NULL DROP TABLE [dbo].[NCM_DUMPING]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }


                    // crear la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        // NCM allows NULL and has no key, so duplicate positions are each stored.
                        // A value longer than 15 characters makes its insert fail.
                        command.CommandText = "CREATE TABLE [dbo].[NCM_DUMPING] (NCM nvarchar(15))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }


                    //insertar en la tabla    
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text;
                        command.CommandText = "Insert Into [dbo].[NCM_DUMPING] (NCM) VALUES (@Posicion)";

                        foreach (var p in Posiciones)
                        {
                            command.Parameters.Clear();
                            command.Parameters.AddWithValue("@Posicion", p.Posicion);
                            // The counter moves before the insert, so after a failure the label
                            // includes the row that was not written.
                            posiciones_cargadas += 1;
                            dumping_insertados.Text = posiciones_cargadas.ToString() + " Posiciones cargadas";
                            command.ExecuteNonQuery();
                        }
                    }



                }
            }
            catch (Exception e) {

                Utils.setError(e, "Error al cargar tabla ncm_dumping");
            
            }
        }
    }
}
