/*
 * Holds a position, an Anexo string and an integer Comodin. They default to empty strings and 0,
 * matching the shape of PosicionesConLNA.
 */
namespace LNADA.Entidades
{
    public  class LNAPosicionesRes5
    {
        private string posicion = "";
        private string anexo = "";
         private int comodin = 0;

        public int Comodin
        {
            get { return comodin; }
            set { comodin = value; }
        }

        public string Anexo
        {
            get { return anexo; }
            set { anexo = value; }
        }

        public string Posicion
        {
            get { return posicion; }
            set { posicion = value; }
        }
    }
}
