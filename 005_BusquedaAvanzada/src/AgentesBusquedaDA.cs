/*
 * Runs the sp_AgentesBusqueda stored procedure for one agent type and turns each returned row into
 * an AgentesBusqueda object. selectAll opens its own connection from Configuracion.Connection and
 * passes every row to loadAgentesBusqueda, which copies the non-null columns. Failures are shown
 * to the user in a message box and reach the caller as null.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using BusquedaExtra;

namespace Busqueda_Avanzada
{
    /// <summary>
    /// Loads the agents (clients, suppliers) of one agent type, reading fields by column name.
    /// </summary>
    public static class AgentesBusquedaDA
    {
        #region Metodos de busqueda

        public static List<AgentesBusqueda> selectBy(int id1, int id2)
        {
            return null;
        }

        public static List<AgentesBusqueda> selectAll(int tipoAgente)
        {
            // Declared outside the try so the finally block can close it even when reading stops
            // part-way through the rows.
            SqlDataReader dr = null;
            try
            {
                using (SqlConnection cn = new SqlConnection(Configuracion.Connection))
                {
                    using (SqlCommand cmd = new SqlCommand())
                    {
                        cn.Open();

                        List<AgentesBusqueda> list = new List<AgentesBusqueda>();

                        cmd.Connection = cn;
                        cmd.CommandType = System.Data.CommandType.StoredProcedure;
                        cmd.CommandText = "sp_AgentesBusqueda";
                        cmd.CommandTimeout = 20;//Tiempo maximo de espera para retornar la consulta

                        cmd.Parameters.AddWithValue("@TipoAgente", tipoAgente);

                        dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            AgentesBusqueda agentesBusqueda = loadAgentesBusqueda(dr);
                            list.Add(agentesBusqueda);
                        }
                        // Returns an empty list when the type has no agents, so callers can
                        // tell "no data" from a failure.
                        return list;
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception lands here, whether from opening the connection, running the
                // procedure or converting a column in loadAgentesBusqueda; rows already read are
                // discarded.
                MessageBox.Show(ex.Message, "AgentesBusquedaDA->SelectAll");
                return null;
            }
            finally
            {
                // Runs after the using blocks have disposed the command and connection, on both
                // the success and the failure path.
                if (dr != null) dr.Close();
            }
        }
        #endregion


        #region Load Factory
        /// <summary>
        /// A DBNull column is skipped, leaving that property at its constructor value; Generadorid
        /// becomes a decimal and the rest become strings. A column missing from the result set
        /// makes the reader indexer throw.
        /// </summary>
        public static AgentesBusqueda loadAgentesBusqueda(SqlDataReader dr)
        {
            AgentesBusqueda agentesBusqueda = new AgentesBusqueda();
            if (!(Convert.IsDBNull(dr["Generadorid"]))) agentesBusqueda.Generadorid = Convert.ToDecimal(dr["Generadorid"]);
            if (!(Convert.IsDBNull(dr["Nombre"]))) agentesBusqueda.Nombre = dr["Nombre"].ToString();
            if (!(Convert.IsDBNull(dr["Direccion"]))) agentesBusqueda.Direccion = dr["Direccion"].ToString();
            if (!(Convert.IsDBNull(dr["Ciudad"]))) agentesBusqueda.Ciudad = dr["Ciudad"].ToString();
            if (!(Convert.IsDBNull(dr["Provincia"]))) agentesBusqueda.Provincia = dr["Provincia"].ToString();
            if (!(Convert.IsDBNull(dr["Telefonos"]))) agentesBusqueda.Telefonos = dr["Telefonos"].ToString();
            if (!(Convert.IsDBNull(dr["Otros_Datos"]))) agentesBusqueda.Otros_Datos = dr["Otros_Datos"].ToString();
            return agentesBusqueda;
        }
        #endregion

    }
}
