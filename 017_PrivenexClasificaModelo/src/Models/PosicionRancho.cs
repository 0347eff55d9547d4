/*
 * Pairs a position string with its text under a numeric ID.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models
{
    public class PosicionRancho
    {
        public int ID { get; set; }
        public String Posicion { get; set; }
        public String Texto { get; set; }
    }
}
