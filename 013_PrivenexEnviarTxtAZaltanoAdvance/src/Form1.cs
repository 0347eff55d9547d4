/*
 * Runs the whole job from the form's Load event. It reads a user id, a user name and a file path
 * from the command line, then uploads the file's bytes through ZaltanoAdvancedService while a
 * progress dialog covers the form. It then either lists the returned validation messages or opens
 * the portal auto-login URL in a browser. Any exception is logged and reported in a message box,
 * and the form closes after either path.
 */
using Privenex.ControlesPersonalisados;
using System;
using System.Diagnostics;
using System.Linq;
using System.Windows.Forms;

namespace Privenex.EnviarTxtAZaltanoAdvanced
{
    public partial class Form1 : Form
    {
        public Form1()
        {
            InitializeComponent();
        }

        private async void Form1_Load(object sender, EventArgs e)
        {
            try
            {
                string[] Args = Environment.GetCommandLineArgs();

                // Args[0] is the executable path, so the three values start at index 1; missing
                // arguments or a non-numeric id throw into the catch below.
                int UsuarioId = int.Parse(Args[1]);
                string NombreUsuario = Args[2];
                string Archivo = Args[3];

                // The whole file is read into memory first, and the upload task is already running
                // when it is handed to the dialog wrapper, which only awaits it.
                var errores = await this.EjecutarConProgressDialog("Enviando txt al Zaltano Advanced...",
                    ZaltanoAdvancedService.EnviarTxtAZaltanoAdvanced(UsuarioId, NombreUsuario, System.IO.File.ReadAllBytes(Archivo)));

                if (errores != null && errores.Any())
                {
                    MessageBoxConTextbox.Mostrar("Hubo errores de validación en el txt", String.Join("\r\n", errores), ""
                        , MessageBoxIcon.Exclamation);
                }
                else
                {
                    string url = ZaltanoAdvancedService.ObtenerUrlAutoLogin(NombreUsuario);
                    // Mono's shell execute opens no URL on Linux: xdg-open does it there.
                    if (Environment.OSVersion.Platform == PlatformID.Unix) Process.Start("xdg-open", url); else Process.Start(url);
                }
            }
            catch (Exception ex)
            {
                Program.Log.Fatal("Error fatal", ex);

                MessageBox.Show("Hubo un error al enviar el txt al Zaltano Advanced", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            this.Close();
        }
    }
}
