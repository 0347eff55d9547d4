using System;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using Privenex.Tests;
using Xunit;

public class LNADATests : IDisposable
{
    private readonly SqlServerStandIn db = SqlServerStandIn.Start();

    public LNADATests()
    {
        db.WriteDataAccessConfig("CATALOGOS");
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, anexoLNA) VALUES ('C1', 'A1', '8471.30.12', 'X')");
        // Both articles start with an anexo, so the reload tests can check which keep it, which
        // lose it and what lands in anexoLNAanterior.
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, anexoLNA) VALUES ('C1', 'A2', '0101.21.00', 'Z')");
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
                // Returns null when there is no row; a null column becomes an empty string, so
                // "0||" is 0 and two nulls.
                if (!r.Read()) return null;
                var v = new object[r.FieldCount];
                r.GetValues(v);
                // Invariant culture so 12.5 reads back as "12.5" on any machine culture.
                return string.Join("|", Array.ConvertAll(v, x => Convert.ToString(x, CultureInfo.InvariantCulture)));
            }
        }
    }

    private static int Recargar(params string[] lineas)
    {
        string archivo = Path.GetTempFileName();
        File.WriteAllLines(archivo, lineas);
        // The returned value is Main's exit code; the temp file path is the only argument.
        return Program.Main(new[] { archivo });
    }

    [Fact]
    public void RecargaLasTablasDelArchivoMarcaLosArticulosYGuardaLaFecha()
    {
        // Besides the LNA kinds, SEGURIDAD gives an id and a position, and CRITERIO fills a
        // criterion, its norm, its country group and its position, as the joins below read back.
        Assert.Equal(0, Recargar("FECHA;2026-12-01", "LNA;8471.30.12;A", "LNA;8516.40.00;B", "DJCP;6403.99.90", "DUMPING;7318.15.00",
            "EXCEPCION;Obs 05131;Salvo repuestos;1;8471.30.12", "SEGURIDAD;1;8516.40.00", "CRITERIO;1;12.5;kg;10;Norma 10;1;32;Argentina;100;8516.40.00"));

        Assert.Equal("2", Fila("SELECT COUNT(*) FROM LNAPosicionesRes5"));
        Assert.Equal("6403.99.90", Fila("SELECT NCM FROM DJCP"));
        Assert.Equal("7318.15.00", Fila("SELECT NCM FROM NCM_DUMPING"));
        Assert.Equal("Obs 05131|1", Fila("SELECT NombreObservacion, ExcepcionID FROM ExcepcionesObservacionZaltano WHERE Posicion = '8471.30.12'"));
        Assert.Equal("8516.40.00", Fila("SELECT Posicion_arancelarica FROM seguridad_electrica_posiciones WHERE id = 1"));
        // Joins the criterion to its norm to show "Norma 10" was stored and linked by ID.
        Assert.Equal("12.5|kg|Norma 10", Fila("SELECT c.valor, c.unidad, n.Valor FROM Valores_criterio c JOIN Valores_Criterio_Norma n ON n.ID = c.IDNormas"));
        // The criterion's country relation is read back with criterion 1, group 1 and the country
        // Argentina.
        Assert.Equal("1|1|Argentina", Fila("SELECT r.IDValorCriterio, r.IDGrupo, p.Valor FROM Valores_Criterio_Rel_Pais r JOIN Valores_Criterio_Pais p ON p.ID = r.IDPais"));
        Assert.Equal("8516.40.00|1", Fila("SELECT Valor, IDValorCriterio FROM Valores_Criterio_Posiciones WHERE ID = 100"));
        Assert.Equal("1|A|X", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A1'"));
        // Here the date comes back as a DateTime.
        Assert.Equal(new DateTime(2026, 12, 1), new LNADA.DA.SQlServer.LNAPIFechaDeDatos().getFechaLNA());
    }

    [Fact]
    public void OtraRecargaDejaSoloLasFilasNuevasYGuardaElAnexoAnterior()
    {
        Recargar("FECHA;2026-12-01", "LNA;8471.30.12;A", "DUMPING;7318.15.00", "DUMPING;7318.16.00");
        // No hand-added rows here, so the second file's rows are all that remain afterwards.
        Recargar("FECHA;2026-12-15", "LNA;0101.21.00;C", "DUMPING;7318.16.00");

        Assert.Equal("1|0101.21.00", Fila("SELECT COUNT(*), MAX(posicion) FROM LNAPosicionesRes5"));
        Assert.Equal("1|7318.16.00", Fila("SELECT COUNT(*), MAX(NCM) FROM NCM_DUMPING"));
        // A1 dropped from the list: tieneLNA 0, anexo cleared, its anexo A from the first load
        // kept as the previous one.
        Assert.Equal("0||A", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A1'"));
        // A2 is now listed with anexo C and its previous anexo is empty.
        Assert.Equal("1|C|", Fila("SELECT tieneLNA, anexoLNA, anexoLNAanterior FROM catarticulos WHERE IDARTICULO = 'A2'"));
        Assert.Equal(new DateTime(2026, 12, 15), new LNADA.DA.SQlServer.LNAPIFechaDeDatos().getFechaLNA());
        // A data date saved on its own keeps the catalogue date.
        new LNADA.DA.SQlServer.LNAPIFechaDeDatos().retornarFechaLNA_BD(new DateTime(2026, 12, 16));
        // COUNT over a column skips nulls, so 1 means the catalogue date still holds a value.
        Assert.Equal("1", Fila("SELECT COUNT(fechaCatalogos) FROM LNAPIFechaDeDatos"));
    }
}
