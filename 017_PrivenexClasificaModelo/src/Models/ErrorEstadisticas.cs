/*
 * Entity for an error row that keeps Linea, Año and Mes as strings beside a full DateTime Fecha.
 * Nothing in the class keeps them consistent.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Intelligence;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ErrorEstadisticas
    {
        public int ID { get; set; }
        public string Error { get; set; }
        public string Metodo { get; set; }
        public string Linea { get; set; }
        public string Año { get; set; }
        public string Mes { get; set; }
        public DateTime Fecha { get; set; }
    }
}
