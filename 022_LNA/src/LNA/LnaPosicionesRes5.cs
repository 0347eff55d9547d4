/*
 * One position and its annex for the LNAPosicionesRes5 table, with all three fields starting
 * empty. Both loaders insert posicion and anexo, but they write 0 for comodin rather than this
 * object's comodin value.
 */
namespace LNA.LNA
{
    public class LnaPosicionesRes5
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

        public LnaPosicionesRes5()
        {
            posicion = "";
            anexo = "";
            comodin = "";

        }
    }
}
