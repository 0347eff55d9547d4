/*
 * A paged batch of ObservacionView results with separate record and page counts; Observaciones is
 * null until it is assigned.
 */
using System.Collections.Generic;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.WebServices.Nomenclador.NCM
{
    public class ObservacionesNCMWS
    {
        public List<ObservacionView> Observaciones { get; set; }
        public int CantidadRegistros { get; set; }
        public int CantidadPaginas { get; set; }
    }
}
