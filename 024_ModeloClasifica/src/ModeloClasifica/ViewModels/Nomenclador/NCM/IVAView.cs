/*
 * Carries an ID, a float Valor and an Excepcion string.
 */
namespace ModeloClasifica.ViewModels.Nomenclador.NCM
{
    public class IVAView
    {
        public int ID { get; set; }
        public float Valor { get; set; }
        public string Excepcion { get; set; }
    }
}
