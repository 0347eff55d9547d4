''' <summary>
''' Lets the user build a list of products in a grid and, when the form closes, copies that list
''' into the matching text boxes of frmAutorizacionImportacionExportacion, one line per product.
''' Agregar adds a grid row from the six input boxes and then clears them. On load, each text box
''' gets a green highlight while focused, and every control gets key handling. Enter moves to the
''' next field, and Escape closes the form, which also triggers the copy.
''' </summary>
Public Class frmAgregarProductos

    Private Sub frmAgregarProductos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim fila As DataGridViewRow
        ' The target boxes are emptied first so that each close replaces their contents instead of
        ' adding to an earlier list.
        frmAutorizacionImportacionExportacion.txtNombre.Text = ""
        frmAutorizacionImportacionExportacion.txtCertificado.Text = ""
        frmAutorizacionImportacionExportacion.txtCantidad.Text = ""
        frmAutorizacionImportacionExportacion.txtLoteSerie.Text = ""
        frmAutorizacionImportacionExportacion.txtFechaVencimiento.Text = ""
        frmAutorizacionImportacionExportacion.txtValorFCA.Text = ""

        ' Each row adds one CRLF-ended line to every target box, so line n of each box belongs to
        ' product n. For example, two rows named A and B give txtNombre "A", CRLF, "B", CRLF.
        For Each fila In Me.dtagridviewProductos.Rows
            frmAutorizacionImportacionExportacion.txtNombre.Text &= fila.Cells(0).Value & vbCrLf
            frmAutorizacionImportacionExportacion.txtCertificado.Text &= fila.Cells(1).Value & vbCrLf
            frmAutorizacionImportacionExportacion.txtCantidad.Text &= fila.Cells(2).Value & vbCrLf
            frmAutorizacionImportacionExportacion.txtLoteSerie.Text &= fila.Cells(3).Value & vbCrLf
            frmAutorizacionImportacionExportacion.txtFechaVencimiento.Text &= fila.Cells(4).Value & vbCrLf
            frmAutorizacionImportacionExportacion.txtValorFCA.Text &= fila.Cells(5).Value & vbCrLf
        Next
    End Sub

    Private Sub frmAgregarProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf (ctl) Is TextBox Then
                ' These two handlers cast the sender to TextBox, so they are attached only to text
                ' boxes, while KeyUp goes to every control.
                AddHandler ctl.GotFocus, AddressOf txt2_GotFocus
                AddHandler ctl.LostFocus, AddressOf txt2_LostFocus
            End If
            AddHandler ctl.KeyUp, AddressOf txt2_KeyUp
        Next ctl
    End Sub
    Private Sub txt2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.LightGreen
    End Sub

    Private Sub txt2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = Color.White
    End Sub

    Private Sub txt2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter simulates a Tab press, moving focus to the next control in tab order.
            SendKeys.Send(Chr(Keys.Tab))
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Agregar()
    End Sub
    Private Sub Agregar()
        ' The cells are filled in column order 0 to 5, which matches the cell indices read when
        ' the form closes.
        Me.dtagridviewProductos.Rows.Add(txtNombre.Text, txtCertificado.Text, txtCantidad.Text, txtLoteSerie.Text, txtFechaVto.Text, txtValorFCA.Text)
        txtNombre.Text = ""
        txtCertificado.Text = ""
        txtCantidad.Text = ""
        txtLoteSerie.Text = ""
        txtFechaVto.Text = ""
        txtValorFCA.Text = ""
    End Sub
End Class
