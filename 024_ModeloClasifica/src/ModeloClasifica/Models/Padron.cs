/*
 * Record keyed by ID with a NroRegistro, CUIT and RazonSocial. Its three dates are kept as
 * strings, so no date parsing or validation happens here.
 */
namespace ModeloClasifica.Models
{
    public class Padron
    {
        public int ID { get; set; }
        

        public int NroRegistro { get; set; }
        public string CUIT { get; set; }
        public string RazonSocial { get; set; }
        public string FechaInicioActividades { get; set; }
        public string FechaCeseActividades { get; set; }
        public string FechaReempadronamiento { get; set; }        
    }
}
