/*
 * Data holder with an ID, a Nombre, an ImpoExpo and a Descripcion.
 */
namespace ModeloClasifica.Models
{
    public class Destinacion
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string ImpoExpo { get; set; }
        public string Descripcion { get; set; }
    }
}
