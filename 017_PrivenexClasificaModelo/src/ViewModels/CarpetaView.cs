/*
 * A minimal ID-and-Nombre pair with no other state.
 */
using Newtonsoft.Json;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class CarpetaView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
