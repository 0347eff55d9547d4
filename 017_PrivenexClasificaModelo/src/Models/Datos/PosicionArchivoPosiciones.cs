/*
 * One position entry of an ArchivoPosiciones file. It holds the position text plus optional links
 * to its modification kind, its parent file and its position-file type. All three keys are
 * nullable, so a row can exist without any of them.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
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
