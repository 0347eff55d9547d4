using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using ClasificaWebService;
using Microsoft.Win32;
using Newtonsoft.Json.Linq;
using Privenex.Catalogos.Net;
using Privenex.Catalogos.Net.ReporteNCM;
using Privenex.Tests;
using Xunit;

public class CatalogosNetTests : IDisposable
{
    private readonly SqlServerStandIn db = SqlServerStandIn.Start();

    public CatalogosNetTests()
    {
        db.WriteDataAccessConfig("CATALOGOS");
    }

    public void Dispose() => db.Dispose();

    // The library's own settings (internal), as its App.config would give them.
    private static readonly ApplicationSettingsBase Settings = (ApplicationSettingsBase)typeof(Utils).Assembly
        .GetType("Privenex.Catalogos.Net.Properties.Settings").GetProperty("Default").GetValue(null);

    private void Posicion(string ncm, decimal die, decimal ganancias = 0)
    {
        // "8471.30.12" splits into '8471', '30' and '.12' for columns [001] to [003]; dii 0, dee
        // 1, te 3, re 2.5 and ri 1.5 are fixed, die and ganancias vary.
        var p = ncm.Split('.');
        db.Execute($"INSERT INTO ncm ([001], [002], [003], [004], dii, die, dee, te, re, ri, ganancias) VALUES ('{p[0]}', '{p[1]}', '.{p[2]}', 'Texto {ncm}', 0, {die}, 1, 3, 2.5, 1.5, {ganancias})");
    }

    [Fact]
    public void IngresoNcm_FiltraAlEscribirYDevuelveLaPosicionElegida()
    {
        Posicion("8471.30.12", 16);
        Posicion("8471.41.10", 16);
        Posicion("8517.12.31", 20);
        string filas = null, descripcion = null;
        // Set up before IngresoNcm, which shows the dialog modally and blocks until it closes.
        var reloj = new Timer { Interval = 100 };
        reloj.Tick += (s, e) =>
        {
            var form = Application.OpenForms.OfType<frmPosicionArancelaria>().FirstOrDefault(f => f.Visible);
            if (form == null) return;
            reloj.Stop();
            // Typing "8471" filters the grid to the two positions starting with it.
            form.Controls["txtBuscar"].Text = "8471";
            var grilla = (DataGridView)form.Controls["gridviewPosiciones"];
            filas = string.Join(",", grilla.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value));
            // Moving to the second row must show that row's description in txtDescripcion.
            grilla.CurrentCell = grilla.Rows[1].Cells[0];
            descripcion = form.Controls["txtDescripcion"].Text;
            // Enter goes through the grid's own KeyDown handler, which closes the dialog with OK
            // and the chosen position.
            typeof(frmPosicionArancelaria).GetMethod("gridviewPosiciones_KeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(form, new object[] { grilla, new KeyEventArgs(Keys.Enter) });
        };
        reloj.Start();
        Assert.Equal(DialogResult.OK, frmPosicionArancelaria.IngresoNcm("", out string ncm));
        Assert.Equal("8471.30.12,8471.41.10", filas);
        Assert.Equal("Texto 8471.41.10", descripcion);
        Assert.Equal("8471.41.10", ncm);
    }

    [Fact]
    public void ReportesNCM_DeLaBaseYDelWebServicePorLotesDanLasFilasDelCatalogo()
    {
        // 30 distinct NCMs: the web service is asked in batches of 25 and 5.
        var posiciones = new JArray();
        for (int i = 0; i < 30; i++)
        {
            // NCMs run from 8471.30.10 to 8471.30.39; die equals i, and only the last has
            // ganancias 6 and LNA Anexo II.
            string ncm = "8471.30." + (10 + i);
            Posicion(ncm, i, i == 29 ? 6 : 0);
            db.Execute($"INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, tieneLNA, anexoLNA) VALUES ('CAT1', 'A{i:00}', '{ncm}', {(i == 29 ? "1, 'Anexo II'" : "0, NULL")})");
            // The web-service data repeats the database values: DIE is i, every other rate 1.
            var aranceles = new JArray(new[] { "DII", "DIE", "DEE", "TE", "RE", "RI" }.Select(t => new JObject { ["Tipo"] = t, ["Valor"] = t == "DIE" ? i : 1 }));
            if (i == 29) aranceles.Add(new JObject { ["Tipo"] = "Ganancias", ["Valor"] = 6 });
            posiciones.Add(new JObject { ["Posicion"] = ncm, ["TieneLNA"] = i == 29, ["NombreLNA"] = i == 29 ? "Anexo II" : null, ["Aranceles"] = aranceles });
        }
        // A CAT2 article sharing 8471.30.10 must not show up in CAT1's report, so the count stays
        // 30.
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm) VALUES ('CAT2', 'B1', '8471.30.10')");
        string datos = Path.GetTempFileName();
        File.WriteAllText(datos, posiciones.ToString());

        var deLaBase = new ReporteNCMDBZaltanoFactory().Crear().generarReporteNcm("CAT1");
        Assert.Equal(30, deLaBase.Count);
        var ultima = deLaBase.Single(f => f.idArticulo == "A29");
        // For A29 the rates trace to die 29 extrazona, dii 0 intrazona, dee 1 export, te 3, re
        // 2.5, ri 1.5 and ganancias 6.
        Assert.Equal(("8471.30.39", 29m, 0m, 1m, 3m, 2.5m, 1.5m, 6m, true, "Anexo II"), (ultima.ncm, ultima.porcDerImpoExtrazona, ultima.porcDerImpoIntrazona, ultima.porcDerExpo, ultima.porcEstadistica, ultima.porcReintegroExtrazona, ultima.porcReintegroIntrazona, ultima.porcGanancias, ultima.tieneLna, ultima.anexoLna));

        using (var ws = new ServidorClasifica(datos))
        {
            // Set before the factory builds the report so it calls the local service.
            Settings["UrlClasificaWebService"] = ws.Url;
            var delWebService = new ReporteNCMWebServiceFactory().Crear().generarReporteNcm("CAT1");
            Assert.Equal(deLaBase.Select(f => f.idArticulo), delWebService.Select(f => f.idArticulo));
            // DIE values 0 to 29 in order show the batched answers keep the catalogue's article
            // order.
            Assert.Equal(Enumerable.Range(0, 30).Select(i => (decimal)i), delWebService.Select(f => f.porcDerImpoExtrazona));
            ultima = delWebService.Last();
            Assert.Equal((6m, true, "Anexo II"), (ultima.porcGanancias, ultima.tieneLna, ultima.anexoLna));
        }
        File.Delete(datos);
    }

    private static void Servir(string contenido, Action<string> conUrl)
    {
        // Binding to port 0 gets a free port from the OS; the listener is stopped so HttpListener
        // can take it.
        var libre = new TcpListener(IPAddress.Loopback, 0);
        libre.Start();
        string url = "http://127.0.0.1:" + ((IPEndPoint)libre.LocalEndpoint).Port + "/VersionApp.xml";
        libre.Stop();
        using (var http = new HttpListener())
        {
            http.Prefixes.Add(url.Replace("VersionApp.xml", ""));
            http.Start();
            // Answers one request with the content as UTF-8 and closes the response.
            http.BeginGetContext(ar =>
            {
                var ctx = http.EndGetContext(ar);
                var bytes = Encoding.UTF8.GetBytes(contenido);
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
                ctx.Response.Close();
            }, null);
            // The listener stays open while conUrl runs and is disposed afterwards.
            conUrl(url);
        }
    }

    [Fact]
    public void EstaActualizado_ComparaLaVersionPublicadaConLaDelRegistro()
    {
        const string clave = @"HKEY_LOCAL_MACHINE\SOFTWARE\Privenex 2000\Zaltano";
        Registry.SetValue(clave, "version", "7");
        bool? igual = null, menor = null, sinRegistro = null;
        // The text before "</>" is the published version: "7" equals the registry's 7 (true), "8"
        // is newer (false), and once the key is deleted the check gives false.
        Servir("7</>", url => { Settings["UrlVersionApp"] = url; igual = Utils.EstaActualizado(); });
        Servir("8</>notas", url => { Settings["UrlVersionApp"] = url; menor = Utils.EstaActualizado(); });
        Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\Privenex 2000\Zaltano");
        Servir("1</>", url => { Settings["UrlVersionApp"] = url; sinRegistro = Utils.EstaActualizado(); });
        Assert.Equal((true, false, false), (igual.Value, menor.Value, sinRegistro.Value));
    }

    [Fact]
    public void EncodeArguments_ComillasParaEspaciosYBarrasAntesDeComillas()
    {
        // Arguments with spaces are quoted, an embedded quote gets a backslash, and a trailing
        // backslash is doubled before the closing quote; no arguments give an empty string.
        Assert.Equal("\"a b\" x\\\"y simple \"c:\\dir x\\\\\"", CmdHelper.EncodeArguments("a b", "x\"y", "simple", "c:\\dir x\\"));
        Assert.Equal("", CmdHelper.EncodeArguments());
    }
}
