/*
 * Three plain data holders: catalogue articles with an NCM code, processed articles with an
 * integer LNA flag, and positions with an annex and comodin. Each constructor fills every field
 * with an empty string or zero, so no field starts null.
 */
namespace LNA.LNA.CATARTICULOS
{
    public class Catarticulo
    {
        private string _IDCATARTICULO;

        public string IDCATARTICULO
        {
            get { return _IDCATARTICULO; }
            set { _IDCATARTICULO = value; }
        }
        private string _NCM;

        public string NCM
        {
            get { return _NCM; }
            set { _NCM = value; }
        }


        public Catarticulo()
        {
            IDCATARTICULO = "";
            NCM = "";
            
        }
    }
    /// <summary>
    /// Posiciones keeps these in its CatarticulosProcesados list. The ID starts empty and TieneLNA
    /// starts at 0.
    /// </summary>
    public class CatarticuloProcesado
    {
        private string _IDCATARTICULO;

        public string IDCATARTICULO
        {
            get { return _IDCATARTICULO; }
            set { _IDCATARTICULO = value; }
        }
        private int _TieneLNA;

        public int TieneLNA
        {
            get { return _TieneLNA; }
            set { _TieneLNA = value; }
        }


        public CatarticuloProcesado()
        {
            IDCATARTICULO = "";
            TieneLNA = 0;

        }
    }
    /// <summary>
    /// Carries the same three string fields as LnaPosicionesRes5; Posiciones keeps these in its
    /// PosicionesConLNA list.
    /// </summary>
    public class PosicioneConLNA
    {
        private string _posicion;

        public string posicion
        {
            get { return _posicion; }
            set { _posicion = value; }
        }
        private string _anexo;

        public string anexo
        {
            get { return _anexo; }
            set { _anexo = value; }
        }
        private string _comodin;

        public string comodin
        {
            get { return _comodin; }
            set { _comodin = value; }
        }


        public PosicioneConLNA()
        {
            posicion = "";
            anexo = "";
            comodin = "";

        }
    }
}
