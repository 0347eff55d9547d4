' Fills the parameters of a local report shown in ReportViewer1 from text boxes whose Tag holds
' the report parameter name. On load it hooks focus and key handlers, fills the boxes from the
' Sistema record when there is one, and sends each value as a parameter. ValorAnterior, shared by
' the focus handlers, lets a box resend its value only when the value changed. Printing resends
' every box first, and preview copies every box into frmVistaPreviaImportacion's viewer. On
' closing, the goods text is written back through Sistema.
Imports Microsoft.Reporting.WinForms

Public Class frmImportacion

    ''' <summary>
    ''' Text of the focused box when it got focus; txt_LostFocus compares against it.
    ''' </summary>
    Public Property ValorAnterior As String

    ''' <summary>
    ''' Any failure while saving, including ObtenerCamposZaltano returning Nothing, is swallowed so
    ''' closing is never blocked.
    ''' </summary>
    Private Sub frmImportacion_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Actualizo la Mercaderia en la Base de datos
            Dim cs As CamposZaltano = Sistema.getInstancia.ObtenerCamposZaltano
            ' Writes the current box text, including user edits, under cs.Interno; if cs is
            ' Nothing the call throws and is caught below.
            Sistema.getInstancia.ActualizarMercaderia(cs.Interno, Me.txtMercaderia.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmImportacion_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Agrego controles para resaltar los txt (enfoque que vamos a hacer)
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.GotFocus, AddressOf txt_GotFocus
                AddHandler c.LostFocus, AddressOf txt_LostFocus
                AddHandler c.KeyUp, AddressOf txt_KeyUp
            Else
                AddHandler c.KeyUp, AddressOf control_KeyUp
            End If
        Next c

        Me.txtCarpeta.Focus()
        ' The folder number is not among the parameters sent below, so it reaches the report only
        ' when the box loses focus with changed text, or on print or preview.
        Me.txtCarpeta.Text = Sistema.getInstancia.NroCarpeta

        'Cargo el nro de carpeta y los datos de Base de datos (si corresponde)
        Dim cs As CamposZaltano = Sistema.getInstancia.ObtenerCamposZaltano
        If cs IsNot Nothing Then
            Me.txtCliente.Text = cs.ClienteNombre
            Me.txtRefCliente.Text = cs.IdentificadorExterno
            Me.txtValor.Text = cs.FobDivisas     'Importe
            Me.txtProveedor.Text = cs.Proveedor
            Me.txtMercaderia.Text = cs.DescripcionMercaderia
            Me.txtFactura1.Text = cs.Factura
            ' Both invoice boxes start with the same invoice value.
            Me.txtFactura2.Text = cs.Factura

            ' The Tag of each box must be the name of a parameter defined in the report.
            ActualizarCampo(Me.txtCliente.Tag, Me.txtCliente.Text)
            ActualizarCampo(Me.txtRefCliente.Tag, Me.txtRefCliente.Text)
            ActualizarCampo(Me.txtValor.Tag, Me.txtValor.Text)
            ActualizarCampo(Me.txtProveedor.Tag, Me.txtProveedor.Text)
            ActualizarCampo(Me.txtMercaderia.Tag, Me.txtMercaderia.Text)
            ActualizarCampo(Me.txtFactura1.Tag, Me.txtFactura1.Text)
            ActualizarCampo(Me.txtFactura2.Tag, Me.txtFactura2.Text)
        End If

        'Nombre del Usuario ("MachineName/Usuario")
        Me.txtRespPe.Text = System.Environment.MachineName & "/" & System.Environment.UserName
        ActualizarCampo(Me.txtRespPe.Tag, Me.txtRespPe.Text)

        ' Renders once with all the parameters set above.
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Sends a one-element array, so only the named parameter changes and the others keep earlier
    ''' values; it does not refresh the viewer itself.
    ''' </summary>
    Private Sub ActualizarCampo(NombreParametro As String, Valor As String)
        Dim p, RParameters(0) As ReportParameter
        p = New ReportParameter
        p.Name = NombreParametro
        p.Values.Add(Valor)
        RParameters(0) = p
        Me.ReportViewer1.LocalReport.SetParameters(RParameters)

    End Sub

    ''' <summary>
    ''' Like ActualizarCampo, but targets the preview form's viewer and refreshes after every
    ''' parameter, so n boxes cause n refreshes.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(NombreParametro As String, Valor As String)
        Dim p, RParameters(0) As ReportParameter
        p = New ReportParameter
        p.Name = NombreParametro
        p.Values.Add(Valor)
        RParameters(0) = p
        frmVistaPreviaImportacion.ReportViewer1.LocalReport.SetParameters(RParameters)
        frmVistaPreviaImportacion.ReportViewer1.RefreshReport()
    End Sub

    Private Sub txt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.LightGreen
        ' Paired with txt_LostFocus: this snapshot decides whether leaving the box resends it.
        Me.ValorAnterior = txt.Text()

        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = txt.Text
        ' The box's AccessibleDescription is used as the field's caption.
        lblCampoSeleccionado.Text = txt.AccessibleDescription
    End Sub

    Private Sub txt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.White

        ' Example: a box holding "ABC" edited to "ABD" is sent; edited back to "ABC" before
        ' leaving, nothing is sent.
        If Me.ValorAnterior <> txt.Text Then    'Solo hace la actualizacion del campo si hubo cambios
            ActualizarCampo(txt.Tag, txt.Text)
        End If


        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""
    End Sub

    ''' <summary>
    ''' Sends only the box that currently has focus.
    ''' </summary>
    Private Sub ActualizarCampos()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox AndAlso c.Focused Then
                ActualizarCampo(c.Tag, c.Text)
            End If
        Next c
    End Sub

    ''' <summary>
    ''' Sends every box whether changed or not, so a focused box whose edit has not yet gone out is
    ''' included.
    ''' </summary>
    Private Sub ActualizarCamposImprimir()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox Then
                ActualizarCampo(c.Tag, c.Text)
            End If
        Next c
    End Sub


    Private Sub txt_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control in tab order, which fires LostFocus and sends any
            ' change.
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Application.Exit raises FormClosing, so the goods text is still saved; Return skips
            ' the mirror update.
            Application.Exit()
            Return
        End If
        ' sender is Object, so .text is late-bound; this keeps the selected-field panel in step
        ' after each key.
        txtCampoSeleccionado.Text = sender.text
    End Sub

    Private Sub control_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub

    Private Sub pictImprimir_Click(sender As System.Object, e As System.EventArgs) Handles pictImprimir.Click
        Imprimir()
    End Sub

    Private Sub lblImprimir_Click(sender As System.Object, e As System.EventArgs) Handles lblImprimir.Click
        Imprimir()
    End Sub

    Private Sub Imprimir()
        ActualizarCamposImprimir()
        ' Prints whatever ReportViewer1's report holds after the full resend above.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub VistaPrevia()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox Then
                ' Blank boxes are sent too, so the preview matches the screen.
                ActualizarCampoVistaPrevia(c.Tag, c.Text)
            End If
        Next c
        ' Modal: returns only after the preview form is closed.
        frmVistaPreviaImportacion.ShowDialog()
    End Sub

    Private Sub pictVistaPrevia_Click(sender As System.Object, e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPrevia()
    End Sub


    Private Sub lblVistaPrevia_Click(sender As System.Object, e As System.EventArgs) Handles lblVistaPrevia.Click
        VistaPrevia()
    End Sub


    ''' <summary>
    ''' The four hover handlers colour the label and its picture together, so hovering either one
    ''' highlights both.
    ''' </summary>
    Private Sub pictVistaPrevia_MouseLeave(sender As Object, e As System.EventArgs) Handles pictVistaPrevia.MouseLeave
        Me.lblVistaPrevia.BackColor = Color.LightSteelBlue
        Me.pictVistaPrevia.BackColor = Color.LightSteelBlue

    End Sub

    Private Sub pictVistaPrevia_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pictVistaPrevia.MouseMove
        Me.lblVistaPrevia.BackColor = Color.LightGreen
        Me.pictVistaPrevia.BackColor = Color.LightGreen
    End Sub


    Private Sub lblVistaPrevia_MouseLeave(sender As Object, e As System.EventArgs) Handles lblVistaPrevia.MouseLeave
        Me.lblVistaPrevia.BackColor = Color.LightSteelBlue
        Me.pictVistaPrevia.BackColor = Color.LightSteelBlue

    End Sub

    Private Sub lblVistaPrevia_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblVistaPrevia.MouseMove
        Me.lblVistaPrevia.BackColor = Color.LightGreen
        Me.pictVistaPrevia.BackColor = Color.LightGreen
    End Sub


    ''' <summary>
    ''' Same pairing for the print label and picture; MouseMove reapplies the colour on every move.
    ''' </summary>
    Private Sub pictImprimir_MouseLeave(sender As Object, e As System.EventArgs) Handles pictImprimir.MouseLeave
        Me.lblImprimir.BackColor = Color.LightSteelBlue
        Me.pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictImprimir_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pictImprimir.MouseMove
        Me.lblImprimir.BackColor = Color.LightGreen
        Me.pictImprimir.BackColor = Color.LightGreen
    End Sub

    Private Sub lblImprimir_MouseLeave(sender As Object, e As System.EventArgs) Handles lblImprimir.MouseLeave
        Me.lblImprimir.BackColor = Color.LightSteelBlue
        Me.pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblImprimir_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblImprimir.MouseMove
        Me.lblImprimir.BackColor = Color.LightGreen
        Me.pictImprimir.BackColor = Color.LightGreen
    End Sub
End Class
