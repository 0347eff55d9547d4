<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeclaracionIgnorarContenido
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeclaracionIgnorarContenido))
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label
        Me.lblVistaPrevia = New System.Windows.Forms.Label
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox
        Me.lblImprimir = New System.Windows.Forms.Label
        Me.pictImprimir = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtAduana = New System.Windows.Forms.TextBox
        Me.txtImportador = New System.Windows.Forms.TextBox
        Me.txtCuitImportador = New System.Windows.Forms.TextBox
        Me.txtDespachante = New System.Windows.Forms.TextBox
        Me.txtCuitDespachante = New System.Windows.Forms.TextBox
        Me.txtConocimientoNro = New System.Windows.Forms.TextBox
        Me.txtMarcas = New System.Windows.Forms.TextBox
        Me.txtNumeros = New System.Windows.Forms.TextBox
        Me.txtOtrasCaracteristicas = New System.Windows.Forms.TextBox
        Me.txtMedioTransporte = New System.Windows.Forms.TextBox
        Me.txtPaquete = New System.Windows.Forms.TextBox
        Me.txtBandera = New System.Windows.Forms.TextBox
        Me.txtPuertoProcedencia = New System.Windows.Forms.TextBox
        Me.txtCodigo1 = New System.Windows.Forms.TextBox
        Me.txtPuertoTransbordo = New System.Windows.Forms.TextBox
        Me.txtCodigo2 = New System.Windows.Forms.TextBox
        Me.txtFechaEntrada = New System.Windows.Forms.TextBox
        Me.txtGiro = New System.Windows.Forms.TextBox
        Me.txtFechaEntDeposito = New System.Windows.Forms.TextBox
        Me.txtFechaPresentacion = New System.Windows.Forms.TextBox
        Me.txtNro = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.panelVistaPrevia = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnVistaPreviaCancelar = New System.Windows.Forms.Button
        Me.btnVistaPreviaDorso = New System.Windows.Forms.Button
        Me.btnVistaPreviaFrente = New System.Windows.Forms.Button
        Me.panelImprimir = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnImprimirCancelar = New System.Windows.Forms.Button
        Me.btnImprimirDorso = New System.Windows.Forms.Button
        Me.btnImprimirFrente = New System.Windows.Forms.Button
        Me.ReportViewer2 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.panelCampoSeleccionado.SuspendLayout()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelVistaPrevia.SuspendLayout()
        Me.panelImprimir.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelCampoSeleccionado
        '
        Me.panelCampoSeleccionado.Controls.Add(Me.txtCampoSeleccionado)
        Me.panelCampoSeleccionado.Controls.Add(Me.lblCampoSeleccionado)
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(183, 17)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(380, 89)
        Me.panelCampoSeleccionado.TabIndex = 227
        Me.panelCampoSeleccionado.Visible = False
        '
        'txtCampoSeleccionado
        '
        Me.txtCampoSeleccionado.Location = New System.Drawing.Point(3, 28)
        Me.txtCampoSeleccionado.Multiline = True
        Me.txtCampoSeleccionado.Name = "txtCampoSeleccionado"
        Me.txtCampoSeleccionado.Size = New System.Drawing.Size(374, 58)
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
        'lblVistaPrevia
        '
        Me.lblVistaPrevia.AutoSize = True
        Me.lblVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVistaPrevia.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaPrevia.Location = New System.Drawing.Point(3, 73)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(85, 20)
        Me.lblVistaPrevia.TabIndex = 226
        Me.lblVistaPrevia.Text = "Vista Previa"
        '
        'pictVistaPrevia
        '
        Me.pictVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictVistaPrevia.Image = CType(resources.GetObject("pictVistaPrevia.Image"), System.Drawing.Image)
        Me.pictVistaPrevia.Location = New System.Drawing.Point(12, 12)
        Me.pictVistaPrevia.Name = "pictVistaPrevia"
        Me.pictVistaPrevia.Size = New System.Drawing.Size(65, 61)
        Me.pictVistaPrevia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVistaPrevia.TabIndex = 225
        Me.pictVistaPrevia.TabStop = False
        '
        'lblImprimir
        '
        Me.lblImprimir.AutoSize = True
        Me.lblImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImprimir.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImprimir.Location = New System.Drawing.Point(106, 73)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 224
        Me.lblImprimir.Text = "Imprimir"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(106, 12)
        Me.pictImprimir.Name = "pictImprimir"
        Me.pictImprimir.Size = New System.Drawing.Size(63, 61)
        Me.pictImprimir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictImprimir.TabIndex = 223
        Me.pictImprimir.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(551, 543)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 228
        Me.PictureBox1.TabStop = False
        '
        'txtAduana
        '
        Me.txtAduana.AccessibleDescription = "ADUANA DE"
        Me.txtAduana.Location = New System.Drawing.Point(106, 141)
        Me.txtAduana.Name = "txtAduana"
        Me.txtAduana.Size = New System.Drawing.Size(219, 20)
        Me.txtAduana.TabIndex = 1
        Me.txtAduana.Tag = "Aduana"
        '
        'txtImportador
        '
        Me.txtImportador.AccessibleDescription = "IMPORTADOR"
        Me.txtImportador.Location = New System.Drawing.Point(55, 253)
        Me.txtImportador.Name = "txtImportador"
        Me.txtImportador.Size = New System.Drawing.Size(141, 20)
        Me.txtImportador.TabIndex = 3
        Me.txtImportador.Tag = "Importador"
        '
        'txtCuitImportador
        '
        Me.txtCuitImportador.AccessibleDescription = "C.U.I.T"
        Me.txtCuitImportador.Location = New System.Drawing.Point(88, 274)
        Me.txtCuitImportador.Name = "txtCuitImportador"
        Me.txtCuitImportador.Size = New System.Drawing.Size(108, 20)
        Me.txtCuitImportador.TabIndex = 4
        Me.txtCuitImportador.Tag = "CuitImportador"
        '
        'txtDespachante
        '
        Me.txtDespachante.AccessibleDescription = "DESPACHANTE"
        Me.txtDespachante.Location = New System.Drawing.Point(319, 253)
        Me.txtDespachante.Name = "txtDespachante"
        Me.txtDespachante.Size = New System.Drawing.Size(153, 20)
        Me.txtDespachante.TabIndex = 6
        Me.txtDespachante.Tag = "Despachante"
        '
        'txtCuitDespachante
        '
        Me.txtCuitDespachante.AccessibleDescription = "C.U.I.T"
        Me.txtCuitDespachante.Location = New System.Drawing.Point(354, 274)
        Me.txtCuitDespachante.Name = "txtCuitDespachante"
        Me.txtCuitDespachante.Size = New System.Drawing.Size(118, 20)
        Me.txtCuitDespachante.TabIndex = 7
        Me.txtCuitDespachante.Tag = "CuitDespachante"
        '
        'txtConocimientoNro
        '
        Me.txtConocimientoNro.AccessibleDescription = "CONOCIMIENTO N°"
        Me.txtConocimientoNro.Location = New System.Drawing.Point(167, 317)
        Me.txtConocimientoNro.Name = "txtConocimientoNro"
        Me.txtConocimientoNro.Size = New System.Drawing.Size(383, 20)
        Me.txtConocimientoNro.TabIndex = 9
        Me.txtConocimientoNro.Tag = "ConocimientoNro"
        '
        'txtMarcas
        '
        Me.txtMarcas.AccessibleDescription = "MARCAS"
        Me.txtMarcas.Location = New System.Drawing.Point(144, 348)
        Me.txtMarcas.Name = "txtMarcas"
        Me.txtMarcas.Size = New System.Drawing.Size(397, 20)
        Me.txtMarcas.TabIndex = 10
        Me.txtMarcas.Tag = "Marcas"
        '
        'txtNumeros
        '
        Me.txtNumeros.AccessibleDescription = "NUMEROS"
        Me.txtNumeros.Location = New System.Drawing.Point(144, 374)
        Me.txtNumeros.Name = "txtNumeros"
        Me.txtNumeros.Size = New System.Drawing.Size(397, 20)
        Me.txtNumeros.TabIndex = 11
        Me.txtNumeros.Tag = "Numeros"
        '
        'txtOtrasCaracteristicas
        '
        Me.txtOtrasCaracteristicas.AccessibleDescription = "OTRAS CARACTERISTICAS"
        Me.txtOtrasCaracteristicas.Location = New System.Drawing.Point(183, 400)
        Me.txtOtrasCaracteristicas.Multiline = True
        Me.txtOtrasCaracteristicas.Name = "txtOtrasCaracteristicas"
        Me.txtOtrasCaracteristicas.Size = New System.Drawing.Size(367, 47)
        Me.txtOtrasCaracteristicas.TabIndex = 12
        Me.txtOtrasCaracteristicas.Tag = "OtrasCaracteristicas"
        '
        'txtMedioTransporte
        '
        Me.txtMedioTransporte.AccessibleDescription = "MEDIO DE TRANSPORTE"
        Me.txtMedioTransporte.Location = New System.Drawing.Point(55, 490)
        Me.txtMedioTransporte.Name = "txtMedioTransporte"
        Me.txtMedioTransporte.Size = New System.Drawing.Size(268, 20)
        Me.txtMedioTransporte.TabIndex = 13
        Me.txtMedioTransporte.Tag = "MedioTransporte"
        '
        'txtPaquete
        '
        Me.txtPaquete.AccessibleDescription = "PAQUETE N°"
        Me.txtPaquete.Location = New System.Drawing.Point(329, 489)
        Me.txtPaquete.Name = "txtPaquete"
        Me.txtPaquete.Size = New System.Drawing.Size(89, 20)
        Me.txtPaquete.TabIndex = 14
        Me.txtPaquete.Tag = "Paquete"
        '
        'txtBandera
        '
        Me.txtBandera.AccessibleDescription = "BANDERA"
        Me.txtBandera.Location = New System.Drawing.Point(422, 489)
        Me.txtBandera.Name = "txtBandera"
        Me.txtBandera.Size = New System.Drawing.Size(124, 20)
        Me.txtBandera.TabIndex = 15
        Me.txtBandera.Tag = "Bandera"
        '
        'txtPuertoProcedencia
        '
        Me.txtPuertoProcedencia.AccessibleDescription = "PUERTO PROCEDENCIA"
        Me.txtPuertoProcedencia.Location = New System.Drawing.Point(55, 533)
        Me.txtPuertoProcedencia.Name = "txtPuertoProcedencia"
        Me.txtPuertoProcedencia.Size = New System.Drawing.Size(141, 20)
        Me.txtPuertoProcedencia.TabIndex = 16
        Me.txtPuertoProcedencia.Tag = "PuertoProcedencia"
        '
        'txtCodigo1
        '
        Me.txtCodigo1.AccessibleDescription = "CODIGO"
        Me.txtCodigo1.Location = New System.Drawing.Point(204, 533)
        Me.txtCodigo1.MaxLength = 5
        Me.txtCodigo1.Name = "txtCodigo1"
        Me.txtCodigo1.Size = New System.Drawing.Size(72, 20)
        Me.txtCodigo1.TabIndex = 17
        Me.txtCodigo1.Tag = "Codigo"
        '
        'txtPuertoTransbordo
        '
        Me.txtPuertoTransbordo.AccessibleDescription = "PUERTO DE TRANSBORDO"
        Me.txtPuertoTransbordo.Location = New System.Drawing.Point(282, 533)
        Me.txtPuertoTransbordo.Name = "txtPuertoTransbordo"
        Me.txtPuertoTransbordo.Size = New System.Drawing.Size(182, 20)
        Me.txtPuertoTransbordo.TabIndex = 18
        Me.txtPuertoTransbordo.Tag = "PuertoTransbordo"
        '
        'txtCodigo2
        '
        Me.txtCodigo2.AccessibleDescription = "CODIGO"
        Me.txtCodigo2.Location = New System.Drawing.Point(470, 533)
        Me.txtCodigo2.MaxLength = 5
        Me.txtCodigo2.Name = "txtCodigo2"
        Me.txtCodigo2.Size = New System.Drawing.Size(76, 20)
        Me.txtCodigo2.TabIndex = 19
        Me.txtCodigo2.Tag = "Codigo1"
        '
        'txtFechaEntrada
        '
        Me.txtFechaEntrada.AccessibleDescription = "FECHA DE ENTREGA"
        Me.txtFechaEntrada.Location = New System.Drawing.Point(55, 580)
        Me.txtFechaEntrada.Name = "txtFechaEntrada"
        Me.txtFechaEntrada.Size = New System.Drawing.Size(137, 20)
        Me.txtFechaEntrada.TabIndex = 20
        Me.txtFechaEntrada.Tag = "FechaEntrada"
        '
        'txtGiro
        '
        Me.txtGiro.AccessibleDescription = "GIRO"
        Me.txtGiro.Location = New System.Drawing.Point(198, 580)
        Me.txtGiro.Name = "txtGiro"
        Me.txtGiro.Size = New System.Drawing.Size(65, 20)
        Me.txtGiro.TabIndex = 21
        Me.txtGiro.Tag = "Giro"
        '
        'txtFechaEntDeposito
        '
        Me.txtFechaEntDeposito.AccessibleDescription = "FECHA ENT. DEPOSITO"
        Me.txtFechaEntDeposito.Location = New System.Drawing.Point(269, 580)
        Me.txtFechaEntDeposito.Name = "txtFechaEntDeposito"
        Me.txtFechaEntDeposito.Size = New System.Drawing.Size(132, 20)
        Me.txtFechaEntDeposito.TabIndex = 22
        Me.txtFechaEntDeposito.Tag = "FechaEntDeposito"
        '
        'txtFechaPresentacion
        '
        Me.txtFechaPresentacion.AccessibleDescription = "FECHA DE PRESENTACION"
        Me.txtFechaPresentacion.Location = New System.Drawing.Point(407, 580)
        Me.txtFechaPresentacion.Name = "txtFechaPresentacion"
        Me.txtFechaPresentacion.Size = New System.Drawing.Size(139, 20)
        Me.txtFechaPresentacion.TabIndex = 23
        Me.txtFechaPresentacion.Tag = "FechaPresentacion"
        '
        'txtNro
        '
        Me.txtNro.AccessibleDescription = "N°"
        Me.txtNro.Location = New System.Drawing.Point(460, 150)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(86, 20)
        Me.txtNro.TabIndex = 2
        Me.txtNro.Tag = "Nro"
        '
        'TextBox1
        '
        Me.TextBox1.AccessibleDescription = "Registro N°"
        Me.TextBox1.Location = New System.Drawing.Point(202, 254)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(78, 20)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Tag = "RegistroImportador"
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = "Registro N°"
        Me.TextBox2.Location = New System.Drawing.Point(478, 255)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(68, 20)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Tag = "RegistroDespachante"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 21
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "DeclaracionIgnorarContenido.DeclaracionIgnorarContenido.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(540, 185)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(23, 38)
        Me.ReportViewer1.TabIndex = 229
        Me.ReportViewer1.Visible = False
        '
        'panelVistaPrevia
        '
        Me.panelVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panelVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelVistaPrevia.Controls.Add(Me.Label2)
        Me.panelVistaPrevia.Controls.Add(Me.btnVistaPreviaCancelar)
        Me.panelVistaPrevia.Controls.Add(Me.btnVistaPreviaDorso)
        Me.panelVistaPrevia.Controls.Add(Me.btnVistaPreviaFrente)
        Me.panelVistaPrevia.Location = New System.Drawing.Point(3, 91)
        Me.panelVistaPrevia.Name = "panelVistaPrevia"
        Me.panelVistaPrevia.Size = New System.Drawing.Size(270, 132)
        Me.panelVistaPrevia.TabIndex = 230
        Me.panelVistaPrevia.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Vista Previa"
        '
        'btnVistaPreviaCancelar
        '
        Me.btnVistaPreviaCancelar.Location = New System.Drawing.Point(101, 90)
        Me.btnVistaPreviaCancelar.Name = "btnVistaPreviaCancelar"
        Me.btnVistaPreviaCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnVistaPreviaCancelar.TabIndex = 3
        Me.btnVistaPreviaCancelar.Text = "Cancelar"
        Me.btnVistaPreviaCancelar.UseVisualStyleBackColor = True
        '
        'btnVistaPreviaDorso
        '
        Me.btnVistaPreviaDorso.Location = New System.Drawing.Point(151, 44)
        Me.btnVistaPreviaDorso.Name = "btnVistaPreviaDorso"
        Me.btnVistaPreviaDorso.Size = New System.Drawing.Size(75, 23)
        Me.btnVistaPreviaDorso.TabIndex = 1
        Me.btnVistaPreviaDorso.Text = "Dorso"
        Me.btnVistaPreviaDorso.UseVisualStyleBackColor = True
        '
        'btnVistaPreviaFrente
        '
        Me.btnVistaPreviaFrente.Location = New System.Drawing.Point(45, 44)
        Me.btnVistaPreviaFrente.Name = "btnVistaPreviaFrente"
        Me.btnVistaPreviaFrente.Size = New System.Drawing.Size(75, 23)
        Me.btnVistaPreviaFrente.TabIndex = 0
        Me.btnVistaPreviaFrente.Text = "Frente"
        Me.btnVistaPreviaFrente.UseVisualStyleBackColor = True
        '
        'panelImprimir
        '
        Me.panelImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panelImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelImprimir.Controls.Add(Me.Label1)
        Me.panelImprimir.Controls.Add(Me.btnImprimirCancelar)
        Me.panelImprimir.Controls.Add(Me.btnImprimirDorso)
        Me.panelImprimir.Controls.Add(Me.btnImprimirFrente)
        Me.panelImprimir.Location = New System.Drawing.Point(167, 12)
        Me.panelImprimir.Name = "panelImprimir"
        Me.panelImprimir.Size = New System.Drawing.Size(270, 132)
        Me.panelImprimir.TabIndex = 231
        Me.panelImprimir.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Imprimir"
        '
        'btnImprimirCancelar
        '
        Me.btnImprimirCancelar.Location = New System.Drawing.Point(101, 89)
        Me.btnImprimirCancelar.Name = "btnImprimirCancelar"
        Me.btnImprimirCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnImprimirCancelar.TabIndex = 3
        Me.btnImprimirCancelar.Text = "Cancelar"
        Me.btnImprimirCancelar.UseVisualStyleBackColor = True
        '
        'btnImprimirDorso
        '
        Me.btnImprimirDorso.Location = New System.Drawing.Point(151, 43)
        Me.btnImprimirDorso.Name = "btnImprimirDorso"
        Me.btnImprimirDorso.Size = New System.Drawing.Size(75, 23)
        Me.btnImprimirDorso.TabIndex = 1
        Me.btnImprimirDorso.Text = "Dorso"
        Me.btnImprimirDorso.UseVisualStyleBackColor = True
        '
        'btnImprimirFrente
        '
        Me.btnImprimirFrente.Location = New System.Drawing.Point(45, 43)
        Me.btnImprimirFrente.Name = "btnImprimirFrente"
        Me.btnImprimirFrente.Size = New System.Drawing.Size(75, 23)
        Me.btnImprimirFrente.TabIndex = 0
        Me.btnImprimirFrente.Text = "Frente"
        Me.btnImprimirFrente.UseVisualStyleBackColor = True
        '
        'ReportViewer2
        '
        Me.ReportViewer2.DocumentMapWidth = 8
        Me.ReportViewer2.LocalReport.ReportEmbeddedResource = "DeclaracionIgnorarContenido.DeclaracionIgnorarContenidoDorso.rdlc"
        Me.ReportViewer2.Location = New System.Drawing.Point(540, 237)
        Me.ReportViewer2.Name = "ReportViewer2"
        Me.ReportViewer2.Size = New System.Drawing.Size(24, 35)
        Me.ReportViewer2.TabIndex = 232
        Me.ReportViewer2.Visible = False
        '
        'frmDeclaracionIgnorarContenido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(572, 657)
        Me.Controls.Add(Me.panelVistaPrevia)
        Me.Controls.Add(Me.ReportViewer2)
        Me.Controls.Add(Me.panelImprimir)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txtNro)
        Me.Controls.Add(Me.txtFechaPresentacion)
        Me.Controls.Add(Me.txtFechaEntDeposito)
        Me.Controls.Add(Me.txtGiro)
        Me.Controls.Add(Me.txtFechaEntrada)
        Me.Controls.Add(Me.txtCodigo2)
        Me.Controls.Add(Me.txtPuertoTransbordo)
        Me.Controls.Add(Me.txtCodigo1)
        Me.Controls.Add(Me.txtPuertoProcedencia)
        Me.Controls.Add(Me.txtBandera)
        Me.Controls.Add(Me.txtPaquete)
        Me.Controls.Add(Me.txtMedioTransporte)
        Me.Controls.Add(Me.txtOtrasCaracteristicas)
        Me.Controls.Add(Me.txtNumeros)
        Me.Controls.Add(Me.txtMarcas)
        Me.Controls.Add(Me.txtConocimientoNro)
        Me.Controls.Add(Me.txtCuitDespachante)
        Me.Controls.Add(Me.txtDespachante)
        Me.Controls.Add(Me.txtCuitImportador)
        Me.Controls.Add(Me.txtImportador)
        Me.Controls.Add(Me.txtAduana)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Name = "frmDeclaracionIgnorarContenido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Declaracion Ignorar Contenido"
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelVistaPrevia.ResumeLayout(False)
        Me.panelVistaPrevia.PerformLayout()
        Me.panelImprimir.ResumeLayout(False)
        Me.panelImprimir.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtAduana As System.Windows.Forms.TextBox
    Friend WithEvents txtImportador As System.Windows.Forms.TextBox
    Friend WithEvents txtCuitImportador As System.Windows.Forms.TextBox
    Friend WithEvents txtDespachante As System.Windows.Forms.TextBox
    Friend WithEvents txtCuitDespachante As System.Windows.Forms.TextBox
    Friend WithEvents txtConocimientoNro As System.Windows.Forms.TextBox
    Friend WithEvents txtMarcas As System.Windows.Forms.TextBox
    Friend WithEvents txtNumeros As System.Windows.Forms.TextBox
    Friend WithEvents txtOtrasCaracteristicas As System.Windows.Forms.TextBox
    Friend WithEvents txtMedioTransporte As System.Windows.Forms.TextBox
    Friend WithEvents txtPaquete As System.Windows.Forms.TextBox
    Friend WithEvents txtBandera As System.Windows.Forms.TextBox
    Friend WithEvents txtPuertoProcedencia As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPuertoTransbordo As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaEntrada As System.Windows.Forms.TextBox
    Friend WithEvents txtGiro As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaEntDeposito As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaPresentacion As System.Windows.Forms.TextBox
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents panelVistaPrevia As System.Windows.Forms.Panel
    Friend WithEvents btnVistaPreviaDorso As System.Windows.Forms.Button
    Friend WithEvents btnVistaPreviaFrente As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnVistaPreviaCancelar As System.Windows.Forms.Button
    Friend WithEvents panelImprimir As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImprimirCancelar As System.Windows.Forms.Button
    Friend WithEvents btnImprimirDorso As System.Windows.Forms.Button
    Friend WithEvents btnImprimirFrente As System.Windows.Forms.Button
    Friend WithEvents ReportViewer2 As Microsoft.Reporting.WinForms.ReportViewer

End Class
