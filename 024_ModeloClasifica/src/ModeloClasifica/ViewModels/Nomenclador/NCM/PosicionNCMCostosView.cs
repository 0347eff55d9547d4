/*
 * Pairs a Texto string with an ArancelesView set by the caller.
 */
namespace ModeloClasifica.ViewModels.Nomenclador.NCM
{
    public class PosicionNCMCostosView
    {
        public string Texto { get; set; }
        public ArancelesView Aranceles { get; set; }
    }
}
