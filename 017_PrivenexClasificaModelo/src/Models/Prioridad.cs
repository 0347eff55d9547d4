/*
 * Named entry with an integer Valor stored alongside its ID.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Prioridad
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public int Valor { get; set; }
    }
}
