/*
 * Holds a named certificate whose content is raw bytes, tied to one NormasOrigen by
 * NormasOrigenID; ToView copies ID, name and content into a CertificadoOrigenView.
 */
using Privenex.Clasifica.Modelo.ViewModels.Legislacion;

namespace Privenex.Clasifica.Modelo.Models.Legislacion
{
    public class CertificadoOrigen
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public byte[] Contenido { get; set; }
        public int NormasOrigenID { get; set; }
        public virtual NormasOrigen NormasOrigen { get; set; }
        /// <summary>
        /// The view receives the same byte array reference, so changing its bytes also changes this
        /// entity's Contenido.
        /// </summary>
        public CertificadoOrigenView ToView()
        {
            return new CertificadoOrigenView() { Contenido = this.Contenido, ID = ID, Nombre = Nombre };
        }
    }
}
