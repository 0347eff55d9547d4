/*
 * Holds an article ID, its Ncm code and an integer TieneLNA value. The strings start empty and the
 * int starts at 0, so no property reads as null before being set.
 */
namespace LNADA.Entidades
{
    public class Catarticulos
    {
        private string idArticulo = "";
        private string ncm = "";
        private int tieneLNA = 0;
        

        public int TieneLNA
        {
            get { return tieneLNA; }
            set { tieneLNA = value; }
        }

        public string Ncm
        {
            get { return ncm; }
            set { ncm = value; }
        }

        public string IdArticulo
        {
            get { return idArticulo; }
            set { idArticulo = value; }
        }
    }
}
