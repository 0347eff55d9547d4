/*
 * One position string row with three optional links: a TipoModificacionPosicion, the owning
 * ArchivoPosiciones and a TipoPosicionArchivo, each as a nullable ID paired with its navigation
 * property.
 */
namespace ModeloClasifica.Models.Datos
{
    public class PosicionArchivoPosiciones
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public int? TipoModificacionPosicionID { get; set; }
        public virtual TipoModificacionPosicion TipoModificacionPosicion { get; set; }
        public int? ArchivoPosicionesID { get; set; }
        public virtual ArchivoPosiciones ArchivoPosiciones { get; set; }
        public int? TipoPosicionArchivoID { get; set; }
        public virtual TipoPosicionArchivo TipoPosicionArchivo { get; set; }
    }
}
