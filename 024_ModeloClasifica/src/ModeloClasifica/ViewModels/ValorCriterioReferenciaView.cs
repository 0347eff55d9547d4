/*
 * View with a float Valor and its Unidad, lists of GrupoView and of ClaveValor Posiciones, and a
 * Norma. It also has a string Fecha, a Descripcion and a Historico flag.
 */
using System.Collections.Generic;

namespace ModeloClasifica.ViewModels
{
    public class ValorCriterioReferenciaView
    {
        public int ID { get; set; }
        public float Valor { get; set; }
        public string Unidad { get; set; }
        public List<GrupoView> Grupos { get; set; }
        public List<ClaveValor> Posiciones { get; set; }
        public ClaveValor Norma { get; set; }
        public string Fecha { get; set; }
        public string Descripcion { get; set; }
        public bool Historico { get; set; }

        public ValorCriterioReferenciaView()
        {
            Grupos = new List<GrupoView>();
            // Only the two lists are created here; Norma stays null until it is set.
            Posiciones = new List<ClaveValor>();
        }
    }
}
