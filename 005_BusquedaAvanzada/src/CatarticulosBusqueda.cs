/*
 * Holds the reduced set of article fields used by the advanced search: id, tariff code, suffixes,
 * descriptions, date and three observations. Each property reads and writes its own private field,
 * with no checks.
 */
using System;
namespace Busqueda_Avanzada
{
	/// <summary>
	/// Description of catarticulosBusqueda.
	/// </summary>
    
    public class catarticulosBusqueda
    
    {
        #region Datos de la Entidad
        /// <summary>
        /// Text fields start as null, so a row with nothing loaded has null strings, not empty
        /// ones.
        /// </summary>
        private string _IDARTICULO = null;
        private string _ncm = null;
        private string _Sufijos = null;
        private string _descripcion = null;
        /// <summary>
        /// Takes the local time when the object is built, so a row whose date was never loaded
        /// still shows that moment.
        /// </summary>
        private DateTime _fecha = DateTime.Now;
        private string _Descripcion_Maria = null;
        /// <summary>
        /// Only three observation fields exist here, against nine on catarticulos.
        /// </summary>
        private string _observacion1 = null;
        private string _observacion2 = null;
        private string _observacion3 = null;
        #endregion
        #region Propiedades de la Entidad

        public string IDARTICULO
        {
            get { return _IDARTICULO; }
            set { _IDARTICULO = value; }
        }

        public string ncm
        {
            get { return _ncm; }
            set { _ncm = value; }
        }

        public string Sufijos
        {
            get { return _Sufijos; }
            set { _Sufijos = value; }
        }

        public string descripcion
        {
            get { return _descripcion; }
            set { _descripcion = value; }
        }

        public DateTime fecha
        {
            get { return _fecha; }
            set { _fecha = value; }
        }

        public string Descripcion_Maria
        {
            get { return _Descripcion_Maria; }
            set { _Descripcion_Maria = value; }
        }
        public string observacion1
        {
            get { return _observacion1; }
            set { _observacion1 = value; }
        }

        public string observacion2
        {
            get { return _observacion2; }
            set { _observacion2 = value; }
        }

        public string observacion3
        {
            get { return _observacion3; }
            set { _observacion3 = value; }
        }
        #endregion

    }
}
