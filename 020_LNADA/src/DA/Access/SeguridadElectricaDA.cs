/*
 * Rebuilds the Access table seguridad_electrica_posiciones from the positions held in a
 * SeguridadElectrica object, over one OleDb connection opened from LeerDataAccess.Connection. The
 * table is dropped, created again and then filled with one row per position. A label passed in by
 * the caller shows the running count. Any failure after the drop stops the load and goes to
 * Utils.setError, so the table can be left empty or only partly filled.
 */
using System;
using System.Data;
using System.Data.OleDb;

using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.Access
{
    public class SeguridadElectricaDA
    {
        private String _connection = null; 

       public SeguridadElectricaDA()
        {
            _connection = LeerDataAccess.Connection; 
        }

       public void insertarPosicionesConSeguridadElectrica(SeguridadElectrica seg,ref Label registrosInsertados)
       {
           int posiciones_cargadas = 0; 
           try
           {
               using (OleDbConnection conn = new OleDbConnection(_connection))
               {
                   conn.Open();
                   // eliminar la tabla si extiste 

                   try
                   {
                       // A failed drop, such as when the table does not exist yet, is swallowed by
                       // the empty catch so that the create below still runs.
                       using (OleDbCommand comm = new OleDbCommand())
                       {
                           comm.Connection = conn;
                           comm.CommandType = CommandType.Text;
                           comm.CommandText = "drop table seguridad_electrica_posiciones";
                           comm.ExecuteNonQuery();
                       }
                   }
                   catch (Exception)
                   {
                   }

                   using (OleDbCommand command = new OleDbCommand())
                   {
                       command.Connection = conn;
                       command.CommandType = CommandType.Text;
                       // id is the primary key, so a repeated Id among the positions makes that
                       // insert throw; the outer catch then ends the whole load, and the rows
                       // inserted before it stay.
                       command.CommandText = "create table [seguridad_electrica_posiciones] (id int, Posicion_arancelarica nvarchar(20), primary key (id))";
                       command.ExecuteNonQuery();
                   }

                   foreach (Posiciones p in seg.ListPosiciones)
                    {
                        using (OleDbCommand command = new OleDbCommand())
                        {
                            command.Connection = conn;
                            command.CommandType = CommandType.Text;
                            command.Parameters.Clear();
                            // For text commands OleDb binds parameters by position, not by name,
                            // so they must be added in the same order as the placeholders in the
                            // INSERT: id first, then posicion.
                            command.Parameters.AddWithValue("@id", p.Id);
                            command.Parameters.AddWithValue("@posicion", p.Posicion);
                            command.CommandText = "INSERT INTO [seguridad_electrica_posiciones] (id,Posicion_arancelarica) values (@id,@posicion)";
                            command.ExecuteNonQuery();
                            // The count is raised only after the insert returns, so the label
                            // shows rows actually written, for example 3 Posiciones cargadas after
                            // the third insert.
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
