/*
 * Named lookup record that PosicionArchivoPosiciones.TipoModificacionPosicionID points to.
 */
namespace ModeloClasifica.Models.Datos
{
    public class TipoModificacionPosicion
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
