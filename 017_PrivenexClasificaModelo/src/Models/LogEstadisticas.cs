/*
 * Entity for one log message with the method name and date, and no user link.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Intelligence;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class LogEstadisticas
    {
        public int ID { get; set; }
        public string Mensaje { get; set; }
        public string Metodo { get; set; }
        public DateTime Fecha { get; set; }
    }
}
