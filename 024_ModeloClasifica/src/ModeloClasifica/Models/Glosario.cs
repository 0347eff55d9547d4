/*
 * Data holder pairing a Concepto with its Definicion, plus a NuevoCampo string.
 */
namespace ModeloClasifica.Models
{
    public class Glosario
    {
        public int ID { get; set; }
        public string Concepto { get; set; }
        public string Definicion { get; set; }

        public string NuevoCampo { get; set; }
    }
}
