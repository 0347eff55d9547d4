/*
 * Bundles seven typed lists that are filled elsewhere and read by the loaders. The AccessFactory
 * and SqlFactory methods each iterate one of LnaPosicionesRes, Dumping, Djcp or Excepciones and
 * send one INSERT per item. The constructor creates every list empty, so a fresh instance can go
 * straight to any loader, which then inserts nothing.
 */
using System.Collections.Generic;

namespace LNA.LNA
{
    public class Posiciones
    {
        private List<LnaPosicionesRes5> _LnaPosicionesRes;

        public List<LnaPosicionesRes5> LnaPosicionesRes
        {
            get { return _LnaPosicionesRes; }
            set { _LnaPosicionesRes = value; }
        }

        private List<Dumping> _Dumping;

        public List<Dumping> Dumping
        {
            get { return _Dumping; }
            set { _Dumping = value; }
        }

        private List<Excepciones> _Excepciones;

        public List<Excepciones> Excepciones
        {
            get { return _Excepciones; }
            set { _Excepciones = value; }
        }

        private List<DJCP> _Djcp;

        public List<DJCP> Djcp
        {
            get { return _Djcp; }
            set { _Djcp = value; }
        }

        private List<CATARTICULOS.Catarticulo> _Catarticulos;

        public List<CATARTICULOS.Catarticulo> Catarticulos
        {
            get { return _Catarticulos; }
            set { _Catarticulos = value; }
        }

        private List<CATARTICULOS.PosicioneConLNA> _PosicionesConLNA;

        public List<CATARTICULOS.PosicioneConLNA> PosicionesConLNA
        {
            get { return _PosicionesConLNA; }
            set { _PosicionesConLNA = value; }
        }

        private List<CATARTICULOS.CatarticuloProcesado> _CatarticulosProcesados;

        public List<CATARTICULOS.CatarticuloProcesado> CatarticulosProcesados
        {
            get { return _CatarticulosProcesados; }
            set { _CatarticulosProcesados = value; }
        }

        /// <summary>
        /// The setters allow a list to be replaced. A list set to null would make a loader's
        /// foreach throw, so these empty lists are what keep a new instance usable.
        /// </summary>
        public Posiciones()
        {
            LnaPosicionesRes = new List<LnaPosicionesRes5>();
            Dumping = new List<Dumping>();
            Excepciones = new List<Excepciones>();
            Djcp = new List<DJCP>();
            Catarticulos = new List<CATARTICULOS.Catarticulo>();
            PosicionesConLNA = new List<CATARTICULOS.PosicioneConLNA>();
            CatarticulosProcesados = new List<CATARTICULOS.CatarticuloProcesado>();
        }
    }
}
