/*
 * Unit tests for the NCM tariff-position model: its fixed-width transfer line, observations and
 * tax lists, the import cost base and container loading, all without a database or UI. Posicion
 * builds one position that two tests share: three tariffs, one internal tax, IVA 21 and three
 * observations, two in rubro 8 for ámbito 1 and one in rubro 5 for ámbito 2. The transfer-line
 * test reads that record field by field at fixed offsets. In the container test each result
 * depends on the boxes already loaded in that ContainerResultado.
 */
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Threading;
using Privenex.Clasifica.Modelo.Models;
using Privenex.Clasifica.Modelo.Models.Containers;
using Privenex.Clasifica.Modelo.Models.Costos;
using Xunit;

public class ModeloTests
{
    /// <summary>
    /// Gives each observation a Rubro named "R" plus its number, so the grouped view can be checked
    /// by name, for example "R8".
    /// </summary>
    static ObservacionNCM Obs(int id, int rubro, int ambito) =>
        new ObservacionNCM { ID = id, RubroObservacionID = rubro, AmbitoID = ambito, Rubro = new RubroObservacion { ID = rubro, Nombre = "R" + rubro } };

    static PosicionNCM Posicion()
    {
        var p = new PosicionNCM { Posicion = "8471.30.12.100A", Texto = "Portatiles", Unidad = new UnidadMedida { Codigo = "07" }, Aranceles = new List<Arancel>() };
        p.Aranceles.Add(new Arancel { Valor = 16, Tipo = new TipoArancel { Nombre = "DIE" } });
        p.Aranceles.Add(new Arancel { Valor = 3, Tipo = new TipoArancel { Nombre = "TE" } });
        p.Aranceles.Add(new Arancel { Valor = 5.5f, Tipo = new TipoArancel { Nombre = "DII" } });
        p.ImpuestosInternos.Add(new ImpuestosInternos());
        p.IVA.Add(new IVA { Valor = 21 });
        p.Observaciones.Add(Obs(20150, 8, 1));
        p.Observaciones.Add(Obs(32183, 8, 1));
        p.Observaciones.Add(Obs(19937, 5, 2));
        return p;
    }

    [Fact]
    public void LineaArchivoTransferencia_CamposEnSuAncho()
    {
        // es-AR writes decimals with a comma, so the expected "16.00" and " 5.50" check that the
        // line writes a point whatever the thread culture.
        Thread.CurrentThread.CurrentCulture = new CultureInfo("es-AR");
        string l = Posicion().getLineaArchivoTransferencia(true, "Maquinas", "01");
        Assert.Equal(2125, l.Length);
        // The position's third dot is dropped, so "8471.30.12.100A" becomes the 14-character
        // "8471.30.12100A". The given description follows, padded to 1524, then the position's own
        // text padded to 254.
        Assert.Equal("8471.30.12100A", l.Substring(0, 14));
        Assert.Equal("Maquinas".PadRight(1524), l.Substring(14, 1524));
        Assert.Equal("Portatiles".PadRight(254), l.Substring(1538, 254));
        // sufijo, unidad, ramo, marca-modelo, DIE, TE, DIEM, DE, RE, unidad DIEM, DII
        Assert.Equal("*0701 16.00 3.00 0.00 0.00 0.00" + new string(' ', 10) + " 5.50", l.Substring(1792, 46));
        // impuestos internos, prohibicion (rubro 8), usados, IVA 21 -> 2, maximo arancel; letras de intervencion de importacion
        Assert.Equal("*   *  12    1         " + new string(' ', 18) + "IA   " + new string(' ', 13), l.Substring(2066));
        // The IVA code follows the rates present: 10.5 alone gives "1", 21 alone gives "2" and
        // both together give "3".
        Assert.Equal("3", new PosicionNCM { IVA = { new IVA { Valor = 10.5f }, new IVA { Valor = 21 } } }.getValorIVA());
        Assert.Equal("1", new PosicionNCM { IVA = { new IVA { Valor = 10.5f } } }.getValorIVA());
        // With false as the first argument and none of the tariffs, taxes or observations the
        // shared fixture adds, the line keeps its 2125 width.
        Assert.Equal(2125, new PosicionNCM { Posicion = "0101.21.00.900W", Texto = "Caballos", Unidad = new UnidadMedida { Codigo = "01" } }.getLineaArchivoTransferencia(false, "Caballos", "01").Length);
        // A suffix line puts the four-digit position into the dotted 14-character mask, with
        // blanks where digits are missing, then the padded suffix and the text.
        Assert.Equal("8471.  .  .   12345            Texto", new SufijoNCM { Posicion = "8471", Sufijo = "12345", Texto = "Texto" }.GetLineaArchivoTransferencia());
    }

    [Fact]
    public void PosicionIncluida_ExclusionGanaYListasSeparadasPorComa()
    {
        var o = new ObservacionNCM();
        o.PosicionesIncluidas.Add(new PosicionIncluirObservacionNCM { Posicion = "0201" });
        o.PosicionesExcluidas.Add(new PosicionExcluirObservacionNCM { Posicion = "020130" });
        // Inclusion is by prefix. "02011000" starts with "0201" and not with the excluded
        // "020130", so it is included. "02013000" matches both, and the exclusion wins.
        Assert.True(o.PosicionIncluida("02011000"));
        Assert.False(o.PosicionIncluida("02013000"));
        Assert.False(o.PosicionIncluida("0301"));
        Assert.Equal("0201", o.PosicionesIncluidasSeparadasComa());

        var i = new ImpuestosInternos();
        // No included positions gives an empty string. With "22" and "24" the list is
        // comma-joined, and "2402" matches the "24" prefix.
        Assert.Equal("", i.PosicionesIncluidasSeparadasComa());
        i.PosicionesIncluidas.Add(new PosicionIncluirImpuestosInternos { Posicion = "22" });
        i.PosicionesIncluidas.Add(new PosicionIncluirImpuestosInternos { Posicion = "24" });
        Assert.Equal("22,24", i.PosicionesIncluidasSeparadasComa());
        Assert.True(i.PosicionIncluida("2402"));
        Assert.False(new ValorCriterioNCM().PosicionIncluida("2402"));
    }

    [Fact]
    public void BaseImponible_SumaFobFleteSeguroYCeroSiFaltaUno()
    {
        // 1000 + 100 + 10 gives 1110. With Seguro left unset the base is 0, not the partial 1100.
        Assert.Equal(1110f, new CostosImportacion { FOB = 1000, Flete = 100, Seguro = 10 }.GetBaseImponible());
        Assert.Equal(0f, new CostosImportacion { FOB = 1000, Flete = 100 }.GetBaseImponible());
    }

    static CargaContainer Caja(int lado, float peso) => new CargaContainer { ID = lado, Ancho = lado, Alto = lado, Largo = lado, Peso = peso };

    [Fact]
    public void Container_AgregaALaDerechaRechazaLaQueNoEntraYLaQueExcedePeso()
    {
        var c = new ContainerResultado { Container = new Container { AnchoInterior = 100, LargoInterior = 100, AltoInterior = 100, PesoMaximoCarga = 1000 } };
        Assert.True(c.AgregarCarga(Caja(40, 100)).Agregada);
        Assert.True(c.AgregarCarga(Caja(40, 100)).Agregada);
        // The second 40-unit box lands to the right of the first at x 41, one unit past the first
        // box's width.
        Assert.Equal(41, c.Cargas.Last().x);

        var grande = new ContainerResultado { Container = c.Container };
        grande.AgregarCarga(Caja(60, 100));
        var r = grande.AgregarCarga(Caja(60, 100));
        // Two 60-unit boxes weigh 200, within the limit, so SoportaPeso stays true. The box is
        // still refused because 60 + 60 exceeds the 100-unit interior.
        Assert.True(r.SoportaPeso);
        Assert.False(r.Agregada);
        Assert.False(grande.AgregarCarga(Caja(60, 100)).Agregada);

        // Boxes of other sizes go where they cross no box already loaded.
        var mixto = new ContainerResultado { Container = c.Container };
        foreach (var (ancho, alto, largo) in new[] { (10, 10, 10), (50, 10, 50), (30, 30, 30), (60, 10, 10) })
            Assert.True(mixto.AgregarCarga(new CargaContainer { ID = ancho, Ancho = ancho, Alto = alto, Largo = largo, Peso = 1 }).Agregada);
        Assert.DoesNotContain(mixto.Cargas, a => mixto.Cargas.Any(o => o != a && a.SeSuperponen(o)));
        var fraccion = new ContainerResultado { Container = c.Container };
        Assert.True(fraccion.AgregarCarga(new CargaContainer { ID = 1, Ancho = 2.5f, Alto = 2.5f, Largo = 2.5f, Peso = 1 }).Agregada);
        Assert.True(fraccion.AgregarCarga(new CargaContainer { ID = 2, Ancho = 2.5f, Alto = 2.5f, Largo = 2.5f, Peso = 1 }).Agregada);
        // After a 2.5-wide box the next one starts at x 4, not 3.5.
        Assert.Equal(4, fraccion.Cargas.Last().x);

        // The two 100-weight boxes already in c plus 900 make 1100, over the 1000 limit, so this
        // box is refused on weight.
        r = c.AgregarCarga(Caja(10, 900));
        Assert.False(r.SoportaPeso);
        Assert.False(r.Agregada);
    }

    [Fact]
    public void ToPosicionView_AgrupaObservacionesPorRubroYAmbito()
    {
        var v = Posicion().ToPosicionView();
        Assert.Equal("R8", Assert.Single(v.ObservacionesImportacion).Nombre);
        // Observations keep insertion order within their group; ámbito 1 feeds the import list and
        // ámbito 2 the export list.
        Assert.Equal(new[] { 20150, 32183 }, v.ObservacionesImportacion[0].Observaciones.Select(o => o.ID));
        Assert.Equal(19937, Assert.Single(Assert.Single(v.ObservacionesExportacion).Observaciones).ID);
        Assert.Equal(new[] { "DIE", "TE", "DII" }, v.Aranceles.Select(a => a.Tipo));
        Assert.Equal(21f, Assert.Single(v.IVA).Valor);
    }
}
