/*
 * Holds one user's logo image bytes; ToView copies only ID and image, leaving out the UserId link.
 */
using Privenex.Clasifica.Modelo.ViewModels.Usuario;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class Logo
    {
        public int ID { get; set; }
        public byte[] Imagen { get; set; }
        public int UserId { get; set; }

        public virtual UserProfile Usuario { get; set; }

        public LogoView ToView()
        {
            return new LogoView() { ID = ID, Imagen = Imagen };
        }
    }
}
