/*
 * Tests of searches by entity. Each seeds rows, runs the search through Correr, reads the row
 * count and cells inside the callback, ends it with Enter or the accept button, and checks the key
 * that Clave() returns. The despachos test also writes an ini file, sets an environment variable
 * and saves a setting, all of which that search depends on, and clears the setting afterwards.
 */
using System.Windows.Forms;
using Xunit;
using static BusquedaExtra.Tests.Programa;

namespace BusquedaExtra.Tests
{
    public class BusquedasTests
    {
        [Fact]
        public void CatalogosMuestraLosArticulosFiltraConElBuscadorYEnterGuardaElArticulo()
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion, fecha) VALUES ('C1', 'A-100', '8471.30.12', 'Notebook', '2024-01-02')");
                db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion) VALUES ('C1', 'B-200', '8528.52.00', 'Monitor')");
                // Catalog C2's row is left out, so the list holds 2 rows.
                db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, descripcion) VALUES ('C2', 'X-1', 'Otro catalogo')");
                int filas = 0, filtradas = 0;
                Correr((f, v) =>
                {
                    filas = v.RowCount;
                    // 'monit' matches only 'Monitor' despite the capital M, leaving 1 row; focused
                    // row 0 of that filtered list is B-200, the expected key.
                    v.FindFilterText = "monit";
                    filtradas = v.RowCount;
                    v.FocusedRowHandle = 0;
                    Tecla(f, Keys.Return);
                }, "catalogos", "C1");

                Assert.Equal(2, filas);
                Assert.Equal(1, filtradas);
                Assert.Equal("B-200", Clave());
            }
        }

        /// <summary>
        /// Each entity is paired with its TipoAgente; agent 18, of type 9, must not show, which
        /// leaves 1 row in both cases.
        /// </summary>
        [Theory]
        [InlineData("clientes", 2)]
        [InlineData("proveedores", 5)]
        public void AgentesMuestraLosDelTipoYAceptarGuardaSuClave(string entidad, int tipo)
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO agentes (Generadorid, TipoAgente, Nombre, Ciudad) VALUES (17, " + tipo + ", 'Acme SA', 'Rosario')");
                db.Execute("INSERT INTO agentes (Generadorid, TipoAgente, Nombre) VALUES (18, 9, 'De otro tipo')");
                string nombre = null;
                int filas = 0;
                Correr((f, v) =>
                {
                    filas = v.RowCount;
                    nombre = (string)Celda(v, 0, "Nombre");
                    Clic(f.Controls["cmdAceptar"]);
                }, entidad);

                Assert.Equal(1, filas);
                Assert.Equal("Acme SA", nombre);
                Assert.Equal("17", Clave());
            }
        }

        [Fact]
        public void DespachosSeLeenDeLaConexionCacheYSeFiltranPorLaCarpetaDelRegistro()
        {
            using (var db = Base())
            {
                // HistConnection is the CATALOGOS connection when its entry is of type CACHE.
                string ini = System.IO.Path.GetTempFileName();
                // The section points its connection string back at the same test database, so the
                // despachos inserted below are what the CACHE connection reads.
                System.IO.File.WriteAllText(ini, "[CATALOGOS]\nTipo=CACHE\nConnectionString=" + db.ConnectionString + "\n");
                System.Environment.SetEnvironmentVariable("PRIVENEX_DATAACCESSCONFIG", ini);
                // Carpeta 24-001 is the saved value the list is filtered by; the second despacho,
                // of carpeta 24-002, is the one expected to drop out.
                Privenex.Util.Registro.SaveSetting("Sistema_zaltano3", "Busqueda", "Carpeta", "24-001");
                db.Execute("INSERT INTO INFO_DESPACHOS (DESPACHO, DESTINACION, IDENTIFICADOR_PROPIO, FECHA_OFICIALIZACION) VALUES ('24001IC04000123K', 'IC04', '24-001', '2024-03-01')");
                db.Execute("INSERT INTO INFO_DESPACHOS (DESPACHO, DESTINACION, IDENTIFICADOR_PROPIO, FECHA_OFICIALIZACION) VALUES ('24001EC01000999X', 'EC01', '24-002', '2024-03-02')");
                int filas = 0;
                Correr((f, v) => { filas = v.RowCount; Clic(f.Controls["cmdAceptar"]); }, "despachos");
                // The setting is cleared before the asserts, so a failed assertion does not leave
                // it set for other tests.
                Privenex.Util.Registro.SaveSetting("Sistema_zaltano3", "Busqueda", "Carpeta", "");

                Assert.Equal(1, filas);
                Assert.Equal("24001IC04000123K", Clave());
            }
        }
    }
}
