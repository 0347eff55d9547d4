/*
 * Record that pairs a Concepto string with its Definicion, alongside an integer ID and a further
 * NuevoCampo string.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Glosario
    {
        public int ID { get; set; }
        public string Concepto { get; set; }
        public string Definicion { get; set; }
        public string NuevoCampo { get; set; }
    }
}
