/*
 * Describes a chemical product by its position, CASRN and CUS codes and name, and ties it to one
 * TipoProductoQuimico through TipoProductoQuimicoID.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models.Nomenclador.ProductosQuimicos
{
    public class ProductoQuimico
    {
        public int ID { get; set; }
        public String PosicionCN { get; set; }
        public String CASRN { get; set; }
        public String CUS { get; set; }
        public int TipoProductoQuimicoID { get; set; }
        public virtual TipoProductoQuimico Tipo { get; set; }
        public String Nombre { get; set; }
    }
}
