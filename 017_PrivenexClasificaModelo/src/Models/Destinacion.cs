/*
 * Record of an integer ID, a name, a description and an ImpoExpo string, with no logic.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Destinacion
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        public string ImpoExpo { get; set; }

        public string Descripcion { get; set; }
    }
}
