/*
 * Loads operation records by running the stored procedure sp_Consulta_Operaciones_Sel on the
 * connection string Configuracion.HistConnection, and maps each result row into an INFO_DESPACHOS
 * object. selectAll opens its own SqlConnection on every call and reads all rows into memory. The
 * using blocks dispose the command and the connection. loadINFO_DESPACHOS is the row mapper and
 * expects the reader to already be on a row. Failures reach the user as a message box, not as an
 * exception.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using Privenex.Util.Log;

//***************************************************************
//
// Archivo: INFO_DESPACHOSDA.cs
// Acceso a dato de la tabla INFO_DESPACHOS
//
//***************************************************************

namespace Busqueda_Avanzada
{
    public static class INFO_DESPACHOSDA
	{
        //------------------------------------*
        //SELECT ALL                          *
        //------------------------------------*
        public static List<INFO_DESPACHOS> selectAll()
        {
            SqlDataReader reader = null;
            try
            {
                // The connection is created and disposed within this call, so the returned list is
                // fully materialized and no longer tied to the database.
                using (SqlConnection cn = new SqlConnection(Configuracion.HistConnection))
                {
                    using (SqlCommand cmd = new SqlCommand())
                    {
                        cn.Open();

                        List<INFO_DESPACHOS> list = new List<INFO_DESPACHOS>();
                        cmd.Connection = cn;
                        cmd.CommandType = CommandType.StoredProcedure;
                        cmd.CommandText = "sp_Consulta_Operaciones_Sel";
                        // Ten seconds; a procedure that runs longer raises a SqlException, which
                        // the catch below turns into a message box and a null result.
                        cmd.CommandTimeout = 10;
                        reader = cmd.ExecuteReader();

                        while (reader.Read())
                        {
                            INFO_DESPACHOS info_despachos = loadINFO_DESPACHOS(reader);
                            list.Add(info_despachos);
                        }

                        return list;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "INFO_DESPACHOSDA->SelectAll");
                // Callers must check for null: an error returns null, while a query with no rows
                // returns an empty list.
                return null;
            }
            finally
            {
                // The reader is declared outside the using blocks so that this finally can close
                // it on every exit path, including an exception thrown mid-read.
                if (reader != null) reader.Close();
            }
        }

        //------------------------------------*
        //LOAD BY DataReader                  *
        //------------------------------------*
        public static INFO_DESPACHOS loadINFO_DESPACHOS(SqlDataReader dr)
        {
            // Each column is copied only when it is not DBNull; a NULL column leaves the matching
            // property at its default. Every named column must exist in the result set, or the
            // reader indexer throws.
            INFO_DESPACHOS info_despachos = new INFO_DESPACHOS();

            if (!Convert.IsDBNull(dr["DESPACHO"]))
            {
                info_despachos.DESPACHO = dr["DESPACHO"].ToString();
            }

            if (!Convert.IsDBNull(dr["DESTINACION"]))
            {
                info_despachos.DESTINACION = dr["DESTINACION"].ToString();
            }

            if (!Convert.IsDBNull(dr["IDENTIFICADOR_PROPIO"]))
            {
                info_despachos.IDENTIFICADOR_PROPIO = dr["IDENTIFICADOR_PROPIO"].ToString();
            }

            if (!Convert.IsDBNull(dr["COMPRADOR_VENDEDOR"]))
            {
                info_despachos.COMPRADOR_VENDEDOR = dr["COMPRADOR_VENDEDOR"].ToString();
            }

            if (!Convert.IsDBNull(dr["CUIT_IMPO_EXPO"]))
            {
                info_despachos.CUIT_IMPO_EXPO = dr["CUIT_IMPO_EXPO"].ToString();
            }

            if (!Convert.IsDBNull(dr["DIVISA_FOB"]))
            {
                info_despachos.DIVISA_FOB = dr["DIVISA_FOB"].ToString();
            }

            if (!Convert.IsDBNull(dr["MONTO_FOB"]))
            {
                // If this column is numeric, ToString formats it with the current thread culture,
                // so the decimal separator depends on the machine's settings.
                info_despachos.MONTO_FOB = dr["MONTO_FOB"].ToString();
            }

            if (!Convert.IsDBNull(dr["PESO_BRUTO_BULTOS"]))
            {
                info_despachos.PESO_BRUTO_BULTOS = dr["PESO_BRUTO_BULTOS"].ToString(); 
            }

            if (!Convert.IsDBNull(dr["FECHA_OFICIALIZACION"]))
            {
                // The only column kept as a typed value instead of a string.
                info_despachos.FECHA_OFICIALIZACION = Convert.ToDateTime(dr["FECHA_OFICIALIZACION"]);
            }

            if (!Convert.IsDBNull(dr["ESTADO_DESPACHO"]))
            {
                info_despachos.ESTADO_DESPACHO = dr["ESTADO_DESPACHO"].ToString();
            }

            if (!Convert.IsDBNull(dr["RESPONSABLE"]))
            {
                info_despachos.RESPONSABLE = dr["RESPONSABLE"].ToString();
            }

            if (!Convert.IsDBNull(dr["NOTAS"]))
            {
                info_despachos.NOTAS = dr["NOTAS"].ToString();
            }

            if (!Convert.IsDBNull(dr["Identificador_Externo"]))
            {
                info_despachos.Identificador_Externo = dr["Identificador_Externo"].ToString();
            }

            return info_despachos;
        }
	}
}
