/*
 * Runs TemporalesWeb's Program.Main end to end against a ServidorTemporales serving a JSON file
 * and an INTERNOS database in SqlServerStandIn. A class fixture starts one database for all tests
 * and writes the data-access config. Each test's constructor empties TablaSistema and
 * descargas_ws, points UrlApiTemporales at its own server, reloads TablaSistema and resets
 * FormConexionAPI.Cancelar. Main is called through reflection while a WinForms Timer answers the
 * login window, and the tests check exit codes, the saved password and downloaded rows.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Biblioteca;
using Privenex.Tests;
using TemporalesApi;
using TemporalesWeb;
using Xunit;

// Biblioteca reads DamNet's INTERNOS once a process, so the tests share one database and each starts from empty tables.
public class BaseInternos : IDisposable
{
    public readonly SqlServerStandIn db = SqlServerStandIn.Start();
    /// <summary>
    /// Only an INTERNOS section is written, and it must exist before any test touches Biblioteca.
    /// </summary>
    public BaseInternos() { db.WriteDataAccessConfig("INTERNOS"); }
    public void Dispose() => db.Dispose();
}

public class TemporalesWebTests : IClassFixture<BaseInternos>, IDisposable
{
    private readonly SqlServerStandIn db;
    /// <summary>
    /// Each test instance gets its own server, disposed in Dispose.
    /// </summary>
    private readonly ServidorTemporales api = new ServidorTemporales("datos-ejemplo.json");

    public TemporalesWebTests(BaseInternos b)
    {
        db = b.db;
        db.Execute("DELETE FROM TablaSistema; DELETE FROM descargas_ws");
        Biblioteca.Properties.Settings.Default["UrlApiTemporales"] = api.Url;
        // Reloaded after the delete so no password saved by an earlier test remains in the list.
        TablaSistema.ActualizarLista();
        // Cancelar is static, so a cancelled login would otherwise carry into the next test.
        FormConexionAPI.Cancelar = false;
    }

    public void Dispose() => api.Dispose();

    /// <summary>
    /// Main is private and static, hence the NonPublic | Static lookup; args is wrapped in an
    /// object array so it binds to Main's single string[] parameter.
    /// </summary>
    private static int Main(params string[] args) =>
        (int)typeof(Program).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { args });

    // Answers the login window, when it shows, with what the user would type (null: Cancelar).
    private static Timer Responder(string password, Action alMostrarse = null)
    {
        // A Forms Timer ticks through the message loop, so it fires while Main's login window is
        // showing.
        var reloj = new Timer { Interval = 100 };
        reloj.Tick += (s, e) =>
        {
            var form = Application.OpenForms.OfType<FormConexionAPI>().FirstOrDefault(f => f.Visible);
            if (form == null) return;
            // Stopped before acting so each timer answers the window at most once.
            reloj.Stop();
            alMostrarse?.Invoke();
            if (password == null) { ((Button)form.Controls["btnCancelar"]).PerformClick(); return; }
            form.Controls["txtPassword"].Text = password;
            ((Button)form.Controls["btnAceptar"]).PerformClick();
        };
        reloj.Start();
        return reloj;
    }

    [Fact]
    public void SinPasswordPideElLoginLoGuardaYDescargaLasCancelacionesQueUnaSegundaCorridaReemplaza()
    {
        using (Responder("secreto"))
            Assert.Equal(0, Main("juan", "I-100"));
        Assert.Equal("secreto", db.Scalar("SELECT Valor FROM TablaSistema WHERE Propiedad = 'temporaleswebPSW'"));
        Assert.Equal(3, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM descargas_ws WHERE interno = 'I-100'")));
        // The sample file gives three rows whose cantidad values sum to 15.
        Assert.Equal(15.0, Convert.ToDouble(db.Scalar("SELECT SUM(cantidad) FROM descargas_ws WHERE interno = 'I-100'")));

        bool pidio = false;
        using (Responder(null, () => pidio = true))
            Assert.Equal(0, Main("juan", "I-100"));
        // The saved password is reused, so the login window never appeared.
        Assert.False(pidio);
        // Still three rows, so the second download replaced the first instead of adding to it.
        Assert.Equal(3, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM descargas_ws WHERE interno = 'I-100'")));

        // A new download whose second product comes without its id fails to load: the rows already there stay.
        var datos = Newtonsoft.Json.Linq.JObject.Parse(System.IO.File.ReadAllText("datos-ejemplo.json"));
        datos["items"][1]["idProducto"] = null;
        System.IO.File.WriteAllText("datos-sin-producto.json", datos.ToString());
        using (var otra = new ServidorTemporales("datos-sin-producto.json"))
        {
            Biblioteca.Properties.Settings.Default["UrlApiTemporales"] = otra.Url;
            using (Responder(null))
                Assert.Equal(3, Main("juan", "I-100"));
        }
        Assert.Equal(15.0, Convert.ToDouble(db.Scalar("SELECT SUM(cantidad) FROM descargas_ws WHERE interno = 'I-100'")));
    }

    [Fact]
    public void SinPasswordYCancelarDevuelve3SinDescargar()
    {
        using (Responder(null))
            Assert.Equal(3, Main("juan", "I-100"));
        // Cancelling the login returns 3 and downloads nothing.
        Assert.Equal(0, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM descargas_ws")));
    }

    [Fact]
    public void SinInternoDevuelve4()
    {
        // A saved password avoids the login, so the missing interno argument alone gives 4.
        db.Execute("INSERT INTO TablaSistema (Propiedad, Valor) VALUES ('temporaleswebPSW', 'secreto')");
        TablaSistema.ActualizarLista();
        Assert.Equal(4, Main("juan"));
    }
}
