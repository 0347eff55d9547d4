/*
 * Record with a Titulo, Texto, Fecha and Tema, an optional Fuente, and a FechaCarga that is set at
 * construction.
 */
using System;

namespace ModeloClasifica.Models
{
    public class Noticia
    {
        public int ID { get; set; }
        public string Titulo { get; set; }
        public string Texto { get; set; }
        public DateTime Fecha { get; set; }
        public string Tema { get; set; }

        public int? FuenteID { get; set; }
        public Fuente Fuente { get; set; }

        public DateTime FechaCarga { get; set; }

        public Noticia()
        {
            // .Date drops the time, so creating an instance at 15:42 stores that local day at
            // 00:00:00; any later assignment replaces it.
            FechaCarga = DateTime.Now.Date;
        }
    }
}
