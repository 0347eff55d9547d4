/*
 * Data holder for an entry with an ID, a Codigo and a Nombre. It also has a parallel CodigoSIM and
 * NombreSIM pair and a Conversor flag.
 */
namespace ModeloClasifica.Models
{
    public class Divisa
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
        public string CodigoSIM { get; set; }
        public string NombreSIM { get; set; }
        public bool Conversor { get; set; }
    }
}
