/*
 * Runs the EnviarTxtAZaltanoAdvanced program end to end inside the test process against a
 * ServidorDespachos instance, then reads its results from disk and from the log. The static
 * constructor sets up state that every test shares: it points the program's settings at that
 * server, puts a recording xdg-open first on PATH and sends log4net output to a memory appender.
 * Ejecutar runs Program.Main, and a UI timer inspects and closes the first dialog the program
 * shows.
 */
using System;
using System.Configuration;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DespachosApi;
using log4net.Appender;
using Privenex.ControlesPersonalisados;
using Privenex.EnviarTxtAZaltanoAdvanced;
using Xunit;

public class EnviarTxtTests
{
    private static readonly ServidorDespachos api = new ServidorDespachos(0, "juan");
    private static readonly string carpeta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "enviartxt-" + Guid.NewGuid().ToString("N"))).FullName;
    private static readonly string abierto = Path.Combine(carpeta, "abierto.txt");
    private static readonly MemoryAppender log = new MemoryAppender();

    // The program reads its arguments from the process's command line: set them as the runtime keeps them.
    [DllImport("__Internal")]
    private static extern int mono_runtime_set_main_args(int argc, string[] argv);

    static EnviarTxtTests()
    {
        // The Settings class is reached by reflection, and its Default values are set before any
        // test runs, so the program calls the server created above.
        var settings = (ApplicationSettingsBase)typeof(Program).Assembly.GetType("Privenex.EnviarTxtAZaltanoAdvanced.Properties.Settings").GetProperty("Default").GetValue(null);
        settings["UrlApiDespachos"] = api.Url;
        settings["UrlPortalDespachos"] = api.Url + "/portal";
        // A browser that only notes the URL it was asked to open.
        File.WriteAllText(Path.Combine(carpeta, "xdg-open"), "#!/bin/sh\necho \"$1\" > '" + abierto + "'\n");
        // The script needs the execute bit before the shell will run it; WaitForExit ensures the
        // bit is set before any test starts.
        Process.Start("chmod", "+x " + Path.Combine(carpeta, "xdg-open")).WaitForExit();
        // Prepending the folder makes this script the first xdg-open found on PATH.
        Environment.SetEnvironmentVariable("PATH", carpeta + ":" + Environment.GetEnvironmentVariable("PATH"));
        log4net.Config.BasicConfigurator.Configure(log);
    }

    // Runs the program as "exe 7 usuario file.txt"; the first dialog it shows (other than its progress) goes to alDialogo and is closed.
    private static void Ejecutar(string usuario, string contenido, Action<Form> alDialogo = null)
    {
        var txt = Path.Combine(carpeta, "despacho.txt");
        File.WriteAllText(txt, contenido);
        mono_runtime_set_main_args(4, new[] { "Privenex.EnviarTxtAZaltanoAdvanced.exe", "7", usuario, txt });
        Exception fallo = null;
        // A Windows Forms timer ticks on the UI thread inside the message loop that Program.Main
        // runs, so it can inspect open forms while Main has not returned.
        var reloj = new Timer { Interval = 100 };
        reloj.Tick += (s, e) =>
        {
            // The program's main form and its progress dialog are skipped, so only another visible
            // form counts as the dialog.
            var dialogo = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Visible && !(f is Form1) && !(f is ProgressDialog));
            if (dialogo == null) return;
            reloj.Stop();
            // An assertion thrown inside the tick would surface within the message loop. It is
            // kept here and rethrown once Main returns.
            try { alDialogo?.Invoke(dialogo); } catch (Exception ex) { fallo = ex; }
            dialogo.Close();
        };
        reloj.Start();
        Program.Main();
        reloj.Dispose();
        if (fallo != null) throw fallo;
    }

    [Fact]
    public void UnTxtConLineasSeSubeYSeAbreElPortalConAutoLogin()
    {
        // Output from earlier runs is removed first, so the asserts see only this run's upload and
        // opened URL; any dialog fails the test.
        File.Delete(abierto);
        if (Directory.Exists(api.CarpetaRecibidos)) Directory.Delete(api.CarpetaRecibidos, true);
        Ejecutar("juan", "LINEA1;A\r\nLINEA2;B\r\n", f => Assert.Fail("no debe mostrarse " + f.Text));

        Assert.Contains(Directory.GetFiles(api.CarpetaRecibidos), r => File.ReadAllText(r) == "LINEA1;A\r\nLINEA2;B\r\n");
        // Trim drops the newline that the script's echo adds.
        Assert.Equal(ZaltanoAdvancedService.ObtenerUrlAutoLogin("juan"), File.ReadAllText(abierto).Trim());
        Assert.StartsWith(api.Url + "/portal?Login=", File.ReadAllText(abierto));
    }

    [Fact]
    public void UnTxtVacioMuestraElErrorQueDevuelveLaApi()
    {
        string mensaje = null, texto = null;
        Ejecutar("juan", "", f => { mensaje = f.Controls["lblMensaje"].Text; texto = f.Controls["txtTexto"].Text; });

        Assert.Equal("Hubo errores de validación en el txt", mensaje);
        Assert.Equal("El archivo esta vacio", texto);
    }

    [Fact]
    public void UnaAutorizacionRechazadaQuedaEnElLogYSeAvisa()
    {
        string aviso = null;
        // The server does not accept this user, so the test expects an "Error" dialog and a Fatal
        // log event whose exception mentions 401.
        Ejecutar("intruso", "LINEA1;A\r\n", f => aviso = f.Text);

        Assert.Equal("Error", aviso);
        var fatal = log.GetEvents().Last(e => e.Level == log4net.Core.Level.Fatal);
        Assert.Equal("Error fatal", fatal.RenderedMessage);
        Assert.Contains("401", fatal.ExceptionObject.Message);
    }
}
