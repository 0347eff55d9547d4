using System.Collections.Generic;

namespace LNADA.Entidades
{
    /// <summary>
    /// Criterion value with its standard, the country groups and the tariff positions it applies to
    /// (Privenex.Clasifica's view, with the members LNADA reads). Both lists start empty and Norma starts null.
    /// </summary>
    public class ValorCriterioReferenciaView
    {
        public int ID { get; set; }
        public float Valor { get; set; }
        public string Unidad { get; set; }
        public List<GrupoView> Grupos { get; set; }
        public List<ClaveValor> Posiciones { get; set; }
        public ClaveValor Norma { get; set; }
        public bool Historico { get; set; }

        public ValorCriterioReferenciaView()
        {
            Grupos = new List<GrupoView>();
            Posiciones = new List<ClaveValor>();
        }
    }
}
