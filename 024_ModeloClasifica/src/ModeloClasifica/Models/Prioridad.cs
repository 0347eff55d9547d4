/*
 * Holds a Nombre with an integer Valor, kept apart from the ID.
 */
namespace ModeloClasifica.Models
{
    public class Prioridad
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public int Valor { get; set; }
    }
}
