/*
 * Record with an integer ID, a name, a Medida string and a code string.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class UnidadMedida
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Medida { get; set; }
        public string Codigo { get; set; }
    }
}
