/*
 * Generic integer-and-text pair. The loader uses it for countries, positions and relations; in
 * relations, Valor carries a group number as text.
 */
namespace LNADA.Entidades
{
    public class ClaveValor
    {
        public ClaveValor() { }

        public ClaveValor(int ID, string Valor)
        {
            this.ID = ID;
            this.Valor = Valor;
        }

        public int ID { get; set; }
        public string Valor { get; set; }
        public string Tag { get; set; }
        public int IDValorCriterio { get; set; }
    }
}
