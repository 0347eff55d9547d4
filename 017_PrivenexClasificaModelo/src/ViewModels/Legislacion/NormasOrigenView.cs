/*
 * Origin-rule views: ArticuloView holds a numbered article's text, CertificadoOrigenView carries a
 * named certificate as raw bytes, and NormasOrigenView groups text with certificates. Its
 * constructor starts the certificate list empty.
 */
using Privenex.Clasifica.Modelo.Models;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Legislacion
{
    public class ArticuloView
    {
        public int ID { get; set; }
        public string NumeroArticulo { get; set; }
        public string Texto { get; set; }
    }

    public class CertificadoOrigenView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        /// <summary>
        /// The whole certificate content is held in memory as one byte array.
        /// </summary>
        public byte[] Contenido { get; set; }

    }

    public class NormasOrigenView
    {
        public int ID { get; set; }
        public string Texto { get; set; }
        public List<CertificadoOrigenView> CertificadosOrigen { get; set; }

        public NormasOrigenView()
        {
            this.CertificadosOrigen = new List<CertificadoOrigenView>();
        }
    }
}
