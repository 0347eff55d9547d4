/*
 * Represents one annex description for an article in a catalog. It implements
 * IDescripcion_Anexos_vista, the element type of catarticulos.Descripciones_Anexos.
 */
using System;

namespace Privenex.CargaMasiva.Net.DAL.Entities
{
    public class Desripcion_Anexo:IDescripcion_Anexos_vista
    {
        /// <summary>
        /// Starts at 0, while the string keys below start as null until set.
        /// </summary>
        private int _IdDescripcion = 0;
        private String _IdCatalogo = null;
        private String _IdArticulo = null;
        private String _Descripcion_Anexo = null;


        public int IdDescripcion
        {
            get { return _IdDescripcion; }
            set { _IdDescripcion = value; }
        }
        public String IdCatalogo
        {
            get { return _IdCatalogo; }
            set { _IdCatalogo = value; }
        }
        public String IdArticulo
        {
            get { return _IdArticulo; }
            set { _IdArticulo = value; }
        }
        /// <summary>
        /// Stored exactly as given, with no trimming or length check.
        /// </summary>
        public String Descripcion_Anexo
        {
            get { return _Descripcion_Anexo; }
            set { _Descripcion_Anexo = value; }
        }
    }
}
