/*
 * One named version entry with its date.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence
{
    using System;

    public class Versiones
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public DateTime Fecha { get; set; }
    }
}
