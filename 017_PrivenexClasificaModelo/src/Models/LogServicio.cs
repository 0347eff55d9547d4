/*
 * Entity for a log row holding a description, a method name and a date.
 */
using System;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class LogServicio
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public string Metodo { get; set; }
        public DateTime Fecha { get; set; }
    }
}
