/*
 * Process-wide static holder for two nullable dates, FechaLNAweb and FechaLNABase. Both stay null
 * until something assigns them, and all code in the process sees the same values.
 */
using System;

namespace LNADA.Entidades
{
    public static class Parametros
    {
        static DateTime? fechaLNAweb = null;
        public static DateTime? FechaLNAweb
        {
            get { return Parametros.fechaLNAweb; }
            set { Parametros.fechaLNAweb = value; }
        }
        
         static DateTime? fechaLNABase = null;

         public static DateTime? FechaLNABase
         {
             get { return Parametros.fechaLNABase; }
             set { Parametros.fechaLNABase = value; }
         }
        

        
    }
}
