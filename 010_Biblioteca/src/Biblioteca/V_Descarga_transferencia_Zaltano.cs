/*
 * Describes one cancellation entry nested under a product in the API response. ConexionAPI reads
 * dit, item, subitem, ncm, expctit, cantidad, factorponderacion and cif from it. A null cantidad,
 * factorponderacion or cif fails parsing there and aborts the load.
 */
namespace Biblioteca
    {
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;

    public class V_Descarga_transferencia_Zaltano
    {
        public string idUsuario { get; set; }
        public Nullable<int> idreg { get; set; }
        public int idext { get; set; }
        public string dit { get; set; }
        public string item { get; set; }
        public string subitem { get; set; }
        public string ncm { get; set; }
        public string expctit { get; set; }
        public Nullable<double> cantidad { get; set; }
        public Nullable<double> factorponderacion { get; set; }
        public Nullable<double> cif { get; set; }
        public Nullable<double> idexportacion { get; set; }
        public string CERTIFICADO_ORIGEN { get; set; }
        public Nullable<int> iditem { get; set; }
        public string factura_nro { get; set; }

    }
}
