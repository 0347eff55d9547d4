/*
 * Lookup row naming a kind of position modification, referenced from PosicionArchivoPosiciones.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    public class TipoModificacionPosicion
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
