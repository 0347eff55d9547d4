/*
 * A contact entry with an int UserID, its names, a Conectado flag and an unread-message count.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ContactoView
    {
        public int UserID { get; set; }
        public string Usuario { get; set; }
        public string Nombre { get; set; }
        public bool Conectado { get; set; }
        public int CantidadMensajesSinLeer { get; set; }
    }
}
