/*
 * Holds one position code, which insertar_NCM_DUMPING writes into the NCM column of NCM_DUMPING;
 * it starts empty.
 */
namespace LNA.LNA
{
    public class Dumping
    {
        private string _posicion;

        public string posicion
        {
            get { return _posicion; }
            set { _posicion = value; }
        }


        public Dumping()
        {
          posicion = "";
          
        }
    }
}
