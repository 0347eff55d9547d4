/*
 * Address and phone record tied to a CUIT string. Every part of the address is a string, Numero
 * and Piso included, so values are stored as given, with no numeric checks.
 */
namespace ModeloClasifica.Models
{
    public class Padron_Domicilio_Telefono
    {
        public int ID { get; set; }
        public string CUIT { get; set; }
        public string TipoDomicilio { get; set; }
        public string Calle { get; set; }
        public string Numero { get; set; }
        public string Piso { get; set; }
        public string Departamento { get; set; }
        public string Localidad { get; set; }
        public string CodigoPostal { get; set; }
        public string Telefono { get; set; }
    }
}
