/*
 * Plain record holding an integer ID, a code string and a name string.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Transporte
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }

    }
}
