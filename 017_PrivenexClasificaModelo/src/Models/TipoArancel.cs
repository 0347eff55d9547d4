/*
 * Duty type whose Nombre is the key that PosicionNCM.getArancel looks up, optionally tied to an
 * Ambito.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class TipoArancel
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Descripcion { get; set; }
        public int? AmbitoID { get; set; }
        public virtual Ambito Ambito { get; set; }
    }
}
