/*
 * Replaces the SQL Server table DJCP with one NCM row per item in the given list, on a connection
 * opened from LeerDataAccess.Connection. The conditional drop, the create and the inserts run in
 * that order on that one connection. A single command is reused for every row, and its parameter
 * is cleared and set again each time. A label passed in by the caller shows the running count. Any
 * failure goes to Utils.setError and leaves whatever rows were already written.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;

using LNADA.Entidades;


namespace LNADA.DA.SQLServer
{
    public class DJCPDA
    {
        private String _connection = null;

        public DJCPDA()
        {
            _connection = LeerDataAccess.Connection; 
        }


         public  void insertar_NCM_DJCP(List<DJCP> Posiciones,ref Label djcp_insertados)
        {
            Int32 posiciones_cargadas = 0; 
            try
            {
                using (SqlConnection conn = new SqlConnection(LeerDataAccess.Connection))
                {
                    conn.Open();
                    // borrar la tabla si existe 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        // OBJECT_ID yields NULL when the table is absent, so the drop runs only
                        // when there is a table to drop, and the first load does not fail.
                        command.CommandText = "IF OBJECT_ID ('[dbo].[DJCP]') IS NOT NULL DROP table [dbo].[DJCP]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }


                    // crear la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        // NCM is NOT NULL, so an item without a Posicion makes its insert fail,
                        // and the outer catch ends the load.
                        command.CommandText = "CREATE TABLE [dbo].[DJCP]([NCM] [varchar](15) NOT NULL)";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    //insertar en la tabla    
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text;
                        command.CommandText = "Insert Into [dbo].[DJCP] (NCM) VALUES (@Posicion)";
                      

                        foreach (var p in Posiciones)
                        {
                            command.Parameters.Clear();
                            command.Parameters.AddWithValue("@Posicion", p.Posicion);
                            // The count and the label move before the insert runs, so after a
                            // failed insert the label reads one more than the rows written.
                            posiciones_cargadas += 1;
                            djcp_insertados.Text = posiciones_cargadas.ToString() + " Posiciones cargadas";
                            command.ExecuteNonQuery();
                        }
                    }



                }
            }
            catch (Exception e)
            {

                Utils.setError(e, "Error cargardo tabla djcp");
            }
        }
      
    }
}
