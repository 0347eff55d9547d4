using System;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using LNA;
using Privenex.Tests;
using Xunit;

public class LNATests : IDisposable
{
    private readonly SqlServerStandIn db = SqlServerStandIn.Start();

    public LNATests()
    {
        // LNA's LeerDataAccess keeps the connection of an ORACLE_OLEDB entry for its SQL Server path.
        string ini = Path.GetTempFileName();
        File.WriteAllText(ini, "[LNA]\nTipo=ORACLE_OLEDB\nConnectionString=" + db.ConnectionString + "\n");
        // The variable is process-wide, so it points the program at this instance's temp file for
        // every later call in the process.
        Environment.SetEnvironmentVariable("PRIVENEX_DATAACCESSCONFIG", ini);
        // A1's NCM is in the reloaded LNA list and starts with anexo 'X', so the tests can see 'X'
        // move to anexoLNAanterior; A2 starts with no anexo.
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, anexoLNA) VALUES ('C1', 'A1', '8471.30.12', 'X')");
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, anexoLNA) VALUES ('C1', 'A2', '0101.21.00', NULL)");
    }

    public void Dispose() => db.Dispose();

    // The first row's values, joined by '|'.
    private string Fila(string sql)
    {
        using (var cn = new SqlConnection(db.ConnectionString))
        using (var cmd = new SqlCommand(sql, cn))
        {
            cn.Open();
            using (var r = cmd.ExecuteReader())
            {
                // No rows gives null; a DBNull column becomes an empty string, so "0||" reads as 0
                // followed by two nulls.
                if (!r.Read()) return null;
                var v = new object[r.FieldCount];
                r.GetValues(v);
                // Invariant culture keeps decimals and dates in the same format whatever the
                // machine's culture.
                return string.Join("|", Array.ConvertAll(v, x => Convert.ToString(x, CultureInfo.InvariantCulture)));
            }
        }
    }

    /// <summary>
    /// Returns Main's exit code; the file path is the program's only argument.
    /// </summary>
    private static int Recargar(params string[] lineas)
    {
        string archivo = Path.GetTempFileName();
        File.WriteAllLines(archivo, lineas);
        return Program.Main(new[] { archivo });
    }

    [Fact]
    public void RecargaLasTablasDelArchivoMarcaLosArticulosYGuardaLaFecha()
    {
        // Each line starts with its record kind: FECHA date, LNA position and anexo, DJCP and
        // DUMPING position, EXCEPCION name, text, id and position.
        Assert.Equal(0, Recargar("FECHA;2026-12-01", "LNA;8471.30.12;A", "LNA;8516.40.00;B", "DJCP;6403.99.90",
            "DUMPING;7318.15.00", "EXCEPCION;Obs 05131;Salvo repuestos;1;8471.30.12"));

        Assert.Equal("2|0", Fila("SELECT COUNT(*), MAX(comodin) FROM LNAPosicionesRes5"));
        Assert.Equal("6403.99.90", Fila("SELECT NCM FROM DJCP"));
        Assert.Equal("7318.15.00", Fila("SELECT NCM FROM NCM_DUMPING"));
        Assert.Equal("Obs 05131|Salvo repuestos|1", Fila("SELECT NombreObservacion, ExcepcionObservacion, ExcepcionID FROM ExcepcionesObservacionZaltano WHERE Posicion = '8471.30.12'"));
        // A1's NCM 8471.30.12 is listed with anexo A, so it gets tieneLNA 1 and keeps its old 'X'
        // as the previous anexo; A2's NCM is not listed, so both anexos are empty.
        Assert.Equal("1|A|X", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A1'"));
        Assert.Equal("0||", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A2'"));
        Assert.Equal(new DateTime(2026, 12, 1), DateTime.Parse(SQL.getFechaLNA()));
    }

    [Fact]
    public void OtraRecargaGuardaLasFilasAgregadasAManoYElAnexoAnterior()
    {
        Recargar("FECHA;2026-12-01", "LNA;8471.30.12;A", "DUMPING;7318.15.00", "DUMPING;7318.16.00");
        // comodin 1 marks a row added by hand; the next reload must keep it while replacing the
        // rows from the file.
        db.Execute("INSERT INTO LNAPosicionesRes5 (posicion, anexo, comodin) VALUES ('0101.21.00', 'C', 1)");
        Recargar("FECHA;2026-12-15", "LNA;8516.40.00;B", "DUMPING;7318.16.00");

        // 8471.30.12 from the first file is gone, the hand-added 0101.21.00 stays and 8516.40.00
        // is new, giving 2 rows.
        Assert.Equal("2|0101.21.00|8516.40.00", Fila("SELECT COUNT(*), MIN(posicion), MAX(posicion) FROM LNAPosicionesRes5"));
        Assert.Equal("1|7318.16.00", Fila("SELECT COUNT(*), MAX(NCM) FROM NCM_DUMPING"));
        // A1 leaves the list, so its anexo A becomes the previous one; A2 now matches the
        // hand-added row with anexo C.
        Assert.Equal("0||A", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A1'"));
        Assert.Equal("1|C|", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A2'"));
        Assert.Equal(new DateTime(2026, 12, 15), DateTime.Parse(SQL.getFechaLNA()));
    }
}
