/*
 * Data holder with an ID, a Nombre, a Medida and a Codigo; all fields except ID are strings.
 */
namespace ModeloClasifica.Models
{
    public class UnidadMedida
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Medida { get; set; }
        public string Codigo { get; set; }
    }
}
