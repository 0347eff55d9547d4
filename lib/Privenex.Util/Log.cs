/*
 * Writes each log entry as one line on standard error: the local time, the level and the message,
 * with the exception's text on the next line when one is given. MyLog is a single shared instance
 * whose Error forwards to Logger.
 */
using System;

namespace Privenex.Util.Log
{
    /// <summary>The program's log: each entry goes to standard error with its level and time.</summary>
    public static class Logger
    {
        public static void Error(string mensaje) { Escribir("ERROR", mensaje, null); }
        public static void Error(string mensaje, Exception e) { Escribir("ERROR", mensaje, e); }
        public static void Fatal(string mensaje, Exception e) { Escribir("FATAL", mensaje, e); }

        internal static void Escribir(string nivel, string mensaje, Exception e)
        {
            // The "s" format gives the sortable pattern yyyy-MM-ddTHH:mm:ss, with no time zone.
            Console.Error.WriteLine("{0:s} {1} {2}{3}", DateTime.Now, nivel, mensaje, e == null ? "" : Environment.NewLine + e);
        }
    }

    public class MyLog
    {
        private static readonly MyLog _log = new MyLog();

        public static MyLog getLog() { return _log; }

        public void Error(string mensaje) { Logger.Error(mensaje); }
    }
}
