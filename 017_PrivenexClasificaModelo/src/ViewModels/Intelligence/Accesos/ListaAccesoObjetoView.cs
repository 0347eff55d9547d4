/*
 * Each AccesoObjetoView records an ID, an ObjetoID, a name and a DateTime. ListaAccesoObjetoView
 * pairs such rows, created empty by its constructor, with a CantidadRegistros total that is set on
 * its own.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Intelligence.Accesos
{
    public class AccesoObjetoView
    {
        public int ID { get; set; }
        public int ObjetoID { get; set; }
        public string Nombre { get; set; }
        public DateTime Fecha { get; set; }
    }

    public class ListaAccesoObjetoView
    {
        public List<AccesoObjetoView> Accesos { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaAccesoObjetoView()
        {
            this.Accesos = new List<AccesoObjetoView>();
        }
    }
}
