<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorizacionImportacionExportacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutorizacionImportacionExportacion))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblVistaPrevia = New System.Windows.Forms.Label
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox
        Me.lblImprimir = New System.Windows.Forms.Label
        Me.pictImprimir = New System.Windows.Forms.PictureBox
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label
        Me.txtImportadorExportador = New System.Windows.Forms.TextBox
        Me.txtMedioTransporte = New System.Windows.Forms.TextBox
        Me.txtVapor = New System.Windows.Forms.TextBox
        Me.txtTerrestre = New System.Windows.Forms.TextBox
        Me.txtFechaEstimadaIngresoEgreso = New System.Windows.Forms.TextBox
        Me.txtPaisOrigen = New System.Windows.Forms.TextBox
        Me.txtPaisProcedencia = New System.Windows.Forms.TextBox
        Me.txtPaisDestino = New System.Windows.Forms.TextBox
        Me.txtMateriaPrima = New System.Windows.Forms.TextBox
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.txtCertificado = New System.Windows.Forms.TextBox
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.txtLoteSerie = New System.Windows.Forms.TextBox
        Me.txtFechaVencimiento = New System.Windows.Forms.TextBox
        Me.txtValorFCA = New System.Windows.Forms.TextBox
        Me.txtPesoNetoKg = New System.Windows.Forms.TextBox
        Me.txtRegistroDepositoDestino = New System.Windows.Forms.TextBox
        Me.txtDespachante = New System.Windows.Forms.TextBox
        Me.txtDomicilio = New System.Windows.Forms.TextBox
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtPiso = New System.Windows.Forms.TextBox
        Me.txtDepartamento = New System.Windows.Forms.TextBox
        Me.txtLocalidad = New System.Windows.Forms.TextBox
        Me.txtCodigoPostal = New System.Windows.Forms.TextBox
        Me.txtTelefono = New System.Windows.Forms.TextBox
        Me.txtProductoTerminado = New System.Windows.Forms.TextBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCampoSeleccionado.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 102)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(565, 742)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblVistaPrevia
        '
        Me.lblVistaPrevia.AutoSize = True
        Me.lblVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVistaPrevia.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaPrevia.Location = New System.Drawing.Point(17, 73)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(85, 20)
        Me.lblVistaPrevia.TabIndex = 118
        Me.lblVistaPrevia.Text = "Vista Previa"
        '
        'pictVistaPrevia
        '
        Me.pictVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictVistaPrevia.Image = CType(resources.GetObject("pictVistaPrevia.Image"), System.Drawing.Image)
        Me.pictVistaPrevia.Location = New System.Drawing.Point(26, 12)
        Me.pictVistaPrevia.Name = "pictVistaPrevia"
        Me.pictVistaPrevia.Size = New System.Drawing.Size(65, 61)
        Me.pictVistaPrevia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVistaPrevia.TabIndex = 117
        Me.pictVistaPrevia.TabStop = False
        '
        'lblImprimir
        '
        Me.lblImprimir.AutoSize = True
        Me.lblImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImprimir.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImprimir.Location = New System.Drawing.Point(130, 70)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 116
        Me.lblImprimir.Text = "Imprimir"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(130, 9)
        Me.pictImprimir.Name = "pictImprimir"
        Me.pictImprimir.Size = New System.Drawing.Size(63, 61)
        Me.pictImprimir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictImprimir.TabIndex = 115
        Me.pictImprimir.TabStop = False
        '
        'panelCampoSeleccionado
        '
        Me.panelCampoSeleccionado.Controls.Add(Me.txtCampoSeleccionado)
        Me.panelCampoSeleccionado.Controls.Add(Me.lblCampoSeleccionado)
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(215, 9)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(333, 89)
        Me.panelCampoSeleccionado.TabIndex = 223
        Me.panelCampoSeleccionado.Visible = False
        '
        'txtCampoSeleccionado
        '
        Me.txtCampoSeleccionado.Location = New System.Drawing.Point(6, 26)
        Me.txtCampoSeleccionado.Multiline = True
        Me.txtCampoSeleccionado.Name = "txtCampoSeleccionado"
        Me.txtCampoSeleccionado.Size = New System.Drawing.Size(320, 58)
        Me.txtCampoSeleccionado.TabIndex = 218
        '
        'lblCampoSeleccionado
        '
        Me.lblCampoSeleccionado.AutoSize = True
        Me.lblCampoSeleccionado.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCampoSeleccionado.ForeColor = System.Drawing.Color.Lime
        Me.lblCampoSeleccionado.Location = New System.Drawing.Point(3, 7)
        Me.lblCampoSeleccionado.Name = "lblCampoSeleccionado"
        Me.lblCampoSeleccionado.Size = New System.Drawing.Size(36, 16)
        Me.lblCampoSeleccionado.TabIndex = 220
        Me.lblCampoSeleccionado.Text = "......."
        '
        'txtImportadorExportador
        '
        Me.txtImportadorExportador.AccessibleDescription = "Nombre importador / exportador"
        Me.txtImportadorExportador.Location = New System.Drawing.Point(166, 314)
        Me.txtImportadorExportador.Name = "txtImportadorExportador"
        Me.txtImportadorExportador.Size = New System.Drawing.Size(389, 20)
        Me.txtImportadorExportador.TabIndex = 1
        Me.txtImportadorExportador.Tag = "NombreImportadorExportador"
        '
        'txtMedioTransporte
        '
        Me.txtMedioTransporte.AccessibleDescription = "Medio de transporte"
        Me.txtMedioTransporte.Location = New System.Drawing.Point(111, 336)
        Me.txtMedioTransporte.Name = "txtMedioTransporte"
        Me.txtMedioTransporte.Size = New System.Drawing.Size(115, 20)
        Me.txtMedioTransporte.TabIndex = 2
        Me.txtMedioTransporte.Tag = "MedioDeTransporte"
        '
        'txtVapor
        '
        Me.txtVapor.AccessibleDescription = "vapor"
        Me.txtVapor.Location = New System.Drawing.Point(267, 338)
        Me.txtVapor.Name = "txtVapor"
        Me.txtVapor.Size = New System.Drawing.Size(31, 20)
        Me.txtVapor.TabIndex = 3
        Me.txtVapor.Tag = "Vapor"
        '
        'txtTerrestre
        '
        Me.txtTerrestre.AccessibleDescription = "terrestre"
        Me.txtTerrestre.Location = New System.Drawing.Point(362, 337)
        Me.txtTerrestre.Name = "txtTerrestre"
        Me.txtTerrestre.Size = New System.Drawing.Size(31, 20)
        Me.txtTerrestre.TabIndex = 4
        Me.txtTerrestre.Tag = "Terrestre"
        '
        'txtFechaEstimadaIngresoEgreso
        '
        Me.txtFechaEstimadaIngresoEgreso.AccessibleDescription = "Fecha estimada de ingreso o egreso"
        Me.txtFechaEstimadaIngresoEgreso.Location = New System.Drawing.Point(183, 359)
        Me.txtFechaEstimadaIngresoEgreso.Name = "txtFechaEstimadaIngresoEgreso"
        Me.txtFechaEstimadaIngresoEgreso.Size = New System.Drawing.Size(372, 20)
        Me.txtFechaEstimadaIngresoEgreso.TabIndex = 5
        Me.txtFechaEstimadaIngresoEgreso.Tag = "FechaEstimadaIngresoEgreso"
        '
        'txtPaisOrigen
        '
        Me.txtPaisOrigen.AccessibleDescription = "Pais de origen"
        Me.txtPaisOrigen.Location = New System.Drawing.Point(85, 381)
        Me.txtPaisOrigen.Name = "txtPaisOrigen"
        Me.txtPaisOrigen.Size = New System.Drawing.Size(470, 20)
        Me.txtPaisOrigen.TabIndex = 6
        Me.txtPaisOrigen.Tag = "PaisOrigen"
        '
        'txtPaisProcedencia
        '
        Me.txtPaisProcedencia.AccessibleDescription = "Pais de procedencia (importación)"
        Me.txtPaisProcedencia.Location = New System.Drawing.Point(172, 402)
        Me.txtPaisProcedencia.Name = "txtPaisProcedencia"
        Me.txtPaisProcedencia.Size = New System.Drawing.Size(383, 20)
        Me.txtPaisProcedencia.TabIndex = 7
        Me.txtPaisProcedencia.Tag = "PaisProcedencia"
        '
        'txtPaisDestino
        '
        Me.txtPaisDestino.AccessibleDescription = "Pais de destino (exportación)"
        Me.txtPaisDestino.Location = New System.Drawing.Point(148, 423)
        Me.txtPaisDestino.Name = "txtPaisDestino"
        Me.txtPaisDestino.Size = New System.Drawing.Size(407, 20)
        Me.txtPaisDestino.TabIndex = 8
        Me.txtPaisDestino.Tag = "PaisDestino"
        '
        'txtMateriaPrima
        '
        Me.txtMateriaPrima.AccessibleDescription = "Materia prima"
        Me.txtMateriaPrima.Location = New System.Drawing.Point(402, 443)
        Me.txtMateriaPrima.Name = "txtMateriaPrima"
        Me.txtMateriaPrima.Size = New System.Drawing.Size(28, 20)
        Me.txtMateriaPrima.TabIndex = 10
        Me.txtMateriaPrima.Tag = "MateriaPrima"
        '
        'txtNombre
        '
        Me.txtNombre.AccessibleDescription = "Nombre"
        Me.txtNombre.Location = New System.Drawing.Point(21, 501)
        Me.txtNombre.Multiline = True
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(104, 106)
        Me.txtNombre.TabIndex = 11
        Me.txtNombre.Tag = "Nombre"
        '
        'txtCertificado
        '
        Me.txtCertificado.AccessibleDescription = "Certificado (si corresponde)"
        Me.txtCertificado.Location = New System.Drawing.Point(130, 501)
        Me.txtCertificado.Multiline = True
        Me.txtCertificado.Name = "txtCertificado"
        Me.txtCertificado.Size = New System.Drawing.Size(111, 106)
        Me.txtCertificado.TabIndex = 12
        Me.txtCertificado.Tag = "Certificado"
        '
        'txtCantidad
        '
        Me.txtCantidad.AccessibleDescription = "Cantidad"
        Me.txtCantidad.Location = New System.Drawing.Point(247, 501)
        Me.txtCantidad.Multiline = True
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(68, 106)
        Me.txtCantidad.TabIndex = 13
        Me.txtCantidad.Tag = "Cantidad"
        '
        'txtLoteSerie
        '
        Me.txtLoteSerie.AccessibleDescription = "Lote/Serie"
        Me.txtLoteSerie.Location = New System.Drawing.Point(322, 501)
        Me.txtLoteSerie.Multiline = True
        Me.txtLoteSerie.Name = "txtLoteSerie"
        Me.txtLoteSerie.Size = New System.Drawing.Size(63, 106)
        Me.txtLoteSerie.TabIndex = 14
        Me.txtLoteSerie.Tag = "LoteSerie"
        '
        'txtFechaVencimiento
        '
        Me.txtFechaVencimiento.AccessibleDescription = "FechaVto."
        Me.txtFechaVencimiento.Location = New System.Drawing.Point(391, 501)
        Me.txtFechaVencimiento.Multiline = True
        Me.txtFechaVencimiento.Name = "txtFechaVencimiento"
        Me.txtFechaVencimiento.Size = New System.Drawing.Size(81, 106)
        Me.txtFechaVencimiento.TabIndex = 15
        Me.txtFechaVencimiento.Tag = "FechaVto"
        '
        'txtValorFCA
        '
        Me.txtValorFCA.AccessibleDescription = "Valor FCA U$S"
        Me.txtValorFCA.Location = New System.Drawing.Point(478, 501)
        Me.txtValorFCA.Multiline = True
        Me.txtValorFCA.Name = "txtValorFCA"
        Me.txtValorFCA.Size = New System.Drawing.Size(70, 106)
        Me.txtValorFCA.TabIndex = 16
        Me.txtValorFCA.Tag = "ValorFCA"
        '
        'txtPesoNetoKg
        '
        Me.txtPesoNetoKg.AccessibleDescription = "Peso Neto Kg"
        Me.txtPesoNetoKg.Location = New System.Drawing.Point(85, 613)
        Me.txtPesoNetoKg.Name = "txtPesoNetoKg"
        Me.txtPesoNetoKg.Size = New System.Drawing.Size(470, 20)
        Me.txtPesoNetoKg.TabIndex = 17
        Me.txtPesoNetoKg.Tag = "PesoNeto"
        '
        'txtRegistroDepositoDestino
        '
        Me.txtRegistroDepositoDestino.AccessibleDescription = "N° de Registro del Deposito de destino"
        Me.txtRegistroDepositoDestino.Location = New System.Drawing.Point(189, 634)
        Me.txtRegistroDepositoDestino.Name = "txtRegistroDepositoDestino"
        Me.txtRegistroDepositoDestino.Size = New System.Drawing.Size(366, 20)
        Me.txtRegistroDepositoDestino.TabIndex = 18
        Me.txtRegistroDepositoDestino.Tag = "NumeroRegistroDepositoDestino"
        '
        'txtDespachante
        '
        Me.txtDespachante.AccessibleDescription = "Despachante"
        Me.txtDespachante.Location = New System.Drawing.Point(81, 651)
        Me.txtDespachante.Name = "txtDespachante"
        Me.txtDespachante.Size = New System.Drawing.Size(160, 20)
        Me.txtDespachante.TabIndex = 19
        Me.txtDespachante.Tag = "Despachante"
        '
        'txtDomicilio
        '
        Me.txtDomicilio.AccessibleDescription = "Domicilio"
        Me.txtDomicilio.Location = New System.Drawing.Point(293, 651)
        Me.txtDomicilio.Name = "txtDomicilio"
        Me.txtDomicilio.Size = New System.Drawing.Size(92, 20)
        Me.txtDomicilio.TabIndex = 20
        Me.txtDomicilio.Tag = "Domicilio"
        '
        'txtNumero
        '
        Me.txtNumero.AccessibleDescription = "N°"
        Me.txtNumero.Location = New System.Drawing.Point(402, 651)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(58, 20)
        Me.txtNumero.TabIndex = 21
        Me.txtNumero.Tag = "N°"
        '
        'txtPiso
        '
        Me.txtPiso.AccessibleDescription = "Piso"
        Me.txtPiso.Location = New System.Drawing.Point(487, 651)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(68, 20)
        Me.txtPiso.TabIndex = 22
        Me.txtPiso.Tag = "Piso"
        '
        'txtDepartamento
        '
        Me.txtDepartamento.AccessibleDescription = "Depto/Of."
        Me.txtDepartamento.Location = New System.Drawing.Point(65, 672)
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(50, 20)
        Me.txtDepartamento.TabIndex = 23
        Me.txtDepartamento.Tag = "Departamento"
        '
        'txtLocalidad
        '
        Me.txtLocalidad.AccessibleDescription = "Localidad"
        Me.txtLocalidad.Location = New System.Drawing.Point(160, 673)
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(100, 20)
        Me.txtLocalidad.TabIndex = 24
        Me.txtLocalidad.Tag = "Localidad"
        '
        'txtCodigoPostal
        '
        Me.txtCodigoPostal.AccessibleDescription = "C.P."
        Me.txtCodigoPostal.Location = New System.Drawing.Point(289, 674)
        Me.txtCodigoPostal.Name = "txtCodigoPostal"
        Me.txtCodigoPostal.Size = New System.Drawing.Size(104, 20)
        Me.txtCodigoPostal.TabIndex = 25
        Me.txtCodigoPostal.Tag = "CodigoPostal"
        '
        'txtTelefono
        '
        Me.txtTelefono.AccessibleDescription = "Tel."
        Me.txtTelefono.Location = New System.Drawing.Point(417, 674)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(138, 20)
        Me.txtTelefono.TabIndex = 26
        Me.txtTelefono.Tag = "Telefono"
        '
        'txtProductoTerminado
        '
        Me.txtProductoTerminado.AccessibleDescription = "Producto terminado"
        Me.txtProductoTerminado.Location = New System.Drawing.Point(281, 443)
        Me.txtProductoTerminado.Name = "txtProductoTerminado"
        Me.txtProductoTerminado.Size = New System.Drawing.Size(56, 20)
        Me.txtProductoTerminado.TabIndex = 9
        Me.txtProductoTerminado.Tag = "ProductoTerminado"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AccessibleDescription = "Observaciones"
        Me.txtObservaciones.Location = New System.Drawing.Point(89, 696)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(466, 20)
        Me.txtObservaciones.TabIndex = 27
        Me.txtObservaciones.Tag = "Observaciones"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 21
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "GeneracionReportesElrilix.AutorizacionImportacionExportacion.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(554, 52)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(23, 38)
        Me.ReportViewer1.TabIndex = 251
        Me.ReportViewer1.Visible = False
        '
        'frmAutorizacionImportacionExportacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(589, 851)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.txtProductoTerminado)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.txtCodigoPostal)
        Me.Controls.Add(Me.txtLocalidad)
        Me.Controls.Add(Me.txtDepartamento)
        Me.Controls.Add(Me.txtPiso)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.txtDomicilio)
        Me.Controls.Add(Me.txtDespachante)
        Me.Controls.Add(Me.txtRegistroDepositoDestino)
        Me.Controls.Add(Me.txtPesoNetoKg)
        Me.Controls.Add(Me.txtValorFCA)
        Me.Controls.Add(Me.txtFechaVencimiento)
        Me.Controls.Add(Me.txtLoteSerie)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.txtCertificado)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtMateriaPrima)
        Me.Controls.Add(Me.txtPaisDestino)
        Me.Controls.Add(Me.txtPaisProcedencia)
        Me.Controls.Add(Me.txtPaisOrigen)
        Me.Controls.Add(Me.txtFechaEstimadaIngresoEgreso)
        Me.Controls.Add(Me.txtTerrestre)
        Me.Controls.Add(Me.txtVapor)
        Me.Controls.Add(Me.txtMedioTransporte)
        Me.Controls.Add(Me.txtImportadorExportador)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmAutorizacionImportacionExportacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAutorizacionImportacionExportacion"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
    Friend WithEvents txtImportadorExportador As System.Windows.Forms.TextBox
    Friend WithEvents txtMedioTransporte As System.Windows.Forms.TextBox
    Friend WithEvents txtVapor As System.Windows.Forms.TextBox
    Friend WithEvents txtTerrestre As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaEstimadaIngresoEgreso As System.Windows.Forms.TextBox
    Friend WithEvents txtPaisOrigen As System.Windows.Forms.TextBox
    Friend WithEvents txtPaisProcedencia As System.Windows.Forms.TextBox
    Friend WithEvents txtPaisDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtMateriaPrima As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtCertificado As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents txtLoteSerie As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaVencimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtValorFCA As System.Windows.Forms.TextBox
    Friend WithEvents txtPesoNetoKg As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistroDepositoDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtDespachante As System.Windows.Forms.TextBox
    Friend WithEvents txtDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtPiso As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartamento As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtProductoTerminado As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
