/*
 * Describes one account by key, number, name, an imputable flag and an id-length value, all stored
 * as strings through plain properties.
 */
namespace Busqueda_Avanzada
{
    /// <summary>
    /// Descripción breve de Cuentas.
    /// </summary>
    public class Cuentas
    {
        private string _Clave = null;
        private string _CuentaNumero = null;
        private string _CuentaNombre = null;
        private string _Imputable = null;
        private string _Largo_Idcuenta = null;

        public string Clave
        {
            get { return _Clave; }
            set { _Clave = value; }
        }

        public string CuentaNumero
        {
            get { return _CuentaNumero; }
            set { _CuentaNumero = value; }
        }

        public string CuentaNombre
        {
            get { return _CuentaNombre; }
            set { _CuentaNombre = value; }
        }

        /// <summary>
        /// Kept as a string rather than a bool, so whatever text the source holds is kept as it is,
        /// and nothing here interprets it.
        /// </summary>
        public string Imputable
        {
            get { return _Imputable; }
            set { _Imputable = value; }
        }

        /// <summary>
        /// Kept as text, and no number is parsed from it.
        /// </summary>
        public string Largo_Idcuenta
        {
            get { return _Largo_Idcuenta; }
            set { _Largo_Idcuenta = value; }
        }



    }
}
