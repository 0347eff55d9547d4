/*
 * Two small position views: one with ID, position and text, and one pairing text with an
 * ArancelesView that stays null unless set.
 */
using ModeloClasifica.ViewModels.Nomenclador.NCM;

namespace Privenex.Clasifica.Modelo.ViewModels.Nomenclador.NCM
{
    public class PosicionClasificacionView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }

    public class PosicionNCMCostosView
    {
        public string Texto { get; set; }
        public ArancelesView Aranceles { get; set; }

    }
}
