/*
 * ID plus position string. Unlike the other position holders, Posicion here starts as null rather
 * than empty.
 */
namespace LNADA.Entidades
{
    public class Posiciones
    {
        private int id;
        private string posicion;

        public string Posicion
        {
            get { return posicion; }
            set { posicion = value; }
        }

        public int Id
        {
            get { return id; }
            set { id = value; }
        }
    }
}
