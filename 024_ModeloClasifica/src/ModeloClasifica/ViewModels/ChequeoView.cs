/*
 * Carries two int counts, CantChequeados and CantNoChequeados.
 */
namespace ModeloClasifica.ViewModels
{
    public class ChequeoView
    {
        public int CantChequeados { get; set; }
        public int CantNoChequeados { get; set; }
    }
}
