/*
 * Hands out one shared data-access object per table group, creating each on its first request and
 * returning the same instance afterwards. Each getter runs the same null check, so a cached object
 * lives for the rest of the process. Every data-access class shown reads LeerDataAccess.Connection
 * in its constructor. A cached object therefore keeps the connection string that was in effect
 * when it was first requested.
 */
using LNADA.DA.Access;

namespace LNADA
{
    public class AccessFactoryDA
    {
        /// <summary>
        /// Stays null until getSeguridadElectricaDA first runs; the other static fields below work
        /// the same way for their own getters.
        /// </summary>
        private static SeguridadElectricaDA _SeguridadElectricaDA = null;
        public static SeguridadElectricaDA getSeguridadElectricaDA()
        {
            if (_SeguridadElectricaDA == null)
            {
                _SeguridadElectricaDA = new SeguridadElectricaDA();
            }
            return _SeguridadElectricaDA;
        }

        private static ExcepcionesObservacionZaltanoDA _ExcepcionesObservacionZaltano = null;
        public static ExcepcionesObservacionZaltanoDA getExcepcionesObservacionZaltano()
        {
            if (_ExcepcionesObservacionZaltano == null)
            {
                _ExcepcionesObservacionZaltano = new ExcepcionesObservacionZaltanoDA();
            }
            return _ExcepcionesObservacionZaltano;
        }

        private static LNAPosicionesRes5DA _LNAPosicionesRes5 = null;
        public static LNAPosicionesRes5DA getLNAPosicionesRes5()
        {
            if (_LNAPosicionesRes5 == null)
            {
                _LNAPosicionesRes5 = new LNAPosicionesRes5DA();
            }
            return _LNAPosicionesRes5;
        }

        private static LNACatarticulosDA _LNACatarticulos = null;
        public static LNACatarticulosDA getLNACatarticulos()
        {
            if (_LNACatarticulos == null)
            {
                _LNACatarticulos = new LNACatarticulosDA();
            }
            return _LNACatarticulos;
        }

        private static LNAPIFechaDeDatosDA _LNAPIFechaDeDatos = null;
        public static LNAPIFechaDeDatosDA getLNAPIFechaDeDatos()
        {
            if (_LNAPIFechaDeDatos == null)
            {
                _LNAPIFechaDeDatos = new LNAPIFechaDeDatosDA();
            }
            return _LNAPIFechaDeDatos;
        }
        private static DJCPDA _DJCP = null;
        public static DJCPDA getDJCP()
        {
            if (_DJCP == null)
            {
                _DJCP = new DJCPDA();
            }
            return _DJCP;
        }

        /// <summary>
        /// The factory never clears or replaces its fields, so later changes to the connection
        /// string do not reach an instance already cached here.
        /// </summary>
        private static NCM_DUMPINGDA _NCM_DUMPING = null;
        public static NCM_DUMPINGDA getNCM_DUMPING()
        {
            if (_NCM_DUMPING == null)
            {
                _NCM_DUMPING = new NCM_DUMPINGDA();
            }
            return _NCM_DUMPING;
        }
    }
}
