using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Busqueda_Avanzada
{
    /// <summary>Reads the chart of accounts of a company, in account-number order, through Configuracion.Connection.</summary>
    public static class CuentasDA
    {
        /// <summary>The accounts of the company (only the imputable ones when soloImputables is 1); null after an error.</summary>
        public static List<Cuentas> Cuentas_Buscador_Arbol(int idEmpresa, int soloImputables)
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(Configuracion.Connection))
                using (SqlCommand cmd = new SqlCommand("sp_Cuentas_Buscador_Arbol", cn))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@IdEmpresa", idEmpresa);
                    cmd.Parameters.AddWithValue("@SoloImputables", soloImputables);
                    cn.Open();
                    List<Cuentas> list = new List<Cuentas>();
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        while (dr.Read())
                        {
                            Cuentas c = new Cuentas();
                            c.Clave = Convert.ToString(dr["Clave"]);
                            c.CuentaNumero = Convert.ToString(dr["CuentaNumero"]);
                            c.CuentaNombre = Convert.ToString(dr["CuentaNombre"]);
                            c.Imputable = Convert.ToString(dr["Imputable"]);
                            c.Largo_Idcuenta = Convert.ToString(dr["Largo_Idcuenta"]);
                            list.Add(c);
                        }
                    }
                    return list;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "CuentasDA->Cuentas_Buscador_Arbol");
                return null;
            }
        }
    }

    /// <summary>Reads the folders (carpetas) of a company with their agent and totals, through Configuracion.Connection.</summary>
    public static class DatosPersonalizadosDA
    {
        /// <summary>
        /// The company's folders: only the open ones (Estado 0) when carpetasAbiertas is 1, only those of agents of
        /// tipoAgente when it is given. An error shows its message and gives an empty table.
        /// </summary>
        public static DataTable getCarpetas(int idEmpresa, int carpetasAbiertas, int? tipoAgente)
        {
            DataTable dt = new DataTable();
            try
            {
                using (SqlConnection cn = new SqlConnection(Configuracion.Connection))
                using (SqlCommand cmd = new SqlCommand("sp_getCarpetas", cn))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@IdEmpresa", idEmpresa);
                    cmd.Parameters.AddWithValue("@CarpetasAbiertas", carpetasAbiertas);
                    cmd.Parameters.AddWithValue("@TipoAgente", (object)tipoAgente ?? DBNull.Value);
                    cn.Open();
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        dt.Load(dr);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "DatosPersonalizadosDA->getCarpetas");
            }
            return dt;
        }
    }
}
