/*
 * ID and text pair. Valor has no initializer, so it is null until set, and Id starts at 0.
 */
namespace LNADA.Entidades
{
    public  class Norma
    {
        private int id;
        private string valor;

        public string Valor
        {
            get { return valor; }
            set { valor = value; }
        }

        public int Id
        {
            get { return id; }
            set { id = value; }
        }
    }
}
