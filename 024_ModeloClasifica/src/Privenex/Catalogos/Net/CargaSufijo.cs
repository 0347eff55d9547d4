/*
 * Holds a code, its detail text, a single Valor string, and a list of Sufijo entries that the
 * constructor starts empty.
 */
using Privenex.CargaMasiva.Net.DAL.Entities;
using System;
using System.Collections.Generic;

namespace Privenex.Catalogos.Net
{
    public class CargaSufijo
    {
        public string Codigo { get; set; }
        public string Detalle { get; set; }
        public List<Sufijo> Valores { get; set; }
        public String Valor { get; set; }
        public CargaSufijo()
        {
            this.Valores = new List<Sufijo>();
        }
    }
}
