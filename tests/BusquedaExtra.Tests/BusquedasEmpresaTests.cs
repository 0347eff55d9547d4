/*
 * Each test seeds a fresh database from Base(), runs one search through Correr with an entity name
 * and its arguments, and copies what the callback sees (a row count, a cell, a control's or
 * column's visibility) into locals. The assertions run on those locals after Correr returns,
 * together with the key that Clave() reports. The callback ends the search itself, with Enter, the
 * accept button or closing the form. That choice decides what Clave() gives: an empty key, the
 * chosen row's key or 'sin elegir'.
 */
using System.Windows.Forms;
using Xunit;
using static BusquedaExtra.Tests.Programa;

namespace BusquedaExtra.Tests
{
    public class BusquedasEmpresaTests
    {
        [Fact]
        public void LiquidacionesDelDespachoSeVenSinAceptarYEnterDejaLaClaveVacia()
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO DESPACHO_LIQUIDACIONES (IDN_DESPACHO, NRO_LINEA, LTAXABR, TIPO_OBLIGACION, MONTO_CONCEPTO) VALUES ('24001IC04000123K', 1, 'DIE', 'PAGO', 120.50)");
                db.Execute("INSERT INTO DESPACHO_LIQUIDACIONES (IDN_DESPACHO, NRO_LINEA, LTAXABR, TIPO_OBLIGACION, MONTO_CONCEPTO) VALUES ('24001IC04000123K', 2, 'TE', 'PAGO', 30)");
                // The 'OTRO' row belongs to another despacho, so the expected 2 rows show that the
                // list is limited to the despacho passed to Correr.
                db.Execute("INSERT INTO DESPACHO_LIQUIDACIONES (IDN_DESPACHO, NRO_LINEA, LTAXABR) VALUES ('OTRO', 1, 'IVA')");
                int filas = 0;
                bool aceptarVisible = true;
                object importe = null;
                Correr((f, v) =>
                {
                    filas = v.RowCount;
                    importe = Celda(v, 0, "MONTO_CONCEPTO");
                    aceptarVisible = f.Controls["cmdAceptar"].Visible;
                    Tecla(f, Keys.Return);
                }, "despacho_liquidaciones", "24001IC04000123K");

                Assert.Equal(2, filas);
                // 120.50m is a decimal and Equal compares the boxed values, so the cell must come
                // back as a decimal, not a double, for this to pass.
                Assert.Equal(120.50m, importe);
                Assert.False(aceptarVisible);
                Assert.Equal("", Clave());
            }
        }

        [Fact]
        public void CarpetasDeLaEmpresaSeVenYAceptarGuardaLaCarpeta()
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO agentes (Generadorid, TipoAgente, Nombre) VALUES (17, 2, 'Acme SA')");
                db.Execute("INSERT INTO carpetas (Carpeta, IdEmpresa, Id_Agente, Estado, t_Anticipos) VALUES ('24-001', 1, 17, 0, 100)");
                db.Execute("INSERT INTO carpetas (Carpeta, IdEmpresa, Id_Agente, Estado, t_Anticipos) VALUES ('24-002', 1, 17, 1, 50)");
                // 'OTRA' is in company 2 and drops out, while both company 1 carpetas stay despite
                // their states of 0 and 1, so the 2 rows show the list filters on company and not
                // on state.
                db.Execute("INSERT INTO carpetas (Carpeta, IdEmpresa, Estado) VALUES ('OTRA', 2, 0)");
                int filas = 0;
                string agente = null;
                Correr((f, v) =>
                {
                    filas = v.RowCount;
                    agente = (string)Celda(v, 1, "NombreAgente");
                    // Row 1 is the second carpeta, so the expected key '24-002' shows that
                    // accepting returns the focused row's Carpeta.
                    v.FocusedRowHandle = 1;
                    Clic(f.Controls["cmdAceptar"]);
                }, "carpetas", "", "1");

                Assert.Equal(2, filas);
                Assert.Equal("Acme SA", agente);
                Assert.Equal("24-002", Clave());
            }
        }

        [Fact]
        public void CuentasOcultaYDevuelveLaClaveDeLaCuenta()
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO cuentas (Clave, IdEmpresa, CuentaNumero, CuentaNombre, Imputable) VALUES (7, 1, '1.1.01', 'Caja', 'S')");
                db.Execute("INSERT INTO cuentas (Clave, IdEmpresa, CuentaNumero, CuentaNombre, Imputable) VALUES (9, 2, '1.1.02', 'Bancos', 'S')");
                int filas = 0;
                bool claveVisible = true;
                Correr((f, v) =>
                {
                    filas = v.RowCount;
                    // The Clave column is expected to be hidden, yet accepting still returns its
                    // value 7, and the company 2 account (Clave 9) never shows.
                    claveVisible = v.Columns["Clave"].Visible;
                    Clic(f.Controls["cmdAceptar"]);
                }, "cuentas", "", "1");

                Assert.Equal(1, filas);
                Assert.False(claveVisible);
                Assert.Equal("7", Clave());
            }
        }

        [Fact]
        public void EmpresaNoNumericaNoCargaNadaYNoEligeClave()
        {
            using (var db = Base())
            {
                db.Execute("INSERT INTO cuentas (Clave, IdEmpresa, CuentaNumero) VALUES (7, 1, '1.1.01')");
                int filas = -1;
                // filas starts at -1 so that the expected 0 can only come from the callback; a
                // non-numeric company is expected to load nothing even though a company 1 account
                // exists.
                Correr((f, v) => { filas = v.RowCount; f.Close(); }, "cuentas", "", "uno");

                Assert.Equal(0, filas);
                Assert.Equal("sin elegir", Clave());
            }
        }
    }
}
