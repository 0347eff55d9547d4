/*
 * Wraps a list of AccesoNormaView rows together with a record count that is set separately.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AccesoNormaListaView
    {
        public List<AccesoNormaView> Accesos { get; set; }
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Accesos starts empty rather than null, so rows can be added directly.
        /// </summary>
        public AccesoNormaListaView()
        {
            this.Accesos = new List<AccesoNormaView>();
        }
    }
}
