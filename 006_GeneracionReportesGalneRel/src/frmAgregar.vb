''' <summary>
''' Collects product lines typed into six text boxes into a grid, then, when the form closes, copies
''' the grid back into frmNotaEntrega's matching text boxes, one line per row. Enter moves through
''' the fields in a fixed order, and Enter on the last field adds the row. Escape closes the form,
''' which triggers the copy.
''' </summary>
Public Class frmAgregar

    Private Sub frmAgregarProductos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        ' The target boxes are cleared first so the loop rebuilds them from the grid instead of
        ' appending to what an earlier close left there.
        frmNotaEntrega.txtMarca.Text = ""
        frmNotaEntrega.txtNumero2.Text = ""
        frmNotaEntrega.txtCantidad.Text = ""
        frmNotaEntrega.txtEnvase.Text = ""
        frmNotaEntrega.txtContenido.Text = ""
        frmNotaEntrega.txtKilos.Text = ""


        ' Cell indexes 0 to 5 must stay in the same order as the arguments to Rows.Add in Agregar.
        ' For example, two rows give each target box two values, each ending in a newline.
        For Each row As DataGridViewRow In dtagridviewProductos.Rows
            frmNotaEntrega.txtMarca.Text &= row.Cells(0).Value & vbNewLine
            frmNotaEntrega.txtNumero2.Text &= row.Cells(1).Value & vbNewLine
            frmNotaEntrega.txtCantidad.Text &= row.Cells(2).Value & vbNewLine
            frmNotaEntrega.txtEnvase.Text &= row.Cells(3).Value & vbNewLine
            frmNotaEntrega.txtContenido.Text &= row.Cells(4).Value & vbNewLine
            frmNotaEntrega.txtKilos.Text &= row.Cells(5).Value & vbNewLine
        Next

        frmNotaEntrega.txtPrecintos.Focus()

    End Sub

    Private Sub frmAgregarProductos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only direct children of the form are visited. The colour handlers go only on text boxes,
        ' but KeyUp goes on every child control, so Escape also closes the form from the grid or
        ' the button.
        For Each ctl As Control In Me.Controls

            If TypeOf ctl Is TextBox Then

                AddHandler ctl.GotFocus, AddressOf txt2_GotFocus
                AddHandler ctl.LostFocus, AddressOf txt2_LostFocus

            End If


            AddHandler ctl.KeyUp, AddressOf txt2_KeyUp

        Next

        txtMarca.Focus()

    End Sub

    Private Sub txt2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim value As TextBox = DirectCast(sender, TextBox)

        value.BackColor = Color.LightGreen

    End Sub

    Private Sub txt2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim value As TextBox = DirectCast(sender, TextBox)

        value.BackColor = Color.White

    End Sub

    Private Sub txt2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter AndAlso TypeOf sender Is TextBox Then

            Dim value As TextBox = DirectCast(sender, TextBox)


            ' The routing depends on the control names as strings, so renaming a text box silently
            ' breaks its Enter step.
            Select Case value.Name
                Case "txtMarca"
                    txtNumero.Focus()

                Case "txtNumero"
                    txtCantidad.Focus()

                Case "txtCantidad"
                    txtEnvase.Focus()

                Case "txtEnvase"
                    txtContenido.Focus()

                Case "txtContenido"
                    txtKilos.Focus()

                Case "txtKilos"
                    Agregar()
                    txtMarca.Focus()
            End Select

        ElseIf e.KeyCode = Keys.Escape Then

            Me.Close()

        End If

    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click

        Agregar()

    End Sub
    Private Sub Agregar()
        ' A row is added when at least one field has text. Only an entry with all six fields empty
        ' is ignored.
        If txtMarca.Text <> "" Or txtNumero.Text <> "" Or txtCantidad.Text <> "" Or txtEnvase.Text <> "" Or txtContenido.Text <> "" Or txtKilos.Text <> "" Then

            dtagridviewProductos.Rows.Add(txtMarca.Text, txtNumero.Text, txtCantidad.Text, txtEnvase.Text, txtContenido.Text, txtKilos.Text)

            txtMarca.Text = ""
            txtNumero.Text = ""
            txtCantidad.Text = ""
            txtEnvase.Text = ""
            txtContenido.Text = ""
            txtKilos.Text = ""

        End If

    End Sub
    Private Sub pictEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictEliminar.Click

        If dtagridviewProductos.SelectedRows.Count > 0 Then
            ' Only the first selected row is removed, even when several are selected.
            dtagridviewProductos.Rows.Remove(dtagridviewProductos.SelectedRows(0))
        End If

    End Sub

End Class
