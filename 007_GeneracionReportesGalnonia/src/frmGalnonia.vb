''' <summary>
''' Edits the fields of a local report through the TextBoxes placed directly on the form. Each
''' TextBox's Tag names a report parameter, and its value is pushed both to this form's
''' ReportViewer1 and to frmVistaPrevia's viewer. On load, the form hooks focus and key handlers,
''' fills fields from Sistema's CamposZaltano data and sends every non-empty field. Entering a field
''' records its old text in ValorAnterior and shows the selected-field panel. Leaving a field sends
''' the value only if it changed. Preview resends all fields to frmVistaPrevia before showing it,
''' and print opens this form's own print dialog.
''' </summary>
Public Class frmGalnonia
    ''' <summary>
    ''' Holds the text a field had when it got focus; txt_LostFocus compares against it. All hooked
    ''' TextBoxes share this one field, which works because only one of them can have focus at a
    ''' time.
    ''' </summary>
    Private ValorAnterior As String

    ''' <summary>
    ''' Hooks only TextBoxes placed directly on the form, so txtCampoSeleccionado inside the panel
    ''' never triggers a report update. Each hooked TextBox's Tag is used as a report parameter
    ''' name, so it must match a parameter in Galnonia.rdlc.
    ''' </summary>
    Private Sub frmGalnonia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.ReportViewer1.RefreshReport()
            For Each ctrl As Control In Me.Controls
                If TypeOf (ctrl) Is TextBox Then
                    AddHandler ctrl.GotFocus, AddressOf txt_GotFocus
                    AddHandler ctrl.LostFocus, AddressOf txt_LostFocus
                    AddHandler ctrl.KeyUp, AddressOf txt_KeyUp
                End If
            Next
            txtOrdenInterna.Focus()

            Dim Valores As Entidades.CamposZaltano
            Valores = Sistema.getInstancia().ObtenerCamposZaltano()
            If Not Valores Is Nothing Then
                txtCliente.Text = Valores.ClienteNombre
                txtProveedor.Text = Valores.VendedorComprador
                txtValorFob.Text = Valores.FobDivisas
                txtOrdenInterna.Text = Sistema.getInstancia.NroCarpeta
                txtFechaInicioOperacion.Text = Valores.FechaInicioOperacion
                If Not Valores.Facturas Is Nothing Then
                    Dim factura As String
                    ' Invoice numbers are joined with commas, for example "A1" and "B2" give
                    ' "A1,B2"; the empty check keeps a leading comma off the first one.
                    For Each factura In Valores.Facturas
                        If txtFactura.Text = "" Then
                            txtFactura.Text = factura
                        Else
                            txtFactura.Text &= "," & factura
                        End If
                    Next
                End If
                ' Prefilled values go to the printed report too; LostFocus only sends edits.
                For Each ctrl As Control In Me.Controls
                    If TypeOf (ctrl) Is TextBox AndAlso ctrl.Text <> "" Then ActualizarCampo(ctrl.Tag, ctrl.Text)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the value in a one-element parameter array and sets it on both viewers. Both are then
    ''' refreshed, so each changed field redraws both reports; parameters not named here keep their
    ''' previous values.
    ''' </summary>
    Private Sub ActualizarCampo(ByVal NombreParametro As String, ByVal Valor As String)
        Dim param As New Microsoft.Reporting.WinForms.ReportParameter
        param.Name = NombreParametro
        param.Values.Add(Valor)
        Dim parameters(0) As Microsoft.Reporting.WinForms.ReportParameter
        parameters(0) = param
        Me.ReportViewer1.LocalReport.SetParameters(parameters)
        frmVistaPrevia.ReportViewer1.LocalReport.SetParameters(parameters)
        Me.ReportViewer1.RefreshReport()
        frmVistaPrevia.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Same as ActualizarCampo but touches only the preview viewer, so VistaPrevia can send every
    ''' field without refreshing the main report once per field.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(ByVal NombreParametro As String, ByVal Valor As String)
        Dim param As New Microsoft.Reporting.WinForms.ReportParameter
        param.Name = NombreParametro
        param.Values.Add(Valor)
        Dim parameters(0) As Microsoft.Reporting.WinForms.ReportParameter
        parameters(0) = param
        frmVistaPrevia.ReportViewer1.LocalReport.SetParameters(parameters)
        frmVistaPrevia.ReportViewer1.RefreshReport()
    End Sub
#Region "Manejo de Controles"

    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast is valid because these handlers are attached only to TextBoxes in
        ' frmGalnonia_Load.
        Dim texto As TextBox = sender
        texto.BackColor = Color.LightGreen
        ValorAnterior = texto.Text

        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = texto.Text
        ' AccessibleDescription serves as the readable caption for the field shown in the panel.
        lblCampoSeleccionado.Text = texto.AccessibleDescription

    End Sub
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim texto As TextBox = sender
        texto.BackColor = Color.White

        ' Skipping unchanged values avoids two report refreshes every time focus merely passes
        ' through a field.
        If Not ValorAnterior = texto.Text Then

            ActualizarCampo(texto.Tag, texto.Text)
        End If
        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""

    End Sub
    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Turning Enter into Tab moves focus to the next field, which fires txt_LostFocus and
            ' so sends the edit to the reports.
            SendKeys.Send(vbTab)
        End If

        ' Mirrors the text into the panel on every key release; sender.text is resolved
        ' late-bound.
        txtCampoSeleccionado.Text = sender.text

    End Sub

#End Region


#Region "Vista previa, impresiones, efectos boton y demas"

    Private Sub pictVistaPrevia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPrevia()
    End Sub

    Private Sub lblVistaPrevia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.Click
        VistaPrevia()
    End Sub
    Private Sub VistaPrevia()
        ' Values go only to the preview viewer here, so the main viewer keeps just what
        ' ActualizarCampo has sent.
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is TextBox Then
                ' Blank fields are sent too, so the preview matches the screen.
                ActualizarCampoVistaPrevia(ctrl.Tag, ctrl.Text)
            End If
        Next
        frmVistaPrevia.Show()
    End Sub
    Private Sub pictImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictImprimir.Click
        ' Prints this form's viewer, whose parameters come from the load prefill and from changed
        ' fields, not from the preview's copy.
        ReportViewer1.PrintDialog()
    End Sub
    Private Sub lblImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImprimir.Click

        ReportViewer1.PrintDialog()
    End Sub


    ''' <summary>
    ''' The hover handlers below colour the picture and its label together, so each pair behaves as
    ''' one button: LightGreen while the pointer moves over either control, LightSteelBlue when it
    ''' leaves.
    ''' </summary>
    Private Sub pictVistaPrevia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.MouseLeave
        Me.lblVistaPrevia.BackColor = Color.LightSteelBlue
        Me.pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictVistaPrevia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictVistaPrevia.MouseMove
        Me.lblVistaPrevia.BackColor = Color.LightGreen
        Me.pictVistaPrevia.BackColor = Color.LightGreen
    End Sub
    Private Sub lblVistaPrevia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.MouseLeave
        Me.lblVistaPrevia.BackColor = Color.LightSteelBlue
        Me.pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblVistaPrevia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblVistaPrevia.MouseMove
        Me.lblVistaPrevia.BackColor = Color.LightGreen
        Me.pictVistaPrevia.BackColor = Color.LightGreen
    End Sub
    Private Sub pictImprimir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictImprimir.MouseLeave
        Me.lblImprimir.BackColor = Color.LightSteelBlue
        Me.pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictImprimir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictImprimir.MouseMove
        Me.lblImprimir.BackColor = Color.LightGreen
        Me.pictImprimir.BackColor = Color.LightGreen
    End Sub
    Private Sub lblImprimir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImprimir.MouseLeave
        Me.lblImprimir.BackColor = Color.LightSteelBlue
        Me.pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblImprimir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblImprimir.MouseMove
        Me.lblImprimir.BackColor = Color.LightGreen
        Me.pictImprimir.BackColor = Color.LightGreen
    End Sub
#End Region
End Class
