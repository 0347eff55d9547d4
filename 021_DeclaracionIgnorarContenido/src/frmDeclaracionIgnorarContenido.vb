' Drives a data-entry form whose text boxes fill the parameters of local reports, and prints or
' previews a front side and a back side. Load wires each top-level text box to focus and key
' handlers. Entering a box records its text in ValorAnterior; leaving it pushes a changed value to
' ReportViewer1 as a parameter named by the box's Tag, except the two code boxes, which are split
' into one parameter per character. Print and preview each start from a picture or label that
' opens a choice panel. Its front button pushes every box again before printing or opening the
' preview form, while its back button prints or previews the second report with no values sent.
Imports Microsoft.Reporting.WinForms

Public Class frmDeclaracionIgnorarContenido
    ''' <summary>
    ''' Text the focused box held when it was entered; txt_LostFocus compares against it so that
    ''' unchanged boxes send no parameter. All boxes share this one value, so it only has meaning
    ''' between one GotFocus and the LostFocus that follows it.
    ''' </summary>
    Public Property ValorAnterior() As String

    ''' <summary>
    ''' Me.Controls lists only the form's direct children, so text boxes placed inside panels get no
    ''' handlers. Text boxes get the highlight, parameter and Enter handlers; every other control
    ''' gets only the Escape handler. Any exception here stops the remaining steps and is only
    ''' reported in a message box.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim c As Control

            For Each c In Me.Controls

                If TypeOf c Is TextBox Then

                    AddHandler c.GotFocus, AddressOf txt_GotFocus
                    AddHandler c.LostFocus, AddressOf txt_LostFocus
                    AddHandler c.KeyUp, AddressOf txt_KeyUp
                Else
                    AddHandler c.KeyUp, AddressOf control_KeyUp
                End If

            Next

            txtAduana.Focus()
            ReportViewer1.RefreshReport()
            ReportViewer2.RefreshReport()
        Catch ex As Exception
            MsgBox("Error faltan componentes: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one single-valued parameter to the front report in ReportViewer1. It does not call
    ''' RefreshReport, so the value is only used when that report is next rendered or printed.
    ''' </summary>
    Private Sub ActualizarCampo(ByVal NombreParametro As String, ByVal Valor As String)
        Dim ReportParameter As New ReportParameter
        ReportParameter.Name = NombreParametro
        ReportParameter.Values.Add(Valor)
        Dim ReportParameters As ReportParameter() = {ReportParameter}
        Me.ReportViewer1.LocalReport.SetParameters(ReportParameters)
    End Sub

    ''' <summary>
    ''' Works like ActualizarCampo but targets the viewer on the default instance of the preview
    ''' form, so VistaPrevia must set every value before it shows that form.
    ''' </summary>
    Private Sub ActualizarCampoVistaPrevia(ByVal NombreParametro As String, ByVal Valor As String)
        Dim ReportParameter As New ReportParameter
        ReportParameter.Name = NombreParametro
        ReportParameter.Values.Add(Valor)
        Dim ReportParameters As ReportParameter() = {ReportParameter}
        frmVistaPreviaDeclaracionIgnorarContenido.ReportViewer1.LocalReport.SetParameters(ReportParameters)
        ' The report refreshes once per parameter, so a preview with N fields renders N
        ' times.
        frmVistaPreviaDeclaracionIgnorarContenido.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Highlights the entered box and copies its text and AccessibleDescription into the
    ''' selected-field panel, which echoes the box being edited.
    ''' </summary>
    Private Sub txt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.LightGreen
        ValorAnterior = txt.Text
        panelCampoSeleccionado.Visible = True
        txtCampoSeleccionado.Text = txt.Text
        lblCampoSeleccionado.Text = txt.AccessibleDescription
    End Sub

    ''' <summary>
    ''' Restores the background and pushes the text to the front report only when it differs from
    ''' ValorAnterior. The selected-field panel is hidden and cleared either way.
    ''' </summary>
    Private Sub txt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.White
        If ValorAnterior <> txt.Text Then
            Dim campo As String = txt.Text
            ' The branch goes by Name, not Tag, because txtCodigo2 carries the Tag "Codigo1". Each
            ' of the five code characters goes to its own report parameter: "AB12C" sets
            ' Codigo1_1="A" through Codigo1_5="C", and the places a shorter code leaves free are
            ' sent blank. MaxLength 5 on both code boxes keeps the index at or below 4.
            If txt.Name = "txtCodigo1" Then
                If campo.Length > 0 Then
                    Me.ActualizarCampo("Codigo1_1", campo.Substring(0, 1))
                Else
                    Me.ActualizarCampo("Codigo1_1", "")
                End If
                If campo.Length > 1 Then
                    Me.ActualizarCampo("Codigo1_2", campo.Substring(1, 1))
                Else
                    Me.ActualizarCampo("Codigo1_2", "")
                End If
                If campo.Length > 2 Then
                    Me.ActualizarCampo("Codigo1_3", campo.Substring(2, 1))
                Else
                    Me.ActualizarCampo("Codigo1_3", "")
                End If
                If campo.Length > 3 Then
                    Me.ActualizarCampo("Codigo1_4", campo.Substring(3, 1))
                Else
                    Me.ActualizarCampo("Codigo1_4", "")
                End If
                If campo.Length > 4 Then
                    Me.ActualizarCampo("Codigo1_5", campo.Substring(4, 1))
                Else
                    Me.ActualizarCampo("Codigo1_5", "")
                End If
            ElseIf txt.Name = "txtCodigo2" Then
                If campo.Length > 0 Then
                    Me.ActualizarCampo("Codigo2_1", campo.Substring(0, 1))
                Else
                    Me.ActualizarCampo("Codigo2_1", "")
                End If
                If campo.Length > 1 Then
                    Me.ActualizarCampo("Codigo2_2", campo.Substring(1, 1))
                Else
                    Me.ActualizarCampo("Codigo2_2", "")
                End If
                If campo.Length > 2 Then
                    Me.ActualizarCampo("Codigo2_3", campo.Substring(2, 1))
                Else
                    Me.ActualizarCampo("Codigo2_3", "")
                End If
                If campo.Length > 3 Then
                    Me.ActualizarCampo("Codigo2_4", campo.Substring(3, 1))
                Else
                    Me.ActualizarCampo("Codigo2_4", "")
                End If
                If campo.Length > 4 Then
                    Me.ActualizarCampo("Codigo2_5", campo.Substring(4, 1))
                Else
                    Me.ActualizarCampo("Codigo2_5", "")
                End If
            Else
                ' Any other box sends its whole text under the name stored in its Tag. An emptied
                ' box sends an empty string, which clears the value that parameter held before.
                ActualizarCampo(txt.Tag, campo)
            End If
        End If
        panelCampoSeleccionado.Visible = False
        txtCampoSeleccionado.Text = ""
        lblCampoSeleccionado.Text = ""
    End Sub

    ''' <summary>
    ''' Pushes the text of whichever top-level text box has focus, under its Tag name, without
    ''' splitting the code boxes.
    ''' </summary>
    Private Sub ActualizarCampos()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox AndAlso c.Focused Then
                ActualizarCampo(c.Tag, c.Text)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Re-sends every non-empty box before printing, so the printed front matches the screen even
    ''' when the box being edited never lost focus, for example after clicking a picture. Empty
    ''' boxes are skipped and keep the value they last received. For the code boxes only the
    ''' positions the text reaches are set: with "AB", Codigo1_1 and Codigo1_2 are resent, while
    ''' Codigo1_3 to Codigo1_5 keep what txt_LostFocus last wrote.
    ''' </summary>
    Private Sub ActualizarCamposImprimir()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox AndAlso c.Text <> "" Then
                If c.Name = "txtCodigo1" Then
                    If c.Text.Length > 0 Then ActualizarCampo("Codigo1_1", c.Text.Substring(0, 1))
                    If c.Text.Length > 1 Then ActualizarCampo("Codigo1_2", c.Text.Substring(1, 1))
                    If c.Text.Length > 2 Then ActualizarCampo("Codigo1_3", c.Text.Substring(2, 1))
                    If c.Text.Length > 3 Then ActualizarCampo("Codigo1_4", c.Text.Substring(3, 1))
                    If c.Text.Length > 4 Then ActualizarCampo("Codigo1_5", c.Text.Substring(4, 1))
                ElseIf c.Name = "txtCodigo2" Then
                    If c.Text.Length > 0 Then ActualizarCampo("Codigo2_1", c.Text.Substring(0, 1))
                    If c.Text.Length > 1 Then ActualizarCampo("Codigo2_2", c.Text.Substring(1, 1))
                    If c.Text.Length > 2 Then ActualizarCampo("Codigo2_3", c.Text.Substring(2, 1))
                    If c.Text.Length > 3 Then ActualizarCampo("Codigo2_4", c.Text.Substring(3, 1))
                    If c.Text.Length > 4 Then ActualizarCampo("Codigo2_5", c.Text.Substring(4, 1))
                Else
                    ActualizarCampo(c.Tag, c.Text)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enter simulates Tab through SendKeys, which moves focus to the next control in tab order and
    ''' so triggers the LostFocus push. Escape ends the whole application at once with End, which
    ''' raises no form closing events. The selected-field echo is refreshed on every key release,
    ''' read late-bound from sender.
    ''' </summary>
    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        ElseIf e.KeyCode = Keys.Escape Then
            End
        End If
        txtCampoSeleccionado.Text = sender.text
    End Sub
    ''' <summary>
    ''' Escape handler for the non-text controls, with the same immediate End.
    ''' </summary>
    Private Sub control_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            End
        End If
    End Sub

    ''' <summary>
    ''' The picture and its label act as one button; both open the print choice panel.
    ''' </summary>
    Private Sub pictImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.Click
        ImprimirOpcion()
    End Sub

    Private Sub lblImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImprimir.Click
        ImprimirOpcion()
    End Sub

    ''' <summary>
    ''' Parameters must be pushed before PrintDialog, because the dialog prints ReportViewer1's
    ''' current LocalReport.
    ''' </summary>
    Private Sub Imprimir()
        ActualizarCamposImprimir()
        Me.ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Builds the front preview by copying every top-level text box into the preview form's
    ''' parameters, with the code boxes sent one character per parameter. It then shows that form
    ''' modally, so this method returns only after the preview closes.
    ''' </summary>
    Private Sub VistaPrevia()
        Dim c As Control
        'cargo los valores para mostrar en el informe de vista previa
        For Each c In Me.Controls
            ' Blank boxes are sent too, so the preview matches the screen.
            If TypeOf c Is TextBox Then
                If c.Name = "txtCodigo1" Then
                    If c.Text.Length > 0 Then
                        ActualizarCampoVistaPrevia("Codigo1_1", c.Text.Substring(0, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo1_1", "")
                    End If
                    If c.Text.Length > 1 Then
                        ActualizarCampoVistaPrevia("Codigo1_2", c.Text.Substring(1, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo1_2", "")
                    End If
                    If c.Text.Length > 2 Then
                        ActualizarCampoVistaPrevia("Codigo1_3", c.Text.Substring(2, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo1_3", "")
                    End If
                    If c.Text.Length > 3 Then
                        ActualizarCampoVistaPrevia("Codigo1_4", c.Text.Substring(3, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo1_4", "")
                    End If
                    If c.Text.Length > 4 Then
                        ActualizarCampoVistaPrevia("Codigo1_5", c.Text.Substring(4, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo1_5", "")
                    End If
                ElseIf c.Name = "txtCodigo2" Then
                    If c.Text.Length > 0 Then
                        ActualizarCampoVistaPrevia("Codigo2_1", c.Text.Substring(0, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo2_1", "")
                    End If
                    If c.Text.Length > 1 Then
                        ActualizarCampoVistaPrevia("Codigo2_2", c.Text.Substring(1, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo2_2", "")
                    End If
                    If c.Text.Length > 2 Then
                        ActualizarCampoVistaPrevia("Codigo2_3", c.Text.Substring(2, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo2_3", "")
                    End If
                    If c.Text.Length > 3 Then
                        ActualizarCampoVistaPrevia("Codigo2_4", c.Text.Substring(3, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo2_4", "")
                    End If
                    If c.Text.Length > 4 Then
                        ActualizarCampoVistaPrevia("Codigo2_5", c.Text.Substring(4, 1))
                    Else
                        ActualizarCampoVistaPrevia("Codigo2_5", "")
                    End If
                Else
                    ' The Tag gives the parameter name, as in txt_LostFocus.
                    ActualizarCampoVistaPrevia(c.Tag, c.Text)
                End If
            End If
        Next
        ' ShowDialog blocks until the preview form is closed.
        frmVistaPreviaDeclaracionIgnorarContenido.ShowDialog()
    End Sub

    ''' <summary>
    ''' The two choice panels exclude each other: opening one hides the other.
    ''' </summary>
    Private Sub VistaPreviaOpcion()
        panelVistaPrevia.Visible = True
        panelImprimir.Visible = False
    End Sub

    ''' <summary>
    ''' Counterpart of VistaPreviaOpcion for the print choice.
    ''' </summary>
    Private Sub ImprimirOpcion()
        panelVistaPrevia.Visible = False
        panelImprimir.Visible = True
    End Sub

    ''' <summary>
    ''' The preview picture and its label open the same choice panel.
    ''' </summary>
    Private Sub pictVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.Click
        VistaPreviaOpcion()
    End Sub

    Private Sub lblVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.Click
        VistaPreviaOpcion()
    End Sub

    ''' <summary>
    ''' Hovering the picture or its label turns both LightGreen, and leaving either restores both to
    ''' LightSteelBlue, so the pair looks like a single button.
    ''' </summary>
    Private Sub pictVistaPrevia_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictVistaPrevia_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen
    End Sub

    Private Sub lblVistaPrevia_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVistaPrevia.MouseLeave
        lblVistaPrevia.BackColor = Color.LightSteelBlue
        pictVistaPrevia.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblVistaPrevia_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblVistaPrevia.MouseMove
        lblVistaPrevia.BackColor = Color.LightGreen
        pictVistaPrevia.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' The same paired hover colouring, applied to the print picture and its label.
    ''' </summary>
    Private Sub pictImprimir_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub pictImprimir_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub

    Private Sub lblImprimir_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImprimir.MouseLeave
        lblImprimir.BackColor = Color.LightSteelBlue
        pictImprimir.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub lblImprimir_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblImprimir.MouseMove
        lblImprimir.BackColor = Color.LightGreen
        pictImprimir.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Closes the choice panel, then resends the front parameters and opens the print dialog.
    ''' </summary>
    Private Sub btnImprimirFrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirFrente.Click
        panelImprimir.Visible = False
        Me.Imprimir()
    End Sub

    ''' <summary>
    ''' The back side prints ReportViewer2 directly. No parameters are set on it anywhere in this
    ''' form.
    ''' </summary>
    Private Sub btnImprimirDorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirDorso.Click
        panelImprimir.Visible = False
        Me.ReportViewer2.PrintDialog()
    End Sub

    Private Sub btnVistaPreviaFrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVistaPreviaFrente.Click
        panelVistaPrevia.Visible = False
        Me.VistaPrevia()
    End Sub

    ''' <summary>
    ''' Opens the back preview form modally without passing it any values.
    ''' </summary>
    Private Sub btnVistaPreviaDorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVistaPreviaDorso.Click
        panelVistaPrevia.Visible = False
        frmVistaPreviaDeclaracionIgnorarContenidoDorso.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cancel only hides the panel and changes no parameters.
    ''' </summary>
    Private Sub btnImprimirCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirCancelar.Click
        panelImprimir.Visible = False
    End Sub

    ''' <summary>
    ''' Same for the preview choice panel.
    ''' </summary>
    Private Sub btnVistaPreviaCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVistaPreviaCancelar.Click
        panelVistaPrevia.Visible = False
    End Sub
End Class
