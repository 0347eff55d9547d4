/*
 * Holds one free-text request with a required user key. It has no date or status field.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Solicitudes
{
    using Privenex.Clasifica.Modelo.Models.Usuario;

    public class SolicitudFallo
    {
        public int ID { get; set; }
        public string Texto { get; set; }
        public int UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
    }
}
