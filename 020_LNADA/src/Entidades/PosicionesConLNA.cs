/*
 * Holds a position, an Anexo string and an integer Comodin. They default to empty strings and 0,
 * so no property reads as null before being set.
 */
namespace LNADA.Entidades
{
    public class PosicionesConLNA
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
