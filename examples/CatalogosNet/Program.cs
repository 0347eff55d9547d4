// Example for Privenex.Catalogos.Net, doing the host's part: pick an NCM with IngresoNcm (the ncm table of the
// CATALOGOS entity in dataaccessconfig.ini), then print the NCM report of a catalogue from the database and from
// the Clasifica web service (UrlClasificaWebService in App.config).
// Run: CatalogosNet.exe idCatalogo [ncmInicial]
using System;
using System.Windows.Forms;
using Privenex.Catalogos.Net;
using Privenex.Catalogos.Net.ReporteNCM;

static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        string ncm;
        DialogResult r = frmPosicionArancelaria.IngresoNcm(args.Length > 1 ? args[1] : "", out ncm);
        Console.WriteLine("NCM elegido: " + ncm + " (" + r + ")");
        foreach (IReporteNCMFactory fabrica in new IReporteNCMFactory[] { new ReporteNCMDBZaltanoFactory(), new ReporteNCMWebServiceFactory() })
        {
            Console.WriteLine("Reporte NCM del catalogo " + args[0] + " (" + fabrica.GetType().Name + "):");
            Console.WriteLine("articulo\tncm\tDII\tDIE\tDEE\tTE\tRE\tRI\tGanancias\tLNA");
            foreach (var f in fabrica.Crear().generarReporteNcm(args[0]))
                Console.WriteLine(string.Join("\t", f.idArticulo, f.ncm, f.porcDerImpoIntrazona, f.porcDerImpoExtrazona, f.porcDerExpo, f.porcEstadistica, f.porcReintegroExtrazona, f.porcReintegroIntrazona, f.porcGanancias, f.tieneLna ? f.anexoLna : "-"));
        }
    }
}
