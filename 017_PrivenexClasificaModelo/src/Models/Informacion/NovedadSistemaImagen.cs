/*
 * Stores one image as raw bytes. The non-nullable key means every image belongs to exactly one
 * NovedadSistema.
 */
namespace Privenex.Clasifica.Modelo.Models.Informacion
{
    using System.ComponentModel.DataAnnotations.Schema;
    public class NovedadSistemaImagen
    {
        public int ID { get; set; }
        public byte[] Imagen { get; set; }

        public int NovedadSistemaID { get; set; }
        public virtual NovedadSistema NovedadSistema { get; set; }
    }
}
