/*
 * Holds a single position string that starts empty rather than null.
 */
namespace LNADA.Entidades
{
    public class Dumping
    {
        private string posicion = "";

        public string Posicion
        {
            get { return posicion; }
            set { posicion = value; }
        }

       
    }
}
