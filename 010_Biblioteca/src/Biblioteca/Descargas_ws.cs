/*
 * Holds one row of the descargas_ws table. It is used both to build rows from API data before
 * insertion and to read existing rows back. The constructor takes the values in the table's column
 * order and assigns them through the properties, which are plain pass-throughs to the private
 * fields.
 */
using Privenex.Fenrador.Desktop;
using System.Data.SqlClient;

namespace Biblioteca
{
    public class Descargas_ws
    {
        string interno;
        string iDProducto;
        float cantidadProducto;
        /// <summary>
        /// idext and the cancellation figures are nullable, but the callers in ConexionAPI and
        /// CargarInterno always pass non-null values.
        /// </summary>
        int? idext;
        string dit;
        string item;
        string subitem;
        string ncm;
        string ncm_prod;
        string expctit;
        float? cantidad;
        float? factorponderacion;
        float? cif;
        decimal? totalFob;
        string unidadDeclarada;
        string estado;
        string origen;
        string marca;
        string sufijos;
        /// <summary>
        /// Argument order matters. dit, item, subitem, ncm, ncm_prod and expctit are all strings
        /// placed next to each other, so swapped arguments still compile and land in the wrong
        /// columns. Interno is set on the field directly and the rest through the properties, with
        /// the same effect.
        /// </summary>
        public Descargas_ws(string interno, string iDProducto, float cantidadProducto, int? idext, string dit, string item, string subitem, string ncm, string ncm_prod, string expctit, float? cantidad, float? factorponderacion, float? cif, decimal? totalFob, string unidadDeclarada, string estado, string origen, string marca, string sufijos)
        {
            this.interno = interno;
            IDProducto = iDProducto;
            CantidadProducto = cantidadProducto;
            Idext = idext;
            Dit = dit;
            Item = item;
            Subitem = subitem;
            Ncm = ncm;
            Ncm_prod = ncm_prod;
            Expctit = expctit;
            Cantidad = cantidad;
            Factorponderacion = factorponderacion;
            Cif = cif;
            TotalFob = totalFob;
            UnidadDeclarada = unidadDeclarada;
            Estado = estado;
            Origen = origen;
            Marca = marca;
            Sufijos = sufijos;
        }

        public string Interno { get => interno; set => interno = value; }
        public string IDProducto { get => iDProducto; set => iDProducto = value; }
        public float CantidadProducto { get => cantidadProducto; set => cantidadProducto = value; }
        public int? Idext { get => idext; set => idext = value; }
        public string Dit { get => dit; set => dit = value; }
        public string Item { get => item; set => item = value; }
        public string Subitem { get => subitem; set => subitem = value; }
        public string Ncm { get => ncm; set => ncm = value; }
        public string Ncm_prod { get => ncm_prod; set => ncm_prod = value; }
        public string Expctit { get => expctit; set => expctit = value; }
        public float? Cantidad { get => cantidad; set => cantidad = value; }
        public float? Factorponderacion { get => factorponderacion; set => factorponderacion = value; }
        public float? Cif { get => cif; set => cif = value; }
        public decimal? TotalFob { get => totalFob; set => totalFob = value; }
        public string UnidadDeclarada { get => unidadDeclarada; set => unidadDeclarada = value; }
        public string Estado { get => estado; set => estado = value; }
        public string Origen { get => origen; set => origen = value; }
        public string Marca { get => marca; set => marca = value; }
        public string Sufijos { get => sufijos; set => sufijos = value; }
    }
}
