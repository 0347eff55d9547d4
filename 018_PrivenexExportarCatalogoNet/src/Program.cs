/*
 * Runs the main form only after a COM licensing check returns true. If the check returns false,
 * the program quits silently; if any step throws, it logs the error, asks the user to run the
 * licensing tool, and exits.
 */
using System;
using System.Windows.Forms;
using System.Reflection;
using DevExpress.XtraEditors;
using Privenex.CargaMasiva.Net.DAL;

namespace Privenex.ExportarCatalogo.Net
{
    static class Program
    {
        /// <summary>
        /// Punto de entrada principal para la aplicación.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);


            try
            {
                {

                    // If the ProgID is not registered this returns null, so CreateInstance throws
                    // and the catch block below handles it.
                    Type oType = Type.GetTypeFromProgID("alphadll2.cls_main");
                    object oObj = Activator.CreateInstance(oType);

                    Object[] oParams = new Object[] { "2" };
                    // The late-bound call must return a boolean; any other return type makes the
                    // cast throw.
                    Boolean Result = (Boolean)oType.InvokeMember("csys_validate",
                        System.Reflection.BindingFlags.InvokeMethod,
                        null, oObj, oParams);
                    // On false no message loop has started, so Exit does nothing and Main just
                    // returns.
                    if (!Result)
                        Application.Exit();
                    else
                        Application.Run(new frmMain( ));
                }
            }
            catch (Exception ex)
            {
                Privenex.Util.Log.Logger.Error("program, Error en licencia.\n" + ex.Message + "\n" + ex.StackTrace.ToString());
                MessageBox.Show("Error en licencia, por favor ejecute el aplicativo de licencia.", "Error");
                Application.Exit();
            }
        }
    }
}
