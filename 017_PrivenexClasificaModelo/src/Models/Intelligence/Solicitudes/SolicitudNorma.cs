/*
 * Same shape as SolicitudFallo: one text request tied to a required user, kept as a separate type.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Solicitudes
{
    using Privenex.Clasifica.Modelo.Models.Usuario;

    public class SolicitudNorma
    {
        public int ID { get; set; }
        public string Texto { get; set; }
        public int UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
    }
}
