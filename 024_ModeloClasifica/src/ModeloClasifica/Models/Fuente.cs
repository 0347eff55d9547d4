/*
 * Plain ID and Nombre holder; Noticia refers to it through its FuenteID.
 */
namespace ModeloClasifica.Models
{
    public class Fuente
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
