/*
 * Reads every id and descripcion from the informacion table, using a text command built by the
 * DaoBase helper getSqlCommandText, and turns each row into an informacionComp. Any exception
 * yields a new empty list, so a failed query and an empty table look the same to callers.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using Privenex.Persistence.Connection;

namespace BusquedaExtra.DA
{
    public class OtrosDA : DaoBase
    {
        public List<BusquedaExtra.Entities.informacionComp> GetInformacionComp()
        {
            SqlCommand command = null;

            command = this.getSqlCommandText("SELECT id,descripcion FROM informacion");

            try
            {
                using (SqlDataReader reader = command.ExecuteReader())
                {
                    List<BusquedaExtra.Entities.informacionComp> inf = new List<BusquedaExtra.Entities.informacionComp>();
                    while (reader.Read())
                    {
                        BusquedaExtra.Entities.informacionComp inforcomp = new BusquedaExtra.Entities.informacionComp();
                        // Convert.ToString turns a DBNull column into an empty string rather than
                        // null.
                        inforcomp.id = Convert.ToString(reader["id"]);
                        inforcomp.descripcion = Convert.ToString(reader["descripcion"]);

                        inf.Add(inforcomp);
                    }

                    return inf;
                }
            }
            catch (Exception)
            {
                return new List<BusquedaExtra.Entities.informacionComp>();
            }
        }
    }
}
