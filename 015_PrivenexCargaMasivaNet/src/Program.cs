/*
 * Starts the Windows Forms application only after a COM component, created by ProgID and called
 * through late binding, reports a valid license. A true result opens the main form, false exits.
 * Any exception on the way is logged and shown to the user, then the application exits.
 */
using System;
using System.Windows.Forms;
using Privenex.Util.Log;

namespace Privenex.CargaMasiva.Net
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            try
            {
                bool blnLicencia;
                Type objClassType = Type.GetTypeFromProgID("alphadll2.cls_main");
                object objObjeto = Activator.CreateInstance(objClassType);

                blnLicencia = (bool)objClassType.InvokeMember("csys_validate", 
                    System.Reflection.BindingFlags.InvokeMethod, 
                    null, objObjeto, new object[] { "2" });

                if (blnLicencia == false)
                {
                    // No message loop is running yet, so Main simply returns and the process ends
                    // without showing any form.
                    Application.Exit();
                }
                else
                Application.Run(new frmMain());
            }
            catch (Exception ex)
            {
                Logger.Error("program, Error en licencia.\n" + ex.Message + "\n" + ex.StackTrace.ToString());
                MessageBox.Show("Error en licencia, por favor ejecute el aplicativo de licencia.", "Error");
                Application.Exit();
            }
        }
    }
}
