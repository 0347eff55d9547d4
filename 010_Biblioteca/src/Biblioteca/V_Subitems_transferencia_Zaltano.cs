/*
 * Describes one product in the API response, with its cancellations nested in ListCancelaciones.
 */
namespace Biblioteca
    {
    using System.Collections.Generic;
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;

    public class V_Subitems_transferencia_Zaltano
    {
        public string IDUsuario { get; set; }
        public string IDProducto { get; set; }
        public double CantidadProducto { get; set; }
        public int idext { get; set; }
        public decimal FOB { get; set; }
        public string NcmProducto { get; set; }
        public string UnidadDeclarada { get; set; }
        public string PaisOrigen { get; set; }
        public string Sufijos { get; set; }
        public string EstadoMercaderia { get; set; }

        /// <summary>
        /// NotMapped keeps this list out of Entity Framework mapping. In ConexionAPI each element
        /// becomes its own descargas_ws row, and an empty list still yields one row.
        /// </summary>
        [NotMapped]
        public List<V_Descarga_transferencia_Zaltano> ListCancelaciones { get; set; }
    }
}
