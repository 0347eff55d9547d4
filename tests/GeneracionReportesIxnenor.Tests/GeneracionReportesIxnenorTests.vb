Imports Microsoft.Reporting.WinForms
Imports Privenex.Tests

Public Class GeneracionReportesIxnenorTests

    ' The program's own start: Main(carpeta, subregimen), as the command line calls it.
    Private Shared Function CorrerMain(ByVal ParamArray args() As String) As Integer
        ' The array is passed as Main's single parameter. Main's Integer result comes back through
        ' Invoke as Object and is converted on return.
        Return GetType(Sistema).Assembly.GetType("GeneracionReportesIxnenor.Main").GetMethod("Main").Invoke(Nothing, {args})
    End Function

    ' Runs accion on the form named nombre once it is shown (modal dialogs block the caller).
    Private Shared Sub AlMostrarse(ByVal nombre As String, ByVal accion As Action(Of Form))
        ' Each call gets its own timer, polling every 100 ms.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = nombre AndAlso x.Visible)
                If f IsNot Nothing Then
                    ' The timer stops before accion runs, because accion may open a modal form
                    ' whose message loop would tick the timer again.
                    reloj.Stop()
                    accion(f)
                End If
            End Sub
        reloj.Start()
    End Sub

    Private Shared Sub Clic(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' Opens the preview from f and returns what it shows; it is modal, so it is read and closed once shown.
    Private Shared Function VistaPrevia(ByVal f As Form) As String
        Dim texto As String = Nothing
        ' The watcher is registered before the click because the modal preview blocks the click
        ' until it is closed.
        AlMostrarse("frmVistaPreviaImportacion",
            Sub(v)
                texto = v.Controls.OfType(Of ReportViewer)().Single().Text
                v.Close()
            End Sub)
        Clic(f.Controls("lblVistaPrevia"))
        ' texto is still Nothing if the preview never showed.
        Return texto
    End Function

    Private Shared Function Sembrar(ByVal subregimen As String) As SqlServerStandIn
        Dim db = SqlServerStandIn.Start()
        db.WriteDataAccessConfig("INTERNOS")
        ' TieneDescripcionMercaderia 'S' with 'Tornillos' is what prefills txtMercaderia; the
        ' subregimen decides which form Main opens.
        db.Execute("INSERT INTO caratula (interno, idsubreg, clienteNombre, identificador_externo, fobdivisas, vendedorcomprador, TieneDescripcionMercaderia, DescripcionMercaderia) " &
                   "VALUES ('24001', '" & subregimen & "', 'Acme SA', 'REF-9', 1500.50, 'Proveedor Ltd', 'S', 'Tornillos')")
        ' Three invoices are seeded but only two are expected back, "F1,F2", since Factura holds
        ' at most two numbers.
        db.Execute("INSERT INTO FACTURAS (interno, factura) VALUES ('24001', 'F1'); INSERT INTO FACTURAS (interno, factura) VALUES ('24001', 'F2'); INSERT INTO FACTURAS (interno, factura) VALUES ('24001', 'F3')")
        Return db
    End Function

    <Fact>
    Public Sub ImportacionAbrePrellenadaMuestraLaVistaPreviaYAlCerrarGuardaLaMercaderia()
        Using db = Sembrar("IC04")
            Dim campos As New Dictionary(Of String, String)
            Dim vista As String = Nothing, vistaSinCliente As String = Nothing
            AlMostrarse("frmImportacion",
                Sub(f)
                    For Each nombre In {"txtCarpeta", "txtCliente", "txtRefCliente", "txtValor", "txtProveedor", "txtMercaderia", "txtFactura1"}
                        campos(nombre) = f.Controls(nombre).Text
                    Next
                    ' The merchandise is edited before previewing, so both the preview and the
                    ' value saved on exit carry "Tornillos M6".
                    f.Controls("txtMercaderia").Text = "Tornillos M6"
                    vista = VistaPrevia(f)
                    ' Clearing the client and previewing again shows that the preview reads the
                    ' box as it is at that moment.
                    f.Controls("txtCliente").Text = ""
                    vistaSinCliente = VistaPrevia(f)
                    ' Escape ends the program from any box, and the merchandise is still saved.
                    GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls("txtFactura1"), {New KeyEventArgs(Keys.Escape)})
                End Sub)

            ' Main blocks until the form closes. The watcher, armed above, presses Escape, and
            ' Main returns 0.
            Assert.Equal(0, CorrerMain("24001", "IC04"))

            Assert.Equal("24001", campos("txtCarpeta"))
            Assert.Equal("Acme SA", campos("txtCliente"))
            Assert.Equal("REF-9", campos("txtRefCliente"))
            Assert.Equal("1500.50", campos("txtValor"))
            Assert.Equal("Proveedor Ltd", campos("txtProveedor"))
            Assert.Equal("Tornillos", campos("txtMercaderia"))
            Assert.Equal("F1,F2", campos("txtFactura1"))
            Assert.Contains("Cliente: Acme SA", vista)
            Assert.Contains("Factura2: F1,F2", vista)
            Assert.Contains("Mercaderia: Tornillos M6", vista)
            Assert.DoesNotContain("Acme SA", vistaSinCliente)
            ' Reading the saved column confirms that the edited merchandise was written to
            ' caratula on exit.
            Assert.Equal("Tornillos M6", db.Scalar("select MercaderiaImpresionCaratula from caratula where interno = '24001'"))
        End Using
    End Sub

    <Fact>
    Public Sub SubregimenDeExportacionAbreExportacion()
        ' Subregimen EC01 makes Main open frmExportacion instead of frmImportacion.
        Using db = Sembrar("EC01")
            Dim factura As String = Nothing
            AlMostrarse("frmExportacion",
                Sub(f)
                    factura = f.Controls("txtFactura").Text
                    ' Closing the form lets Main return; its result is not checked in this test.
                    f.Close()
                End Sub)

            CorrerMain("24001", "EC01")

            ' The export form receives the same first two of three invoices, joined with a comma.
            Assert.Equal("F1,F2", factura)
        End Using
    End Sub

End Class
