using System;
using System.Collections.Generic;
using System.Data.SqlClient;

// The members the bulk load (002 Privenex.CargaMasiva.Net.BO) calls on the catalogue data layer that no
// file of the product holds.
namespace Privenex.CargaMasiva.Net.DAL.Entities
{
    /// <summary>An article as the bulk load shows it after processing a sheet.</summary>
    public interface Icarticulos_vista
    {
        string IDARTICULO { get; set; }
        string descripcion { get; set; }
        string ncm { get; set; }
        string Sufijos { get; set; }
        string IdPais { get; set; }
        string Estado_proceso { get; set; }
        bool Existe_en_Catalogo { get; set; }
        string ncm_catalogo { get; set; }
        string descripcion_catalogo { get; set; }
    }

    public partial class catarticulos : Icarticulos_vista
    {
        /// <summary>The article's model, read from the sheet; it fills the AB and AI suffixes.</summary>
        public string Modelo { get; set; }
    }

    /// <summary>The sheet column of each article field (-1, or null for the text ones, when not mapped).</summary>
    public class clArticuloColmnas
    {
        public int IdArticulo = -1, Descripcion = -1, Descripcion_Maria = -1, NCM = -1, Kilo_Unitario = -1, Pais_Origen = -1,
            MARCA = -1, Modelo = -1, Cantidad = -1, FobTotal = -1, EstadoMercaderia = -1, CODIGOEAN = -1, sufijosParcial = -1,
            Observacion1 = -1, Observacion2 = -1, Observacion3 = -1, Observacion4 = -1, Observacion5 = -1,
            Observacion6 = -1, Observacion7 = -1, Observacion8 = -1, Observacion9 = -1;
        public List<int> IdArticulo_Anexo = new List<int>();
        public List<int> Anexo_Descripcion = new List<int>();
        public string unidad_codigo = null;
        public string sufijos = null;
    }
}

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    public partial class PosicionArancelariaDA
    {
        private const string PosicionNcm = "[001] + '.' + [002] + [003]";

        /// <summary>True when the nomenclator holds exactly this full position.</summary>
        public bool ExisteNcm(string ncm)
        {
            return BuscarPosicion("select " + PosicionNcm + " from ncm where " + PosicionNcm + " = @Posicion", ncm) != null;
        }

        /// <summary>
        /// Looks up the full position of an 8-digit position and its 3-digit opening (posicion "8471.30.12",
        /// sufijo "100"), whose last character is its letter ("8471.30.12.100A"), and returns it in ncmCompleto.
        /// </summary>
        public bool ValidarNcmYBuscarLetra(string posicion, string sufijo, ref string ncmCompleto)
        {
            string encontrada = BuscarPosicion("select " + PosicionNcm + " from ncm where " + PosicionNcm + " like @Posicion order by 1",
                posicion + "." + sufijo + "_");
            if (encontrada == null)
                return false;
            ncmCompleto = encontrada;
            return true;
        }

        private string BuscarPosicion(string squery, string posicion)
        {
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandText(squery);
                cmd.Parameters.AddWithValue("@Posicion", posicion);
                object valor = cmd.ExecuteScalar();
                return valor == null || valor is DBNull ? null : valor.ToString();
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return null;
            }
            finally
            {
                closeCmd(cmd);
                checkOK();
            }
        }
    }
}
