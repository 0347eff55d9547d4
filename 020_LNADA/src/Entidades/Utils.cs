using System;
using System.Diagnostics;

namespace LNADA.Entidades
{
    /// <summary>
    /// Error log of the data-access classes.
    /// </summary>
    public static class Utils
    {
        /// <summary>
        /// Writes the message and the exception to the trace listeners; never throws.
        /// </summary>
        public static void setError(Exception e, string mensaje)
        {
            try { Trace.TraceError(mensaje + ": " + e.Message); }
            catch (Exception) { }
        }
    }
}
