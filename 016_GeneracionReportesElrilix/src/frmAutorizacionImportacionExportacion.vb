' Builds an import/export authorization report from the form's text boxes, where each box's Tag
' names the report parameter that receives its text. Load attaches focus and key handlers to the
' form's direct child controls. A changed box pushes its one value into this form's ReportViewer1
' when it loses focus. Focusing any of the six product boxes opens the product dialog instead, and
' all six values are pushed after it closes. The preview copies every box at once into a separate
' preview form's viewer, while printing uses this form's viewer as it stands.
Imports Microsoft.Reporting.WinForms

Public Class frmAutorizacionImportacionExportacion
    ''' <summary>
    ''' Text a box had when it gained focus. Its LostFocus handler compares against it, and only one
    ''' value is kept, shared by whichever box last gained focus.
    ''' </summary>
    Dim c_ValorAnterior As String
    Public Property ValorAnterior() As String
        Get
            Return c_ValorAnterior
        End Get
        Set(ByVal value As String)
            c_ValorAnterior = value
        End Set
    End Property
    ''' <summary>
    ''' Only controls directly in Me.Controls are visited, so controls inside panels or other
    ''' containers get none of these handlers.
    ''' </summary>
    Private Sub frmAutorizacionImportacionExportacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each cont As Control In Me.Controls
            If TypeOf (cont) Is System.Windows.Forms.TextBox Then
                If cont.Name = "txtNombre" Or cont.Name = "txtCertificado" Or cont.Name = "txtCantidad" Or cont.Name = "txtLoteSerie" Or cont.Name = "txtFechaVencimiento" Or cont.Name = "txtValorFCA" Then
                    AddHandler cont.GotFocus, AddressOf txt_GotFocusProductos
                    AddHandler cont.LostFocus, AddressOf txt_LostFocusProductos
                Else
                    AddHandler cont.GotFocus, AddressOf txt_GotFocus
                    AddHandler cont.LostFocus, AddressOf txt_LostFocus
                    AddHandler cont.KeyUp, AddressOf txt_KeyUp
                End If
            Else
                ' Controls that are not text boxes get only the Escape handler.
                AddHandler cont.KeyUp, AddressOf control_KeyUp
            End If
        Next
        Me.txtImportadorExportador.Focus()
    End Sub
    ''' <summary>
    ''' Highlights the box, saves its starting text for txt_LostFocus, and shows the selection panel
    ''' with the box's text and its AccessibleDescription as the caption.
    ''' </summary>
    Private Sub txt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Caja As TextBox = CType(sender, TextBox)
        Caja.BackColor = Color.LightGreen
        Me.ValorAnterior = Caja.Text
        Me.panelCampoSeleccionado.Visible = True
        Me.txtCampoSeleccionado.Text = Caja.Text
        Me.lblCampoSeleccionado.Text = Caja.AccessibleDescription
    End Sub
    Private Sub txt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Caja As TextBox = CType(sender, TextBox)
        Caja.BackColor = Color.White
        ' Only an edited value reaches the report, so tabbing through a box still holding "ABC"
        ' sets no parameter and causes no refresh.
        If Me.ValorAnterior <> Caja.Text Then
            ActualizarCampo(Caja.Tag, Caja.Text)
        End If
        Me.panelCampoSeleccionado.Visible = False
        Me.txtCampoSeleccionado.Text = ""
        Me.lblCampoSeleccionado.Text = ""
    End Sub
    ''' <summary>
    ''' Enter becomes a Tab, so focus moves on and the box's LostFocus pushes the value. Escape ends
    ''' the whole program at once.
    ''' </summary>
    Private Sub txt_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.Escape Then
            End
        End If
        ' This runs after every key release, including Enter, so the selection panel follows the
        ' text as it is typed.
        Me.txtCampoSeleccionado.Text = sender.text
    End Sub
    ''' <summary>
    ''' Gives controls other than text boxes the same Escape exit as the boxes.
    ''' </summary>
    Private Sub control_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            End
        End If
    End Sub
    ''' <summary>
    ''' Does the same highlighting and bookkeeping as txt_GotFocus before queuing the product
    ''' dialog.
    ''' </summary>
    Private Sub txt_GotFocusProductos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Caja As TextBox = CType(sender, TextBox)
        Caja.BackColor = Color.LightGreen
        Me.ValorAnterior = Caja.Text
        Me.panelCampoSeleccionado.Visible = True
        Me.txtCampoSeleccionado.Text = Caja.Text
        Me.lblCampoSeleccionado.Text = Caja.AccessibleDescription
        ' Opened once the click that focused the box is done: opened inside it, the box keeps that
        ' click's mouse capture under Mono and the next click anywhere focuses it again.
        BeginInvoke(New MethodInvoker(AddressOf AgregarProductos))
    End Sub
    Private Sub AgregarProductos()
        Try
            ' The dialog opens each time a product box gains focus, and any exception it throws is
            ' shown to the user.
            frmAgregarProductos.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The dialog wrote its rows into the six product boxes while none had focus, so they reach
        ' the print report here.
        For Each Caja As TextBox In New TextBox() {txtNombre, txtCertificado, txtCantidad, txtLoteSerie, txtFechaVencimiento, txtValorFCA}
            ' All six are pushed regardless of ValorAnterior, and each call refreshes the report,
            ' so one dialog close refreshes it six times.
            ActualizarCampo(Caja.Tag, Caja.Text)
        Next
        ' Moving focus off the product boxes stops the closed dialog from handing focus back, which
        ' would raise GotFocus and open it again.
        txtPesoNetoKg.Focus()
    End Sub
    ''' <summary>
    ''' ValorAnterior here still holds the text from before the dialog opened, so text the dialog
    ''' wrote counts as a change.
    ''' </summary>
    Private Sub txt_LostFocusProductos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Caja As TextBox = CType(sender, TextBox)
        Caja.BackColor = Color.White
        If Me.ValorAnterior <> Caja.Text Then
            ActualizarCampo(Caja.Tag, Caja.Text)
        End If
        Me.panelCampoSeleccionado.Visible = False
        Me.txtCampoSeleccionado.Text = ""
        Me.lblCampoSeleccionado.Text = ""
    End Sub
    ''' <summary>
    ''' Sets one parameter, named by the caller from a box's Tag, and then re-renders the report.
    ''' Parameters not named here keep the values set earlier, which lets boxes be pushed one at a
    ''' time. Nothing here catches errors, so they reach the focus handler that called it.
    ''' </summary>
    Private Sub ActualizarCampo(ByVal NombreParametro As String, ByVal Valor As String)
        Dim razon As ReportParameter = New ReportParameter()
        Dim reportParameters() As ReportParameter
        razon.Name = NombreParametro
        razon.Values.Add(Valor)
        reportParameters = New ReportParameter() {razon}
        Me.ReportViewer1.LocalReport.SetParameters(reportParameters)
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Same as ActualizarCampo, but it targets the viewer on the preview form reached through its
    ''' default instance.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(ByVal NombreParametro As String, ByVal Valor As String)
        Dim razon As ReportParameter = New ReportParameter()
        Dim reportParameters() As ReportParameter
        razon.Name = NombreParametro
        razon.Values.Add(Valor)
        reportParameters = New ReportParameter() {razon}
        frmVistaPreviaAutorizacionImportacionExportacion.ReportViewer1.LocalReport.SetParameters(reportParameters)
        frmVistaPreviaAutorizacionImportacionExportacion.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Blank or whitespace-only boxes are sent as empty values, so their parameters on the preview
    ''' report do not keep any value set earlier.
    ''' </summary>
    Private Sub VistaPrevia()
        ' Each text box costs one SetParameters call and one refresh, so twenty boxes re-render
        ' the preview twenty times before it opens.
        For Each cont As Control In Me.Controls
            If TypeOf (cont) Is System.Windows.Forms.TextBox Then
                ' The test is on the trimmed text, but the untrimmed text is sent: "   " goes as
                ' "", while "  ABC " goes as "  ABC ".
                If Trim(cont.Text) <> "" Then
                    ActualizarCampoVistaPrevia(cont.Tag, cont.Text)
                Else
                    ActualizarCampoVistaPrevia(cont.Tag, "")
                End If
            End If
        Next
        ' Opens modally, so this form waits until the preview is closed.
        frmVistaPreviaAutorizacionImportacionExportacion.ShowDialog()
    End Sub

    ''' <summary>
    ''' The picture and its label both open the preview through the same path.
    ''' </summary>
    Private Sub pictVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPrevia()
    End Sub

    Private Sub lblVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.Click
        VistaPrevia()
    End Sub

    ''' <summary>
    ''' Prints this form's hidden viewer, which holds the values pushed when a box lost focus after
    ''' being changed and the product boxes once the product dialog closed.
    ''' </summary>
    Private Sub pictImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.Click
        Me.ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' The label and picture both print this form's viewer, without the copy step the preview uses.
    ''' </summary>
    Private Sub lblImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImprimir.Click
        Me.ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Each picture and label pair shares one hover look. Entering either one turns both light
    ''' green, and leaving either one restores both to LightSteelBlue.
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

    ''' <summary>
    ''' Works the same as the preview pair, for the print picture and its label.
    ''' </summary>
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
