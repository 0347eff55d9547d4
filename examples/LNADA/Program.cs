// Example host of LNADA (SQL Server path): connects through DamNet, reloads the LNA tables from the
// text file given first on the command line, flags the catalogue's articles and shows the progress.
// Lines of the file, fields split by ';':
//   FECHA;yyyy-MM-dd   LNA;posicion;anexo   DJCP;posicion   DUMPING;posicion   SEGURIDAD;id;posicion
//   EXCEPCION;nombre;observacion;id;posicion
//   CRITERIO;id;valor;unidad;idNorma;norma;grupo;idPais;pais;idPosicion;posicion
// The second argument names the dataaccessconfig.ini entity (CATALOGOS when left out).
using System;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using LNADA;
using LNADA.DA.SQLServer;
using LNADA.Entidades;
using Fechas = LNADA.DA.SQlServer.LNAPIFechaDeDatos;

/// <summary>
/// Runs the loaders in the order of the file's kinds. Each loader gets the parsed objects of its
/// kind and leaves its result in the shared Label lbl, which ver prints after each step. The
/// criterio step also fills three more labels. The last steps add or update the article columns and
/// store the data date from the FECHA line together with the load time.
/// </summary>
public static class Program
{
    public static int Main(string[] args)
    {
        // true sends trace output to the error stream, so the loaders' traces show apart from the
        // step lines.
        Trace.Listeners.Add(new ConsoleTraceListener(true));
        LeerDataAccess.Conectar(args.Length > 1 ? args[1] : "CATALOGOS");
        if (LeerDataAccess.Connection == null) return 1;
        // Lines are grouped by their first field, so a kind missing from the file gives an empty
        // list. FECHA must be present, because First below throws without it.
        var f = File.ReadAllLines(args[0]).Select(l => l.Split(';')).ToLookup(c => c[0]);
        var lbl = new Label();
        Label paises = new Label(), ncm = new Label(), normas = new Label();
        Action<string> ver = paso => Console.WriteLine(paso + ": " + lbl.Text);

        new LNAPosicionesRes5DA().CargarLnaPosicionesRes5(f["LNA"].Select(c => new LNAPosicionesRes5 { Posicion = c[1], Anexo = c[2] }).ToList(), ref lbl); ver("LNA");
        new DJCPDA().insertar_NCM_DJCP(f["DJCP"].Select(c => new DJCP { Posicion = c[1] }).ToList(), ref lbl); ver("DJCP");
        new NCMDUMPINGDA().insertar_NCM_DUMPING(f["DUMPING"].Select(c => new Dumping { Posicion = c[1] }).ToList(), ref lbl); ver("Dumping");
        new ExcepcionesObservacionZaltanoDA().insertar_ExcepcionesObservacionZaltano(f["EXCEPCION"].Select(c =>
            new Excepciones { Nombre = c[1], Observacion = c[2], ExcepcionID = c[3], Posicion = c[4] }).ToList(), ref lbl); ver("Excepciones");
        new SeguridadElectricaDA().insertarPosicionesConSeguridadElectrica(new SeguridadElectrica { ListPosiciones =
            f["SEGURIDAD"].Select(c => new Posiciones { Id = int.Parse(c[1]), Posicion = c[2] }).ToList() }, ref lbl); ver("Seguridad electrica");
        // Cleared before the criterio step, whose text is printed together with the three extra
        // labels.
        lbl.Text = "";
        new ValoresCriterioDA().insertar_ValoresCriterio(f["CRITERIO"].Select(c => new ValorCriterioReferenciaView
        {
            ID = int.Parse(c[1]), Valor = float.Parse(c[2], CultureInfo.InvariantCulture), Unidad = c[3],
            Norma = new ClaveValor(int.Parse(c[4]), c[5]),
            Grupos = { new GrupoView { Numero = int.Parse(c[6]), Paises = { new ClaveValor(int.Parse(c[7]), c[8]) } } },
            Posiciones = { new ClaveValor(int.Parse(c[9]), c[10]) }
        }).ToList(), ref lbl, ref paises, ref ncm, ref normas);
        Console.WriteLine("Criterios: " + string.Join(", ", lbl.Text, paises.Text, ncm.Text, normas.Text));

        var articulos = new LNACatarticulosDA();
        if (articulos.columnasLNAcatarticulos()) articulos.actualizarLNACatarticulos();
        else articulos.crearColumnasLNAcatarticulos();
        var fechas = new Fechas();
        // The date table and column are created here without any existence check, before the two
        // dates are written.
        fechas.CrearTablaLNAPIfechaDeDatos();
        articulos.crearColumnaFechaCatarticulos();
        fechas.retornarFechaLNA_BD(DateTime.ParseExact(f["FECHA"].First()[1], "yyyy-MM-dd", CultureInfo.InvariantCulture));
        fechas.retornarFechaLNACatalogos_BD(DateTime.Now);
        // getFechaLNA may give null, which prints as an empty date.
        Console.WriteLine("Fecha de datos: " + fechas.getFechaLNA()?.ToString("yyyy-MM-dd"));
        return 0;
    }
}
