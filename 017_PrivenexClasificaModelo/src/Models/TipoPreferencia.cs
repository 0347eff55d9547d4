/*
 * Lookup entity with an ID and a name, required by each PreferenciaArancelaria.
 */
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;

namespace Privenex.Clasifica.Modelo.Models
{
    public class TipoPreferencia
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
