/*
 * Holds one NCM code, which insertar_NCM_DJCP writes to the DJCP table; it starts empty.
 */
namespace LNA.LNA
{
    public class DJCP
    {
        private string _ncm;

        public string ncm
        {
            get { return _ncm; }
            set { _ncm = value; }
        }


        public DJCP()
        {
            ncm = "";

        }
    }
}
