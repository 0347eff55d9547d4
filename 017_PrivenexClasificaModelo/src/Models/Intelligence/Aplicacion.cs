/*
 * Holds an application's numeric ID and name, with no behaviour.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models.Intelligence
{
    public class Aplicacion
    {
        public int ID { get; set; }

        public String Nombre { get; set; }
    }
}
