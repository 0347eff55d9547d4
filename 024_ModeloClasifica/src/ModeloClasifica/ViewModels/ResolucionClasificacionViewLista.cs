/*
 * List row with an int ID and string Posicion, Texto, Fecha and Version. The constructor creates
 * its Norma ClaveValor, so Norma is not null on a new instance.
 */
using System;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    public class ResolucionClasificacionViewLista
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
        public string Fecha { get; set; }
        public string Version { get; set; }
        public ClaveValor Norma { get; set; }

        public ResolucionClasificacionViewLista()
        {
            Norma = new ClaveValor();
        }
    }
}
