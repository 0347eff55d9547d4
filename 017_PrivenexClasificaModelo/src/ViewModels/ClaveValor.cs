/*
 * A generic ID–text pair with an optional Tag, reused by many of these views.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ClaveValor
    {
        public int ID { get; set; }
        public string Valor { get; set; }
        public string Tag { get; set; }

        public ClaveValor() { }

        /// <summary>
        /// Sets only ID and Valor; Tag stays null. The empty constructor leaves ID at 0.
        /// </summary>
        public ClaveValor(int ID, string Valor)
        {
            this.ID = ID;
            this.Valor = Valor;
        }
    }
}
