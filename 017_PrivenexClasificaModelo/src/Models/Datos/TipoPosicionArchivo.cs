/*
 * Lookup row naming a position-file type, referenced from PosicionArchivoPosiciones.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    public class TipoPosicionArchivo
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
