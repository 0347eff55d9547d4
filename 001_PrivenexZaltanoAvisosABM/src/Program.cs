namespace Privenex.ZaltanoAvisos.ABM
{
    using System;
    using System.Configuration;
    using System.Windows.Forms;

    /// <summary>
    /// Starts the notice-text form. CSGLOBAL, the connection string the form's provider uses,
    /// is the CSGLOBAL connection string of the program's App.config.
    /// </summary>
    public static class Program
    {
        public static string CSGLOBAL = ConfigurationManager.ConnectionStrings["CSGLOBAL"] == null ? null : ConfigurationManager.ConnectionStrings["CSGLOBAL"].ConnectionString;

        [STAThread]
        public static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmAvisosTextosAlta());
        }
    }
}
