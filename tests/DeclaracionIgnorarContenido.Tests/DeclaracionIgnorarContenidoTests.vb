Imports Microsoft.Reporting.WinForms

Public Class DeclaracionIgnorarContenidoTests

    ' Raises a control's Click as a mouse click would, through the form's own handlers.
    Private Shared Sub Clic(ByVal control As Control)
        ' Labels have no PerformClick, so this reaches the protected OnClick through reflection.
        ' The form's Click handlers then run as they would for a real click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub VistaPreviaFrenteMuestraLosValoresTipeadosYLosCodigosCaracterPorCaracter()
        Dim form As New frmDeclaracionIgnorarContenido()
        form.Show()
        form.Controls("txtAduana").Text = "Rosario"
        form.Controls("txtImportador").Text = "Acme SA"
        form.Controls("txtCodigo1").Text = "AB12C"
        form.Controls("txtCodigo2").Text = "XY"

        Dim mostrado As String = Nothing
        ' Polling on a WinForms timer lets the check run inside any message loop the preview
        ' opens. The test therefore does not hang if opening the preview blocks the caller.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                ' Requiring Visible skips a preview form that exists but has not been shown yet.
                Dim vista = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "frmVistaPreviaDeclaracionIgnorarContenido" AndAlso f.Visible)
                If vista IsNot Nothing Then
                    reloj.Stop()
                    ' Single throws if the preview holds no ReportViewer or more than one.
                    mostrado = vista.Controls.OfType(Of ReportViewer)().Single().Text
                    ' Closing the preview lets the blocked click return, so vistaPrevia finishes
                    ' with mostrado already set.
                    vista.Close()
                End If
            End Sub
        ' Opens the front preview as the user does; the timer keeps what it shows in mostrado.
        Dim vistaPrevia = Sub()
                              ' The timer is armed before the clicks because the button click may
                              ' not return until the preview is closed.
                              reloj.Start()
                              Clic(form.Controls("lblVistaPrevia"))
                              ' The label click reveals panelVistaPrevia, and the front button
                              ' inside it opens the preview.
                              CType(form.Controls("panelVistaPrevia").Controls("btnVistaPreviaFrente"), Button).PerformClick()
                          End Sub
        vistaPrevia()

        Assert.Contains("Aduana: Rosario", mostrado)
        Assert.Contains("Importador: Acme SA", mostrado)
        ' Each code is split one character per report field: "AB12C" gives A, B, 1, 2, C. "XY"
        ' fills only two places, so Codigo2_3 is followed directly by a newline, meaning it is
        ' empty.
        Dim esperados = {"Codigo1_1: A", "Codigo1_2: B", "Codigo1_3: 1", "Codigo1_4: 2", "Codigo1_5: C", "Codigo2_1: X", "Codigo2_2: Y", "Codigo2_3: " & Environment.NewLine}
        For Each esperado In esperados
            Assert.Contains(esperado, mostrado)
        Next

        ' The code is shortened in its box: the places it no longer fills go blank, printed and previewed.
        For Each codigo In {"AB12C", "AB1"}
            ' Moving focus into the box and then away runs its Enter, Leave and validation
            ' handlers for each value. The code goes first to "AB12C" and then to "AB1".
            form.Controls("txtCodigo1").Focus()
            form.Controls("txtCodigo1").Text = codigo
            form.Controls("txtAduana").Focus()
        Next
        Dim impreso = form.Controls.Find("ReportViewer1", True).OfType(Of ReportViewer)().Single()
        ' The hidden viewer is refreshed so its text reflects the shortened code before it is
        ' read.
        impreso.RefreshReport()
        ' The second preview restarts the same timer and overwrites mostrado with the new report
        ' text.
        vistaPrevia()
        form.Close()
        For Each texto In {impreso.Text, mostrado}
            ' With "AB1", place 3 still holds 1 while places 4 and 5 are empty in both the printed
            ' and the previewed text.
            Assert.Contains("Codigo1_3: 1", texto)
            Assert.Contains("Codigo1_4: " & Environment.NewLine, texto)
            Assert.Contains("Codigo1_5: " & Environment.NewLine, texto)
        Next
    End Sub

End Class
