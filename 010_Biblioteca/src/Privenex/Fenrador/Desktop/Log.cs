/*
 * Appends each message as a line "timestamp - message" to a per-day text file in a Log folder
 * under the application base directory. The folder is created when it is missing, and the file is
 * opened and closed on every call.
 */
using System;

namespace Privenex.Fenrador.Desktop
{
    public static class Log
    {

        static private string Path = AppDomain.CurrentDomain.BaseDirectory + "\\Log";

        public static void Add(string sLog)
        {
            CreateDirectory();
            string sNameFile= GetNameFile();
            string sReturn = DateTime.Now.ToString() + " - " + sLog + Environment.NewLine;
            var sw = new System.IO.StreamWriter(Path+"/"+sNameFile,true);
            sw.Write(sReturn);
            sw.Close();
        }

        private static string GetNameFile()
        {
            // Year, month and day are not zero-padded, so single-digit months and days give
            // shorter file names.
            return "Log_Vendor.TemporalesWeb._"+DateTime.Now.Year.ToString()+"_"+ DateTime.Now.Month.ToString()+"_"+ DateTime.Now.Day.ToString()+".txt";
        }

        private static void CreateDirectory()
        {
            try
            {
                if (!System.IO.Directory.Exists(Path))
                    System.IO.Directory.CreateDirectory(Path);
            }
            catch (System.IO.DirectoryNotFoundException ex)
            {
                throw new Exception(ex.Message);
            }
        }
    }

}
