/*
 * Record with an integer ID, a code and a name, a second code and name pair in SIM form, a
 * Conversor flag, and four nullable float values for Compra and Venta with their TipoPase
 * partners.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Divisa
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
        
        public string CodigoSIM { get; set; }
        public string NombreSIM { get; set; }

        public bool Conversor { get; set; }
        /// <summary>
        /// Null here means no value is set, which differs from zero; a float keeps about seven
        /// significant digits.
        /// </summary>
        public float? Compra { get; set; }
        public float? TipoPaseCompra { get; set; }

        public float? Venta { get; set; }
        public float? TipoPaseVenta { get; set; }
        
    }
}
