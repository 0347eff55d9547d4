/*
 * Entity for an error row with a description, method, date and inner-exception text, and no user
 * or application link.
 */
using System;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ErrorServicio
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public string Metodo { get; set; }
        public DateTime Fecha { get; set; }
        public string InnerException { get; set; }
    }
}
