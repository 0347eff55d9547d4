/*
 * Maps a zero-based selection index to a browser executable name. Indexes 0, 1 and 2 give the
 * three names below, and any other index gives an empty string.
 */
using System.Windows.Forms;

namespace LNA
{
   public static  class Navegador
    {
       public static string getNavegador(int indice)
       {
           switch (indice)
           {
               case 0:
                   return "iexplore.exe";
               case 1:
                   return "chrome.exe";

               case 2:
                   return "firefox.exe";
               default:
                   return "";

           }


       }
    }
}
