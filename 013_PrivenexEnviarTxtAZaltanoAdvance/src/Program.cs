/*
 * Starts the desktop application: log4net reads its configuration before the first form opens,
 * then Form1 runs on the STA thread until it closes.
 */
using System;
using System.Windows.Forms;
using log4net;

namespace Privenex.EnviarTxtAZaltanoAdvanced
{
    public static class Program
    {
        public static readonly ILog Log = LogManager.GetLogger(typeof(Program));

        /// <summary>Arguments: user id, user name, the txt file to send.</summary>
        [STAThread]
        public static void Main()
        {
            log4net.Config.XmlConfigurator.Configure();
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new Form1());
        }
    }
}
