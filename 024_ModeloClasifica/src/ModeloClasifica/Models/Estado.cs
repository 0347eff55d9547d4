/*
 * Data holder for an entry with only an ID, a Codigo and a Nombre.
 */
namespace ModeloClasifica.Models
{
    public class Estado
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
    }
}
