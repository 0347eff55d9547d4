/*
 * Tests exporting internos from the database to a zip file and importing them back, run through
 * Program.Main with "exportar" or "importar". All tests share one database from BaseInternos.
 * xUnit builds a new test class for each test, so the constructor empties the five tables and
 * loads three internos with rows in each. Filas turns a table into sorted text, so a test can
 * compare the database before and after a round trip.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using System.Linq;
using ICSharpCode.SharpZipLib.Zip;
using Privenex.LibImportarInternosZaltano;
using Privenex.Tests;
using Xunit;

// DA reads DamNet's INTERNOS once a process, so the tests share one database and each starts from its own rows.
public class BaseInternos : IDisposable
{
    public readonly SqlServerStandIn db = SqlServerStandIn.Start();
    public BaseInternos() { db.WriteDataAccessConfig("INTERNOS"); }
    public void Dispose() => db.Dispose();
}

public class ImportarInternosTests : IClassFixture<BaseInternos>
{
    private static readonly string[] Tablas = { "caratula", "subitems", "FACTURAS", "prorrateo", "descargas" };
    private readonly SqlServerStandIn db;
    /// <summary>
    /// GetTempFileName creates an empty file, which the tests that export or build a zip then
    /// overwrite.
    /// </summary>
    private readonly string zip = Path.GetTempFileName();

    public ImportarInternosTests(BaseInternos b)
    {
        db = b.db;
        foreach (string t in Tablas) db.Execute("DELETE FROM " + t);
        foreach (string i in new[] { "I-1", "I-2", "I-3" })
        {
            // The day of fechaalta is 4 * (digit - 1) + 1, so I-1 gets day 1, I-2 day 5 and I-3
            // day 9 of the same month.
            db.Execute($"INSERT INTO caratula (interno, idsubreg, factura7, fechaalta) VALUES ('{i}', 'IC04', 'Cliente {i}', '2026-12-0{4 * (i[2] - '1') + 1} 12:00:00')");
            db.Execute($"INSERT INTO subitems (interno, idarticulo, ncm) VALUES ('{i}', 'A1', '8471.30.12')");
            db.Execute($"INSERT INTO subitems (interno, idarticulo, ncm) VALUES ('{i}', 'A2', '8516.40.00')");
            db.Execute($"INSERT INTO FACTURAS (interno, factura) VALUES ('{i}', 'F-{i}')");
            db.Execute($"INSERT INTO prorrateo (interno, concepto, importe) VALUES ('{i}', 'Flete', 12.50)");
            db.Execute($"INSERT INTO descargas (interno, dit, item, cantidad) VALUES ('{i}', 'D-{i}', '1', 3)");
        }
    }

    // Every row of the table, ordered, one line each with its values joined by '|' (subitems without its identity).
    private string Filas(string tabla)
    {
        using (var cn = new SqlConnection(db.ConnectionString))
        using (var cmd = new SqlCommand("SELECT * FROM " + tabla, cn))
        {
            cn.Open();
            using (var r = cmd.ExecuteReader())
            {
                var filas = new System.Collections.Generic.List<string>();
                while (r.Read())
                    filas.Add(string.Join("|", Enumerable.Range(0, r.FieldCount).Where(c => r.GetName(c) != "id")
                        .Select(c => Convert.ToString(r.GetValue(c), CultureInfo.InvariantCulture))));
                // Sorting makes the result independent of the order in which the server returns
                // rows.
                return string.Join("\n", filas.OrderBy(f => f));
            }
        }
    }

    [Fact]
    public void ExportaDosInternosYLosImportaEnUnaBaseVaciaConTodasSusFilas()
    {
        // Rows of I-3 are dropped from the expectation by their leading value, because only I-1
        // and I-2 are exported.
        var antes = Tablas.Select(t => string.Join("\n", Filas(t).Split('\n').Where(f => !f.StartsWith("I-3")))).ToArray();
        Assert.Equal(0, Program.Main(new[] { "exportar", zip, "I-1", "I-2" }));
        foreach (string t in Tablas) db.Execute("DELETE FROM " + t);

        Assert.Equal(0, Program.Main(new[] { "importar", zip }));

        Assert.Equal(antes, Tablas.Select(Filas).ToArray());
    }

    [Fact]
    public void ImportarUnInternoQueExisteLoReemplaza()
    {
        Program.Main(new[] { "exportar", zip, "I-1" });
        string antes = string.Join("\n", Tablas.Select(Filas));
        db.Execute("UPDATE caratula SET factura7 = 'Otro' WHERE interno = 'I-1'");
        db.Execute("INSERT INTO subitems (interno, idarticulo, ncm) VALUES ('I-1', 'A9', '0101.21.00')");
        db.Execute("DELETE FROM FACTURAS WHERE interno = 'I-1'");
        Assert.True(DA.ExisteInterno("I-1"));

        Program.Main(new[] { "importar", zip });

        // Matching the snapshot shows that import replaced all of I-1's rows. The changed factura7
        // is restored, the extra subitem is gone and the deleted factura is back.
        Assert.Equal(antes, string.Join("\n", Tablas.Select(Filas)));
    }

    [Fact]
    public void ListaLosInternosPorClienteYFecha()
    {
        Assert.Equal(new[] { "I-2" }, DA.SeleccionarInternosZaltanoParaSeleccion(false, "", DateTime.Today, DateTime.Today, "Cliente I-2").Select(f => f.Interno));
        // With true, the range from day 1 to day 6 keeps I-1 (day 1) and I-2 (day 5) and leaves
        // out I-3 (day 9).
        Assert.Equal(new[] { "I-1", "I-2" }, DA.SeleccionarInternosZaltanoParaSeleccion(true, "", new DateTime(2026, 12, 1), new DateTime(2026, 12, 6), "").Select(f => f.Interno));
    }

    [Fact]
    public void UnZipSinContenidoXmlSeRechaza()
    {
        using (var s = new ZipOutputStream(File.Create(zip)))
        {
            s.PutNextEntry(new ZipEntry("otro.xml"));
            s.Write(new byte[] { 60, 97, 47, 62 }, 0, 4);
        }
        Assert.Throws<ArgumentException>(() => Zip.CargarDataSet(zip));
    }
}
