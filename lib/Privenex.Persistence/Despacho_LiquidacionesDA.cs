/*
 * Loads the settlement lines of one despacho through the sp_Despacho_Liquidaciones_Sel procedure.
 * Callers use the static selectAll, which builds a new data object for each call, so its
 * connection is opened and closed within that call. cargar maps each row to a
 * Despacho_Liquidaciones, and its result tells no rows, an empty list, apart from a failure, null
 * after logging.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using Privenex.Persistence.Connection;
using Privenex.Persistence.DataTransfer;

namespace Privenex.Persistence.DataTransfer
{
    /// <summary>A settlement line (tax concept and amount) of a despacho.</summary>
    public class Despacho_Liquidaciones
    {
        public int NRO_LINEA { get; set; }
        public string LTAXABR { get; set; }
        public string TIPO_OBLIGACION { get; set; }
        public decimal MONTO_CONCEPTO { get; set; }
        public string MOTIVO_GARANTIA { get; set; }
        /// <summary>
        /// A null date stays null here, while a null MONTO_CONCEPTO is read as 0.
        /// </summary>
        public DateTime? FECHA_VENCIMIENTO_MOTIVO { get; set; }
        public string IDN_DESPACHO { get; set; }
    }
}

namespace Privenex.Persistence.BD
{
    public class Despacho_LiquidacionesDA : DaoBase
    {
        /// <summary>The settlement lines of the despacho, in line order; null when the query fails.</summary>
        public static List<Despacho_Liquidaciones> selectAll(string idDespacho)
        {
            return new Despacho_LiquidacionesDA().cargar(idDespacho);
        }

        private List<Despacho_Liquidaciones> cargar(string idDespacho)
        {
            SqlCommand cmd = null;
            SqlDataReader dr = null;
            try
            {
                cmd = getSqlCommandSP("sp_Despacho_Liquidaciones_Sel");
                // A null id is sent as an empty string.
                cmd.Parameters.AddWithValue("@IDN_DESPACHO", idDespacho ?? "");
                dr = cmd.ExecuteReader();
                var lista = new List<Despacho_Liquidaciones>();
                while (dr.Read())
                {
                    // Convert.ToString gives an empty string for a null text column; a null
                    // NRO_LINEA cannot be converted, so it fails the whole call, which then
                    // returns null.
                    lista.Add(new Despacho_Liquidaciones
                    {
                        NRO_LINEA = Convert.ToInt32(dr["NRO_LINEA"]),
                        LTAXABR = Convert.ToString(dr["LTAXABR"]),
                        TIPO_OBLIGACION = Convert.ToString(dr["TIPO_OBLIGACION"]),
                        MONTO_CONCEPTO = Convert.IsDBNull(dr["MONTO_CONCEPTO"]) ? 0 : Convert.ToDecimal(dr["MONTO_CONCEPTO"]),
                        MOTIVO_GARANTIA = Convert.ToString(dr["MOTIVO_GARANTIA"]),
                        FECHA_VENCIMIENTO_MOTIVO = Convert.IsDBNull(dr["FECHA_VENCIMIENTO_MOTIVO"]) ? (DateTime?)null : Convert.ToDateTime(dr["FECHA_VENCIMIENTO_MOTIVO"]),
                        IDN_DESPACHO = Convert.ToString(dr["IDN_DESPACHO"])
                    });
                }
                return lista;
            }
            catch (Exception e)
            {
                // As each object is new, _message is still empty here, so the log line carries
                // only the exception's own message.
                setError(e, _message);
                return null;
            }
            finally
            {
                closeDataReader(dr);
                closeCmd(cmd);
                checkOK();
            }
        }
    }
}
