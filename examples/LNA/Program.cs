// Example host of LNA (SQL Server path): connects through DamNet, reloads the LNA tables from the
// text file given first on the command line (as examples/LNADA/datos.txt: FECHA, LNA, DJCP, DUMPING
// and EXCEPCION lines; others are skipped), flags the catalogue's articles and shows the progress.
// LNA's LeerDataAccess keeps a connection only for ACCESS and ORACLE_OLEDB entries, so the entity
// (second argument, LNA when left out) names the SQL Server with Tipo=ORACLE_OLEDB.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using LNA;
using LNA.LNA;

public static class Program
{
    public static int Main(string[] args)
    {
        LeerDataAccess.Conectar(args.Length > 1 ? args[1] : "LNA");
        if (LeerDataAccess.Connection == null || LeerDataAccess.tipoDeConexion != "ORACLE_OLEDB") return 1;
        SQL.connectionString = LeerDataAccess.Connection;
        var f = File.ReadAllLines(args[0]).Select(l => l.Split(';')).ToLookup(c => c[0]);
        var p = new Posiciones
        {
            LnaPosicionesRes = f["LNA"].Select(c => new LnaPosicionesRes5 { posicion = c[1], anexo = c[2] }).ToList(),
            Djcp = f["DJCP"].Select(c => new DJCP { ncm = c[1] }).ToList(),
            Dumping = f["DUMPING"].Select(c => new Dumping { posicion = c[1] }).ToList(),
            Excepciones = f["EXCEPCION"].Select(c => new Excepciones { nombre = c[1], observacion = c[2], excepcionID = c[3], posicion = c[4] }).ToList()
        };
        var pgb = new ProgressBar { Maximum = p.LnaPosicionesRes.Count + p.Djcp.Count + p.Dumping.Count + p.Excepciones.Count };
        var lbl = new Label();
        Action<string> ver = paso => Console.WriteLine(paso + ": " + lbl.Text + " (" + pgb.Value + "/" + pgb.Maximum + ")");

        if (SQL.tablaLNAPosicionesRes5()) { SQL.addComodin(); SQL.LimpiarTablaLnaPosicionesRes5(); }
        else SQL.crearTablaLNAPosicionesRes5();
        new SqlFactory().CargarLnaPosicionesRes5(p, ref pgb, ref lbl); ver("LNA");
        SQL.eliminarYcrearTablaDJCP();
        SqlFactory.insertar_NCM_DJCP(p, ref pgb, ref lbl); ver("DJCP");
        if (SQL.tablaNCM_DUMPING()) SQL.LimpiarTabla("NCM_DUMPING"); else SQL.crearTablaNCM_DUMPING();
        SqlFactory.insertar_NCM_DUMPING(p, ref pgb, ref lbl); ver("Dumping");
        if (SQL.tablaExcepcionesObservacionZaltano()) SQL.LimpiarTabla("ExcepcionesObservacionZaltano"); else SQL.crearTablaExcepcionesObservacionZaltano5();
        SqlFactory.insertar_ExcepcionesObservacionZaltano(p, ref pgb, ref lbl); ver("Excepciones");

        if (SQL.columnasLNAcatarticulos()) SQL.actualizarLNACatarticulos(); else SQL.crearColumnasLNAcatarticulos();
        if (!SQL.tablaFechaLNA()) SQL.crearTablaLNAPIFECHADEDATOS();
        else if (!SQL.columnaFechaCatarticulos()) SQL.crearColumnaFechaCatarticulos();
        SQL.LimpiarTabla("LNAPIFECHADEDATOS");
        SQL.retornarFechaLNA_BD(DateTime.ParseExact(f["FECHA"].First()[1], "yyyy-MM-dd", CultureInfo.InvariantCulture));
        SQL.retornarFechaLNACatalogos_BD(DateTime.Now);
        Console.WriteLine("Fecha de datos: " + SQL.getFechaLNA());
        return 0;
    }
}
