 /*
  * Replaces the SQL Server table ExcepcionesObservacionZaltano with one row per exception in the
  * given list, each row holding a name, an observation text, an id and a position. The work runs
  * on a single connection in a fixed order: drop the table if it is present, create it, then
  * insert every item through one reused command whose four parameters are rebuilt for each row. A
  * label passed by reference shows the running count. Any exception stops the load and goes to
  * Utils.setError, so the rows already inserted stay.
  */
 using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using LNADA.Entidades;


namespace LNADA.DA.SQLServer
{
   /// <summary>
   /// Rebuilds ExcepcionesObservacionZaltano from the given list of observation exceptions.
   /// </summary>
   public  class ExcepcionesObservacionZaltanoDA
    {
        private String _connection = null;

        public ExcepcionesObservacionZaltanoDA() {
            _connection = LeerDataAccess.Connection; 
        }

        public  void insertar_ExcepcionesObservacionZaltano(List<LNADA.Entidades.Excepciones> Posiciones,ref Label excepciones_isnertadas)
        {
            int posiciones_cargadas = 0; 
            try
            {
                using (SqlConnection conn = new SqlConnection(LeerDataAccess.Connection))
                {
                    conn.Open();
                    // eliminar la tabla existente 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[ExcepcionesObservacionZaltano]') IS NOT NULL DROP TABLE [dbo].[ExcepcionesObservacionZaltano]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }
                    // Crear la tabla 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        // No column has a key or a NOT NULL rule, so duplicate items are stored as
                        // separate rows. ExcepcionObservacion is nvarchar(MAX), but Posicion is
                        // capped at 15 characters, so a longer position makes its insert fail.
                        command.CommandText = "CREATE TABLE [dbo].[ExcepcionesObservacionZaltano] (NombreObservacion nvarchar(100), ExcepcionObservacion nvarchar(MAX), ExcepcionID int, Posicion nvarchar(15))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                  


                    // insertar las excpeciones 
                    using (SqlCommand command = new SqlCommand())
                    {
                        command.Connection = conn;
                        command.CommandType = CommandType.Text; 
                        command.CommandText = "INSERT INTO [dbo].[ExcepcionesObservacionZaltano] ([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES " +
                             " (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";


                        foreach (LNADA.Entidades.Excepciones p in Posiciones)
                        {
                            // The counter goes up before the insert, so a row that fails is
                            // already counted in the label text.
                            posiciones_cargadas++;
                            // Clearing first keeps each row's four parameters from piling onto the
                            // previous row's set, which would repeat the parameter names.
                            command.Parameters.Clear();
                            command.Parameters.AddWithValue("@NombreObservacion",p.Nombre);
                            command.Parameters.AddWithValue("@ExcepcionObservacion",p.Observacion);
                            command.Parameters.AddWithValue("@ExcepcionID",p.ExcepcionID);
                            command.Parameters.AddWithValue("@Posicion",p.Posicion);
                            excepciones_isnertadas.Text = posiciones_cargadas.ToString() + " Posiciones cargadas";
                            command.ExecuteNonQuery();
                        }
                    }

                }
            }
            catch (Exception e)
            {
                Utils.setError(e, "Error al eliminar, crear y cargar tabla ExcepcionesObservacionZaltano");
            }
        }
    }
}
