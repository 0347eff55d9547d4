/*
 * Suffix text for a position code, rendered as one fixed-width line of a transfer file.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class SufijoNCM
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Sufijo { get; set; }
        public string Texto { get; set; }

        public string GetLineaArchivoTransferencia()
        {
            string LINEA = "";
            // Takes the first 14 characters of Posicion, filling missing ones with dots at indexes
            // 4, 7 and 10 and spaces elsewhere: "8471" becomes "8471.  .  .   ".
            for (int I = 0; I < 14; I++)
            {
                if (Posicion.Length > I)
                {
                    LINEA += Posicion.Substring(I, 1);
                }
                else
                {
                    if(I==4 || I==7 || I==10)
                    {
                        LINEA += @".";                        
                    }
                    else
                    {
                        LINEA += @" ";
                    }
                }
            }
            // The suffix is padded to 17 characters before the unpadded text; a suffix longer than
            // 17 characters throws ArgumentOutOfRangeException.
            LINEA += Sufijo + new string(' ', 17 - Sufijo.Length)+Texto;
            return LINEA;
        }

    }
}
