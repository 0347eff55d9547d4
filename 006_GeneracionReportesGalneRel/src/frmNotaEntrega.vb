' Fills and prints a delivery-note report from the text boxes on this form. Each box's Tag names a
' report parameter. When a changed box loses focus, ActualizarCampo pushes its text to the form's
' own ReportViewer1, and printing uses that viewer. The six product boxes instead open the
' frmAgregar dialog on focus and push all six columns once it closes. Preview copies every box
' into the viewer on frmNotaEntregaVistaPrevia and refreshes it once.
Imports Microsoft.Reporting.WinForms

Public Class frmNotaEntrega

    ''' <summary>
    ''' Text of the focused box when it gained focus, compared on LostFocus so that unchanged fields
    ''' cause no report refresh. One field serves every box, so it only means anything for the box
    ''' that currently has focus.
    ''' </summary>
    Private ValorAnterior As String

    ''' <summary>
    ''' The handlers are attached here rather than with Handles, so adding a TextBox to the form
    ''' wires it up with no further code. Only boxes sitting directly in Me.Controls are wired, not
    ''' those inside containers.
    ''' </summary>
    Private Sub frmNotaEntrega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReportViewer1.RefreshReport()

        For Each c As Control In Me.Controls
            If TypeOf (c) Is TextBox Then
                ' These six product boxes get no KeyUp handler, so Enter and Escape do nothing in
                ' them. Focusing one opens the dialog instead.
                If c.Name = "txtMarca" Or c.Name = "txtNumero2" Or c.Name = "txtCantidad" _
                Or c.Name = "txtEnvase" Or c.Name = "txtContenido" Or c.Name = "txtKilos" Then
                    AddHandler CType(c, TextBox).GotFocus, AddressOf txt_GotFocusProductos
                    AddHandler CType(c, TextBox).LostFocus, AddressOf txt_LostFocusProductos
                Else
                    AddHandler CType(c, TextBox).GotFocus, AddressOf txt_GotFocus
                    AddHandler CType(c, TextBox).LostFocus, AddressOf txt_LostFocus
                    AddHandler CType(c, TextBox).KeyUp, AddressOf txt_KeyUp
                End If
            End If
        Next

        txtNumero.Focus()
    End Sub

    ''' <summary>
    ''' Highlights the box and mirrors its text into the enlarged panel. AccessibleDescription
    ''' serves as the field's caption there.
    ''' </summary>
    Private Sub txt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        txt.BackColor = Color.LightGreen
        ValorAnterior = txt.Text

        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = txt.Text
        lblCampoSeleccionado.Text = txt.AccessibleDescription
    End Sub

    ''' <summary>
    ''' Sends the value to the report only if the text differs from ValorAnterior. Moving through
    ''' fields without typing therefore does not refresh the viewer.
    ''' </summary>
    Private Sub txt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        txt.BackColor = Color.White

        If ValorAnterior <> txt.Text Then
            ActualizarCampo(txt.Tag, txt.Text)
        End If

        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""
    End Sub

    Private Sub txt_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves to the next field, and from txtDNI wraps back to txtNumero. Escape
        ' ends the whole application.
        If e.KeyCode = Keys.Enter Then
            If CType(sender, TextBox).Name = "txtDNI" Then
                txtNumero.Focus()
            Else
                Windows.Forms.SendKeys.Send(vbTab)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            End
        End If

        ' Runs on every key release, so the enlarged copy follows the box as the user types.
        txtCampoSeleccionado.Text = sender.text
    End Sub

    ''' <summary>
    ''' Does the same highlighting and panel setup as txt_GotFocus, then defers the product dialog.
    ''' </summary>
    Private Sub txt_GotFocusProductos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        txt.BackColor = Color.LightGreen
        ValorAnterior = txt.Text

        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = txt.Text
        lblCampoSeleccionado.Text = txt.AccessibleDescription

        ' Opened once the click that focused the column is done: opened inside it, the column keeps
        ' that click's mouse capture under Mono and the next click anywhere focuses it again.
        BeginInvoke(New MethodInvoker(AddressOf AgregarProductos))
    End Sub

    Private Sub AgregarProductos()
        Try
            ' Any exception from the dialog is shown to the user, and focus still moves on.
            frmAgregar.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The dialog wrote its rows into the six columns while none had focus, so they reach the
        ' print report here.
        For Each txt As TextBox In New TextBox() {txtMarca, txtNumero2, txtCantidad, txtEnvase, txtContenido, txtKilos}
            ActualizarCampo(txt.Tag, txt.Text)
        Next
        ' Focus moves past the product columns, which fires the LostFocus of the column that
        ' opened the dialog and hides the panel.
        txtPrecintos.Focus()
    End Sub

    ''' <summary>
    ''' Identical to txt_LostFocus. It is kept separate only because the product boxes are wired to
    ''' their own handler pair.
    ''' </summary>
    Private Sub txt_LostFocusProductos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        txt.BackColor = Color.White

        If ValorAnterior <> txt.Text Then
            ActualizarCampo(txt.Tag, txt.Text)
        End If

        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""
    End Sub

    Private Sub pictVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPrevia()
    End Sub

    Private Sub lblVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.Click
        VistaPrevia()
    End Sub

    ''' <summary>
    ''' Every box is copied into the preview form's viewer, not just the changed ones. The preview
    ''' therefore does not depend on what ActualizarCampo has already sent to ReportViewer1.
    ''' </summary>
    Private Sub VistaPrevia()
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Then
                ' Blank boxes are sent too, so the preview matches the screen.
                ActualizarCampoVistaPrevia(c.Tag, c.Text)
            End If
        Next

        txtNumero.Focus()
        ' The form is shown before refreshing, so its viewer renders with the parameters just set.
        frmNotaEntregaVistaPrevia.Show()
        frmNotaEntregaVistaPrevia.ReportViewer1.RefreshReport()
    End Sub

    Private Sub pictImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.Click
        ' Prints the hidden viewer. It holds the values ActualizarCampo sent when a changed field
        ' lost focus and the product columns once the dialog closed.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub lblImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImprimir.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Sets a single parameter on the preview viewer without refreshing it. VistaPrevia refreshes
    ''' once after all boxes have been set, instead of once per box.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(ByVal NombreParametro As String, ByVal Valor As String)
        Dim Parametro As New ReportParameter
        Parametro.Name = NombreParametro
        Parametro.Values.Add(Valor)
        Dim Parametros As ReportParameter() = New ReportParameter() {Parametro}
        frmNotaEntregaVistaPrevia.ReportViewer1.LocalReport.SetParameters(Parametros)
    End Sub

    ''' <summary>
    ''' Wraps one value in a one-element ReportParameter array, so only that parameter changes and
    ''' the others keep their earlier values. It then redraws the report. For example, a box tagged
    ''' X whose text changes to 15 sends parameter X with value 15.
    ''' </summary>
    Private Sub ActualizarCampo(ByVal NombreParametro As String, ByVal Valor As String)
        Dim Parametro As New ReportParameter
        Parametro.Name = NombreParametro
        Parametro.Values.Add(Valor)
        Dim Parametros As ReportParameter() = New ReportParameter() {Parametro}
        ReportViewer1.LocalReport.SetParameters(Parametros)
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' The picture and label of each button share one highlight and are colored together, so the
    ''' pair behaves as a single button whichever part the pointer is over.
    ''' </summary>
    Private Sub pictVistaPrevia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictVistaPrevia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen
    End Sub

    Private Sub lblVistaPrevia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblVistaPrevia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen
    End Sub

    Private Sub pictImprimir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictImprimir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub

    Private Sub lblImprimir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblImprimir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub
End Class
