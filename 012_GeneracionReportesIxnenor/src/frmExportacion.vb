Imports System
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Reporting.WinForms
Imports BaseDatos


Public Class frmExportacion

    Public Property ValorAnterior() As String

    ''' <summary>
    ''' Writes the edited goods description back under the record's Interno key whenever the form
    ''' closes. Any failure, including no record being loaded, is swallowed, so closing is never
    ''' blocked.
    ''' </summary>
    Private Sub frmExportacion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim CamposZaltano As CamposZaltano = Sistema.getInstancia.ObtenerCamposZaltano()
            Sistema.getInstancia.ActualizarMercaderia(CamposZaltano.Interno, txtMercaderia.Text)
        Catch ex As Exception
            ' NOTA: a veces salta esta excepcion, pero no afecta la realidad.
        End Try

    End Sub


    Private Sub frmExportacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only direct children of the form are walked. txtCampoSeleccionado sits inside
        ' panelCampoSeleccionado, so it gets no handlers and is never sent to the report.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                'agrego a todos los textbox del formulario una rutina para que cuando
                'recibe el foco erl color de fondo del textbox se vuelva de color verde
                AddHandler ctrl.GotFocus, AddressOf txt_GotFocus
                'agrego a todos los textbox del formulario una rutina para que cuando
                'pierde el foco erl color de fondo del textbox se vuelva de color blanco
                AddHandler ctrl.LostFocus, AddressOf txt_LostFocus
                'agrego a todos los textbox una rutina para que cuando se presiona una tecla
                'si es enter mande un tab obligatorio
                AddHandler ctrl.KeyUp, AddressOf txt_KeyUp
            Else
                AddHandler ctrl.KeyUp, AddressOf control_KeyUp
            End If
        Next


        txtCarpeta.Focus()
        txtCarpeta.Text = Sistema.getInstancia.NroCarpeta

        Dim CamposZaltano As CamposZaltano = Sistema.getInstancia.ObtenerCamposZaltano()
        ' With no record loaded, only the folder number and RespPE are filled.
        If CamposZaltano IsNot Nothing Then
            Me.txtCliente.Text = CamposZaltano.ClienteNombre
            Me.txtRefCliente.Text = CamposZaltano.IdentificadorExterno
            Me.txtValor.Text = CamposZaltano.FobDivisas
            Me.txtProveedor.Text = CamposZaltano.Proveedor
            Me.txtMercaderia.Text = CamposZaltano.DescripcionMercaderia
            ' Both invoice boxes carry the Tag "Factura", so they feed the same report parameter.
            Me.txtFactura.Text = CamposZaltano.Factura
            Me.txtFactura2.Text = CamposZaltano.Factura
            ActualizarCampo(Me.txtCliente.Tag, Me.txtCliente.Text)
            ActualizarCampo(Me.txtRefCliente.Tag, Me.txtRefCliente.Text)
            ActualizarCampo(Me.txtValor.Tag, Me.txtValor.Text)
            ActualizarCampo(Me.txtProveedor.Tag, Me.txtProveedor.Text)
            ActualizarCampo(Me.txtMercaderia.Tag, Me.txtMercaderia.Text)
            ActualizarCampo(Me.txtFactura.Tag, Me.txtFactura.Text)
            ActualizarCampo(Me.txtFactura2.Tag, Me.txtFactura2.Text)

        End If

        ' Example: "HOST01/user1".
        Me.txtRespPe.Text = System.Environment.MachineName & "/" & System.Environment.UserName
        ActualizarCampo(Me.txtRespPe.Tag, Me.txtRespPe.Text)
        ' Refreshed once, after all pre-filled parameters are set.
        Me.ReportViewer1.RefreshReport()
    End Sub


    ''' <summary>
    ''' Each TextBox Tag is the report parameter name it fills.
    ''' </summary>
    Private Sub ActualizarCampo(ByVal NombreParametro As String, ByVal Valor As String)

        Dim rp As New ReportParameter()
        rp.Name = NombreParametro
        rp.Values.Add(Valor)

        'It's possible to add an array of parameters at the same time
        Dim rps(0) As ReportParameter
        rps(0) = rp

        'Sets report parameters
        Me.ReportViewer1.LocalReport.SetParameters(rps)

    End Sub


    ''' <summary>
    ''' Sets the parameter on the preview form's default instance and refreshes it after every
    ''' single value.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(ByVal NombreParametro As String, ByVal Valor As String)

        Dim rp As New ReportParameter()
        rp.Name = NombreParametro
        rp.Values.Add(Valor)

        'It's possible to add an array of parameters at the same time
        Dim rps(0) As ReportParameter
        rps(0) = rp

        'Sets report parameters
        frmVistaPreviaExportacion.ReportViewer1.LocalReport.SetParameters(rps)
        frmVistaPreviaExportacion.ReportViewer1.RefreshReport()

    End Sub


    ''' <summary>
    ''' Sends only the TextBox that currently has focus.
    ''' </summary>
    Private Sub ActualizarCampos()

        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                If ctrl.Focused Then
                    ActualizarCampo(ctrl.Tag, ctrl.Text)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Sends every TextBox, blank ones included, so printing can clear values left by earlier
    ''' edits.
    ''' </summary>
    Private Sub ActualizarCamposImprimir()

        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                ActualizarCampo(ctrl.Tag, ctrl.Text)
            End If
        Next

    End Sub

    ''' <summary>
    ''' ValorAnterior holds one value for the whole form, which works because only one TextBox has
    ''' focus at a time.
    ''' </summary>
    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        t.BackColor = Color.LightGreen
        'Guardo el valor anterior para compararlo cuando pierda el foco y si es
        'distinto entonces actualizo los datos
        Me.ValorAnterior = t.Text

        'mostrar la izquierda del texto del campo seleccionado
        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = t.Text
        'mostrar la izquierda del texto la descripcion del campo seleccionado
        lblCampoSeleccionado.Text = t.AccessibleDescription

    End Sub

    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        t.BackColor = Color.White
        ' The report parameter is set only when the text changed while the box had focus.
        If Me.ValorAnterior <> t.Text Then
            ActualizarCampo(t.Tag, t.Text)
        End If
        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""
    End Sub

    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Enter moves to the next field in TabIndex order. Escape ends the application once
        ' FormClosing has written the goods description back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.Escape Then
            Application.Exit()
            Return
        End If

        ' Keeps the enlarged view in step with typing.
        txtCampoSeleccionado.Text = sender.text

    End Sub

    Private Sub control_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Escape on any other top-level control also ends the application through FormClosing.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    Private Sub pictImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.Click
        Imprimir()
    End Sub

    Private Sub lblImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblImprimir.Click
        Imprimir()
    End Sub

    Private Sub Imprimir()
        ActualizarCamposImprimir()
        ' Prints from the hidden ReportViewer1, so all parameters must be pushed first.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub pictVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPrevia()

    End Sub

    Private Sub lblVistaPrevia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblVistaPrevia.Click
        VistaPrevia()

    End Sub

    Private Sub VistaPrevia()

        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                ' Blank fields are sent too, so the preview matches the screen.
                ActualizarCampoVistaPrevia(ctrl.Tag, ctrl.Text)
            End If
        Next

        'Muestro la vista preliminar
        frmVistaPreviaExportacion.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each label and picture pair acts as one button, so hover colours change on both together.
    ''' </summary>
    Private Sub pictVistaPrevia_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictVistaPrevia_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen

    End Sub

    Private Sub lblVistaPrevia_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lblVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblVistaPrevia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen
    End Sub

    Private Sub pictImprimir_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictImprimir_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub

    Private Sub lblImprimir_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lblImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblImprimir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub

End Class
