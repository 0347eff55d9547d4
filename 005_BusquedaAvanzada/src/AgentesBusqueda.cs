/*
 * Carries the data of one search agent (name, address, city, province, phones and extra data),
 * keyed by a decimal generator id. Every property reads and writes its own field directly.
 */
using System;
namespace Busqueda_Avanzada
{
	/// <summary>
	/// Description of AgentesBusqueda.
	/// </summary>
	public class AgentesBusqueda
	{

        /// <summary>
        /// Starts at 0 until assigned, so an unset object and one with id 0 look the same.
        /// </summary>
        private decimal _Generadorid = 0; 
        private String _Nombre = null;
        private String _Direccion = null;
        private String _Ciudad = null;
        private String _Provincia = null;
        private String _Telefonos = null;
        /// <summary>
        /// Starts as an empty string, while the other text fields start as null.
        /// </summary>
        private String _Otros_Datos = "";
        public decimal Generadorid
        {
            get { return _Generadorid; }
            set { _Generadorid = value; }
        }
        public String Nombre
        {
            get { return _Nombre; }
            set { _Nombre = value; }
        }
        public String Direccion
        {
            get { return _Direccion; }
            set { _Direccion = value; }
        }
        public String Ciudad
        {
            get { return _Ciudad; }
            set { _Ciudad = value; }
        }
        public String Provincia
        {
            get { return _Provincia; }
            set { _Provincia = value; }
        }
        public String Telefonos
        {
            get { return _Telefonos; }
            set { _Telefonos = value; }
        }

        public String Otros_Datos
        {
            get { return _Otros_Datos; }
            set { _Otros_Datos = value; }
        }
    }
}
