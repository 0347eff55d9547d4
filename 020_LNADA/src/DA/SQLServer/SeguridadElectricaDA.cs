/*
 * Rebuilds the SQL Server table seguridad_electrica_posiciones from the positions of a
 * SeguridadElectrica, with the same columns as the Access loader of the same name. It drops the
 * table only when OBJECT_ID finds it, then creates it with id as the primary key. Each position is
 * inserted with a new command, and the caller's label is updated after every insert that succeeds.
 * Any exception ends the load and goes to Utils.setError, and earlier rows stay in place.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.SQLServer
{
    public class SeguridadElectricaDA
    {
        private String _connection = null;

        public SeguridadElectricaDA()
        {
            _connection = LeerDataAccess.Connection; 
        }



        public  void insertarPosicionesConSeguridadElectrica(SeguridadElectrica seg, ref Label registrosInsertados)
        {
            int posiciones_cargadas= 0; 
            try
            {
                using (SqlConnection conn = new SqlConnection(_connection))
                {
                    conn.Open();
                    // eliminar la tabla existente
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text;
                        // The conditional drop avoids an error on the first run, when the table
                        // does not exist yet.
                        command.CommandText = "IF OBJECT_ID ('[dbo].[seguridad_electrica_posiciones]') IS NOT NULL DROP TABLE [dbo].[seguridad_electrica_posiciones]";
                        command.ExecuteNonQuery();
                    }
                    // crear la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text;
                        // Because id is the primary key, two positions with the same Id make the
                        // second insert throw, which stops the rest of the load.
                        command.CommandText = "create table [dbo].[seguridad_electrica_posiciones] (id int, Posicion_arancelarica nvarchar(20), primary key (id))";
                        command.ExecuteNonQuery();
                    }

                    foreach (Posiciones p in seg.ListPosiciones)
                    {
                        using (SqlCommand command = new SqlCommand())
                        {
                            command.Connection = conn;
                            command.CommandType = CommandType.Text;
                            command.Parameters.Clear();
                            // SqlClient binds these parameters by name, so, unlike in the OleDb
                            // loader, their order does not have to match the statement.
                            command.Parameters.AddWithValue("@id", p.Id);
                            command.Parameters.AddWithValue("@posicion", p.Posicion);
                            command.CommandText = "INSERT INTO [dbo].[seguridad_electrica_posiciones] (id,Posicion_arancelarica) values (@id,@posicion)";
                            command.ExecuteNonQuery();
                            // The count is raised after the insert returns, so the label counts
                            // only rows that were written, for example 5 Posiciones cargadas after
                            // five inserts.
                            posiciones_cargadas++;
                            registrosInsertados.Text = posiciones_cargadas + " Posiciones cargadas";
                        }
                    }
                }
            }
            catch (Exception e)
            {
                Utils.setError(e, "Error en la funcion insertarPosicionesConSeguridadElectrica");
            }
        }

   
    }
}
