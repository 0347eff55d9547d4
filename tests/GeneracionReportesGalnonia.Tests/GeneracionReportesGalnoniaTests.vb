Imports Microsoft.Reporting.WinForms
Imports Privenex.Tests

Public Class GeneracionReportesGalnoniaTests

    Private Shared Sub Clic(ByVal control As Control)
        ' Labels have no PerformClick, so the protected OnClick is invoked through reflection to
        ' run the form's Click handlers.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CarpetaConDosFacturasAbrePrellenadaYLaVistaPreviaLasMuestra()
        Using db = SqlServerStandIn.Start()
            ' Main asks DamNet for the INTERNOS entry and needs it to be of SQL Server type, so
            ' the config is written under that name.
            db.WriteDataAccessConfig("INTERNOS")
            ' These column names match the fields that ObtenerCamposZaltano reads. fobdivisas
            ' 980.25 must come back as the text "980.25".
            db.Execute("INSERT INTO caratula (interno, clienteNombre, fobdivisas, vendedorcomprador) VALUES ('7001', 'Acme SA', 980.25, 'Proveedor Ltd')")
            ' Both invoice rows share the folder number, so Facturas gets F1 and F2, which the
            ' form shows joined as "F1,F2".
            db.Execute("INSERT INTO FACTURAS (interno, factura) VALUES ('7001', 'F1'); INSERT INTO FACTURAS (interno, factura) VALUES ('7001', 'F2')")
            Dim campos As New Dictionary(Of String, String)
            Dim vista As String = Nothing, impreso As String = Nothing
            Dim reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick,
                Sub()
                    ' Application.Run in Main blocks the test, so every check happens inside this
                    ' tick once frmGalnonia is visible.
                    Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = "frmGalnonia" AndAlso x.Visible)
                    If f Is Nothing Then Return
                    reloj.Stop()
                    For Each nombre In {"txtOrdenInterna", "txtCliente", "txtProveedor", "txtValorFob", "txtFactura", "txtFechaInicioOperacion"}
                        campos(nombre) = f.Controls(nombre).Text
                    Next
                    impreso = f.Controls("ReportViewer1").Text
                    Clic(f.Controls("lblVistaPrevia"))
                    ' Single throws unless exactly one frmVistaPrevia is open by the time the
                    ' click returns.
                    Dim v = Application.OpenForms.Cast(Of Form)().Single(Function(x) x.Name = "frmVistaPrevia")
                    vista = v.Controls.OfType(Of ReportViewer)().Single().Text
                    v.Close()
                    ' Closing frmGalnonia ends Application.Run, so Main returns and the asserts
                    ' below run.
                    f.Close()
                End Sub
            reloj.Start()

            ' The Main module is found by name. Its single parameter CmdArgs receives the string
            ' array, so "7001" becomes NroCarpeta.
            GetType(Sistema).Assembly.GetType("GeneracionReportesGalnonia.Main").GetMethod("Main").Invoke(Nothing, {New String() {"7001"}})

            Assert.Equal("7001", campos("txtOrdenInterna"))
            Assert.Equal("Acme SA", campos("txtCliente"))
            Assert.Equal("Proveedor Ltd", campos("txtProveedor"))
            Assert.Equal("980.25", campos("txtValorFob"))
            Assert.Equal("F1,F2", campos("txtFactura"))
            ' The expected value is built the same way ObtenerCamposZaltano builds it:
            ' day/month/year with no zero padding.
            Assert.Equal(Now.Day & "/" & Now.Month & "/" & Now.Year, campos("txtFechaInicioOperacion"))
            Assert.Contains("Factura: F1,F2", vista)
            Assert.Contains("Cliente: Acme SA", vista)
            ' The folder number itself appears as the internal order number.
            Assert.Contains("NroOrdenInterna: 7001", vista)
            Assert.Contains("Factura: F1,F2", impreso)
        End Using
    End Sub

End Class
