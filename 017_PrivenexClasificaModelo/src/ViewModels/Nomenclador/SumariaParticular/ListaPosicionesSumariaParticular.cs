/*
 * Page of PosicionSumariaParticular rows with a separately set CantidadRegistros total; the
 * constructor starts the list empty so rows can be added directly.
 */
using Privenex.Clasifica.Modelo.Models;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Nomenclador.SumariaParticular
{
    public class ListaPosicionesSumariaParticular
    {
        public List<PosicionSumariaParticular> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaPosicionesSumariaParticular()
        {
            this.Posiciones = new List<PosicionSumariaParticular>();
        }
    }
}
