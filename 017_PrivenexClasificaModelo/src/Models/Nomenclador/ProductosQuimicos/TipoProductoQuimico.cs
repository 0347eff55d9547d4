/*
 * Names and describes one kind of chemical product, with no behaviour.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models.Nomenclador.ProductosQuimicos
{
    public class TipoProductoQuimico
    {
        public int ID { get; set; }
        public String Nombre { get; set; }

        public String Descripcion { get; set; }
    }
}
