/*
 * Replaces the SQL Server table LNAPosicionesRes5 with the given positions and their annexes; the
 * catarticulos updates join this table on ncm. The method drops the table if it is present,
 * creates it, and inserts every item through one reused command. A label passed in by the caller
 * shows the running count. Any error ends the load and goes to Utils.setError, and the rows
 * already inserted stay.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;

using LNADA.Entidades;


namespace LNADA.DA.SQLServer
{
    public class LNAPosicionesRes5DA
    {
        private String _connection = null;

        public LNAPosicionesRes5DA()
        {
            _connection = LeerDataAccess.Connection; 
        }



        /// <summary>
        /// borra la tabla LNAPosicionesRes5 y carga los valores pasado por parametros 
        /// </summary>
        public void CargarLnaPosicionesRes5(List<LNAPosicionesRes5> Posiciones, ref Label lna_insertados)
        {
            Int32 posiciones_cargadas = 0; 
            try
            {
                using (SqlConnection conn = new SqlConnection(LeerDataAccess.Connection))
                {
                    conn.Open();


                    // eliminar la tabla existente 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[LNAPOSICIONESRES5]') IS NOT NULL DROP TABLE [dbo].[LNAPosicionesRes5]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }


                    // crear la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        // comodin is NOT NULL with a default of 0, and the insert also sets it to
                        // 0, so every loaded row has comodin 0. posicion and anexo allow NULL and
                        // have no key, so duplicates are kept.
                        command.CommandText = "CREATE TABLE [dbo].[LNAPosicionesRes5] (posicion varchar(100), anexo varchar(100), comodin int not null default (0))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }


                    // insertar registros 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text;
                        command.CommandText = "Insert Into [dbo].[LNAPosicionesRes5] (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)";
                       

                        foreach (var p in Posiciones)
                        {
                            // Clearing before adding keeps exactly two parameters on the reused
                            // command for each row.
                            command.Parameters.Clear(); 
                            command.Parameters.AddWithValue("Posicion", p.Posicion);
                            command.Parameters.AddWithValue("anexo", p.Anexo);
                            // The count is raised before the insert, so a row that fails is
                            // already shown in the label.
                            posiciones_cargadas += 1;
                            lna_insertados.Text = posiciones_cargadas.ToString() + " Posiciones cargadas";
                            command.ExecuteNonQuery();
                        }
                    }

                }
            }
            catch (Exception e)
            {

                Utils.setError(e, "Error insertando en lnaposicionesres5"); 
            }
        }
    }
}
