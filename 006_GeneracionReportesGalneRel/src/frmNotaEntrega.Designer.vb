<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaEntrega
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotaEntrega))
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel()
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox()
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label()
        Me.lblVistaPrevia = New System.Windows.Forms.Label()
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox()
        Me.lblImprimir = New System.Windows.Forms.Label()
        Me.pictImprimir = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.txtCUIT = New System.Windows.Forms.TextBox()
        Me.txtIngresosBrutos = New System.Windows.Forms.TextBox()
        Me.txtInicioActividades = New System.Windows.Forms.TextBox()
        Me.txtConsignatario = New System.Windows.Forms.TextBox()
        Me.txtDomicilio = New System.Windows.Forms.TextBox()
        Me.txtCodigoPostal = New System.Windows.Forms.TextBox()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.txtIVA = New System.Windows.Forms.TextBox()
        Me.txtCUIT2 = New System.Windows.Forms.TextBox()
        Me.txtDespacho = New System.Windows.Forms.TextBox()
        Me.txtTransporte = New System.Windows.Forms.TextBox()
        Me.txtInterno = New System.Windows.Forms.TextBox()
        Me.txtGuia = New System.Windows.Forms.TextBox()
        Me.txtOC = New System.Windows.Forms.TextBox()
        Me.txtMarca = New System.Windows.Forms.TextBox()
        Me.txtNumero2 = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.txtEnvase = New System.Windows.Forms.TextBox()
        Me.txtContenido = New System.Windows.Forms.TextBox()
        Me.txtKilos = New System.Windows.Forms.TextBox()
        Me.txtPrecintos = New System.Windows.Forms.TextBox()
        Me.txtCamion = New System.Windows.Forms.TextBox()
        Me.txtRemolque = New System.Windows.Forms.TextBox()
        Me.txtTransportista = New System.Windows.Forms.TextBox()
        Me.txtDomicilio2 = New System.Windows.Forms.TextBox()
        Me.txtCUIT3 = New System.Windows.Forms.TextBox()
        Me.txtFecha2 = New System.Windows.Forms.TextBox()
        Me.txtHora = New System.Windows.Forms.TextBox()
        Me.txtEmpleado = New System.Windows.Forms.TextBox()
        Me.txtRecibiConforme = New System.Windows.Forms.TextBox()
        Me.txtAclaracion = New System.Windows.Forms.TextBox()
        Me.txtDNI = New System.Windows.Forms.TextBox()
        Me.panelCampoSeleccionado.SuspendLayout()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 20
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "GeneracionReportesGalneRel.NotaEntrega.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(531, 59)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(32, 42)
        Me.ReportViewer1.TabIndex = 1
        Me.ReportViewer1.Visible = False
        '
        'panelCampoSeleccionado
        '
        Me.panelCampoSeleccionado.Controls.Add(Me.txtCampoSeleccionado)
        Me.panelCampoSeleccionado.Controls.Add(Me.lblCampoSeleccionado)
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(196, 12)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(333, 89)
        Me.panelCampoSeleccionado.TabIndex = 228
        Me.panelCampoSeleccionado.Visible = False
        '
        'txtCampoSeleccionado
        '
        Me.txtCampoSeleccionado.Location = New System.Drawing.Point(3, 23)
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
        Me.lblCampoSeleccionado.Location = New System.Drawing.Point(3, 4)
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
        Me.lblVistaPrevia.TabIndex = 227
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
        Me.pictVistaPrevia.TabIndex = 226
        Me.pictVistaPrevia.TabStop = False
        '
        'lblImprimir
        '
        Me.lblImprimir.AutoSize = True
        Me.lblImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImprimir.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImprimir.Location = New System.Drawing.Point(116, 70)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 225
        Me.lblImprimir.Text = "Imprimir"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(116, 9)
        Me.pictImprimir.Name = "pictImprimir"
        Me.pictImprimir.Size = New System.Drawing.Size(63, 61)
        Me.pictImprimir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictImprimir.TabIndex = 224
        Me.pictImprimir.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 116)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(542, 721)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 229
        Me.PictureBox1.TabStop = False
        '
        'txtNumero
        '
        Me.txtNumero.AccessibleDescription = "Numero"
        Me.txtNumero.Location = New System.Drawing.Point(373, 180)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(167, 20)
        Me.txtNumero.TabIndex = 230
        Me.txtNumero.Tag = "Numero"
        '
        'txtFecha
        '
        Me.txtFecha.AccessibleDescription = "Fecha"
        Me.txtFecha.Location = New System.Drawing.Point(328, 201)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(212, 20)
        Me.txtFecha.TabIndex = 231
        Me.txtFecha.Tag = "Fecha"
        '
        'txtCUIT
        '
        Me.txtCUIT.AccessibleDescription = "C.U.I.T. N°"
        Me.txtCUIT.Location = New System.Drawing.Point(333, 222)
        Me.txtCUIT.Name = "txtCUIT"
        Me.txtCUIT.Size = New System.Drawing.Size(207, 20)
        Me.txtCUIT.TabIndex = 232
        Me.txtCUIT.Tag = "CUIT"
        '
        'txtIngresosBrutos
        '
        Me.txtIngresosBrutos.AccessibleDescription = "Ing. Brutos"
        Me.txtIngresosBrutos.Location = New System.Drawing.Point(333, 244)
        Me.txtIngresosBrutos.Name = "txtIngresosBrutos"
        Me.txtIngresosBrutos.Size = New System.Drawing.Size(207, 20)
        Me.txtIngresosBrutos.TabIndex = 233
        Me.txtIngresosBrutos.Tag = "IngresosBrutos"
        '
        'txtInicioActividades
        '
        Me.txtInicioActividades.AccessibleDescription = "Inicio de Actividades"
        Me.txtInicioActividades.Location = New System.Drawing.Point(365, 263)
        Me.txtInicioActividades.Name = "txtInicioActividades"
        Me.txtInicioActividades.Size = New System.Drawing.Size(175, 20)
        Me.txtInicioActividades.TabIndex = 234
        Me.txtInicioActividades.Tag = "InicioActividades"
        '
        'txtConsignatario
        '
        Me.txtConsignatario.AccessibleDescription = "Consignatario"
        Me.txtConsignatario.Location = New System.Drawing.Point(90, 288)
        Me.txtConsignatario.Name = "txtConsignatario"
        Me.txtConsignatario.Size = New System.Drawing.Size(450, 20)
        Me.txtConsignatario.TabIndex = 235
        Me.txtConsignatario.Tag = "Consignatario"
        '
        'txtDomicilio
        '
        Me.txtDomicilio.AccessibleDescription = "Domicilio"
        Me.txtDomicilio.Location = New System.Drawing.Point(73, 308)
        Me.txtDomicilio.Name = "txtDomicilio"
        Me.txtDomicilio.Size = New System.Drawing.Size(467, 20)
        Me.txtDomicilio.TabIndex = 236
        Me.txtDomicilio.Tag = "Domicilio"
        '
        'txtCodigoPostal
        '
        Me.txtCodigoPostal.AccessibleDescription = "Codigo Postal"
        Me.txtCodigoPostal.Location = New System.Drawing.Point(94, 329)
        Me.txtCodigoPostal.Name = "txtCodigoPostal"
        Me.txtCodigoPostal.Size = New System.Drawing.Size(119, 20)
        Me.txtCodigoPostal.TabIndex = 237
        Me.txtCodigoPostal.Tag = "CodigoPostal"
        '
        'txtLocalidad
        '
        Me.txtLocalidad.AccessibleDescription = "Localidad"
        Me.txtLocalidad.Location = New System.Drawing.Point(258, 330)
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(120, 20)
        Me.txtLocalidad.TabIndex = 238
        Me.txtLocalidad.Tag = "Localidad"
        '
        'txtProvincia
        '
        Me.txtProvincia.AccessibleDescription = "Provincia"
        Me.txtProvincia.Location = New System.Drawing.Point(418, 330)
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(122, 20)
        Me.txtProvincia.TabIndex = 239
        Me.txtProvincia.Tag = "Provincia"
        '
        'txtIVA
        '
        Me.txtIVA.AccessibleDescription = "I.V.A"
        Me.txtIVA.Location = New System.Drawing.Point(55, 350)
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(208, 20)
        Me.txtIVA.TabIndex = 240
        Me.txtIVA.Tag = "IVA"
        '
        'txtCUIT2
        '
        Me.txtCUIT2.AccessibleDescription = "C.U.I.T. N°"
        Me.txtCUIT2.Location = New System.Drawing.Point(314, 348)
        Me.txtCUIT2.Name = "txtCUIT2"
        Me.txtCUIT2.Size = New System.Drawing.Size(226, 20)
        Me.txtCUIT2.TabIndex = 241
        Me.txtCUIT2.Tag = "CUIT2"
        '
        'txtDespacho
        '
        Me.txtDespacho.AccessibleDescription = "Despacho"
        Me.txtDespacho.Location = New System.Drawing.Point(76, 375)
        Me.txtDespacho.Name = "txtDespacho"
        Me.txtDespacho.Size = New System.Drawing.Size(159, 20)
        Me.txtDespacho.TabIndex = 242
        Me.txtDespacho.Tag = "Despacho"
        '
        'txtTransporte
        '
        Me.txtTransporte.AccessibleDescription = "Transporte"
        Me.txtTransporte.Location = New System.Drawing.Point(282, 375)
        Me.txtTransporte.Name = "txtTransporte"
        Me.txtTransporte.Size = New System.Drawing.Size(122, 20)
        Me.txtTransporte.TabIndex = 243
        Me.txtTransporte.Tag = "Transporte"
        '
        'txtInterno
        '
        Me.txtInterno.AccessibleDescription = "Interno"
        Me.txtInterno.Location = New System.Drawing.Point(437, 375)
        Me.txtInterno.Name = "txtInterno"
        Me.txtInterno.Size = New System.Drawing.Size(103, 20)
        Me.txtInterno.TabIndex = 244
        Me.txtInterno.Tag = "Interno"
        '
        'txtGuia
        '
        Me.txtGuia.AccessibleDescription = "Guia / C"
        Me.txtGuia.Location = New System.Drawing.Point(69, 397)
        Me.txtGuia.Name = "txtGuia"
        Me.txtGuia.Size = New System.Drawing.Size(182, 20)
        Me.txtGuia.TabIndex = 245
        Me.txtGuia.Tag = "Guia"
        '
        'txtOC
        '
        Me.txtOC.AccessibleDescription = "O.C"
        Me.txtOC.Location = New System.Drawing.Point(286, 396)
        Me.txtOC.Name = "txtOC"
        Me.txtOC.Size = New System.Drawing.Size(254, 20)
        Me.txtOC.TabIndex = 246
        Me.txtOC.Tag = "OC"
        '
        'txtMarca
        '
        Me.txtMarca.Location = New System.Drawing.Point(22, 446)
        Me.txtMarca.Multiline = True
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(59, 149)
        Me.txtMarca.TabIndex = 247
        Me.txtMarca.Tag = "Marca"
        '
        'txtNumero2
        '
        Me.txtNumero2.Location = New System.Drawing.Point(90, 446)
        Me.txtNumero2.Multiline = True
        Me.txtNumero2.Name = "txtNumero2"
        Me.txtNumero2.Size = New System.Drawing.Size(64, 147)
        Me.txtNumero2.TabIndex = 248
        Me.txtNumero2.Tag = "Numero2"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(166, 445)
        Me.txtCantidad.Multiline = True
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(69, 149)
        Me.txtCantidad.TabIndex = 249
        Me.txtCantidad.Tag = "Cantidad"
        '
        'txtEnvase
        '
        Me.txtEnvase.Location = New System.Drawing.Point(246, 444)
        Me.txtEnvase.Multiline = True
        Me.txtEnvase.Name = "txtEnvase"
        Me.txtEnvase.Size = New System.Drawing.Size(59, 149)
        Me.txtEnvase.TabIndex = 250
        Me.txtEnvase.Tag = "Envase"
        '
        'txtContenido
        '
        Me.txtContenido.Location = New System.Drawing.Point(314, 444)
        Me.txtContenido.Multiline = True
        Me.txtContenido.Name = "txtContenido"
        Me.txtContenido.Size = New System.Drawing.Size(159, 149)
        Me.txtContenido.TabIndex = 251
        Me.txtContenido.Tag = "Contenido"
        '
        'txtKilos
        '
        Me.txtKilos.Location = New System.Drawing.Point(483, 444)
        Me.txtKilos.Multiline = True
        Me.txtKilos.Name = "txtKilos"
        Me.txtKilos.Size = New System.Drawing.Size(59, 149)
        Me.txtKilos.TabIndex = 252
        Me.txtKilos.Tag = "Kilos"
        '
        'txtPrecintos
        '
        Me.txtPrecintos.AccessibleDescription = "Precintos"
        Me.txtPrecintos.Location = New System.Drawing.Point(69, 599)
        Me.txtPrecintos.Name = "txtPrecintos"
        Me.txtPrecintos.Size = New System.Drawing.Size(236, 20)
        Me.txtPrecintos.TabIndex = 253
        Me.txtPrecintos.Tag = "Precintos"
        '
        'txtCamion
        '
        Me.txtCamion.AccessibleDescription = "Camión N°"
        Me.txtCamion.Location = New System.Drawing.Point(77, 620)
        Me.txtCamion.Name = "txtCamion"
        Me.txtCamion.Size = New System.Drawing.Size(228, 20)
        Me.txtCamion.TabIndex = 254
        Me.txtCamion.Tag = "Camion"
        '
        'txtRemolque
        '
        Me.txtRemolque.AccessibleDescription = "Remolque N°"
        Me.txtRemolque.Location = New System.Drawing.Point(83, 643)
        Me.txtRemolque.Name = "txtRemolque"
        Me.txtRemolque.Size = New System.Drawing.Size(222, 20)
        Me.txtRemolque.TabIndex = 255
        Me.txtRemolque.Tag = "Remolque"
        '
        'txtTransportista
        '
        Me.txtTransportista.AccessibleDescription = "Transportista"
        Me.txtTransportista.Location = New System.Drawing.Point(373, 599)
        Me.txtTransportista.Name = "txtTransportista"
        Me.txtTransportista.Size = New System.Drawing.Size(169, 20)
        Me.txtTransportista.TabIndex = 256
        Me.txtTransportista.Tag = "Transportista"
        '
        'txtDomicilio2
        '
        Me.txtDomicilio2.AccessibleDescription = "Domicilio"
        Me.txtDomicilio2.Location = New System.Drawing.Point(358, 621)
        Me.txtDomicilio2.Name = "txtDomicilio2"
        Me.txtDomicilio2.Size = New System.Drawing.Size(184, 20)
        Me.txtDomicilio2.TabIndex = 257
        Me.txtDomicilio2.Tag = "Domicilio2"
        '
        'txtCUIT3
        '
        Me.txtCUIT3.AccessibleDescription = "C.U.I.T. N°"
        Me.txtCUIT3.Location = New System.Drawing.Point(365, 644)
        Me.txtCUIT3.Name = "txtCUIT3"
        Me.txtCUIT3.Size = New System.Drawing.Size(177, 20)
        Me.txtCUIT3.TabIndex = 258
        Me.txtCUIT3.Tag = "CUIT3"
        '
        'txtFecha2
        '
        Me.txtFecha2.AccessibleDescription = "Fecha"
        Me.txtFecha2.Location = New System.Drawing.Point(63, 670)
        Me.txtFecha2.Name = "txtFecha2"
        Me.txtFecha2.Size = New System.Drawing.Size(242, 20)
        Me.txtFecha2.TabIndex = 259
        Me.txtFecha2.Tag = "Fecha2"
        '
        'txtHora
        '
        Me.txtHora.AccessibleDescription = "Hora"
        Me.txtHora.Location = New System.Drawing.Point(59, 691)
        Me.txtHora.Name = "txtHora"
        Me.txtHora.Size = New System.Drawing.Size(249, 20)
        Me.txtHora.TabIndex = 260
        Me.txtHora.Tag = "Hora"
        '
        'txtEmpleado
        '
        Me.txtEmpleado.AccessibleDescription = "Empleado"
        Me.txtEmpleado.Location = New System.Drawing.Point(78, 713)
        Me.txtEmpleado.Name = "txtEmpleado"
        Me.txtEmpleado.Size = New System.Drawing.Size(227, 20)
        Me.txtEmpleado.TabIndex = 261
        Me.txtEmpleado.Tag = "Empleado"
        '
        'txtRecibiConforme
        '
        Me.txtRecibiConforme.AccessibleDescription = "Recibi conforme"
        Me.txtRecibiConforme.Location = New System.Drawing.Point(386, 669)
        Me.txtRecibiConforme.Name = "txtRecibiConforme"
        Me.txtRecibiConforme.Size = New System.Drawing.Size(156, 20)
        Me.txtRecibiConforme.TabIndex = 262
        Me.txtRecibiConforme.Tag = "RecibiConforme"
        '
        'txtAclaracion
        '
        Me.txtAclaracion.AccessibleDescription = "Aclaración"
        Me.txtAclaracion.Location = New System.Drawing.Point(365, 691)
        Me.txtAclaracion.Name = "txtAclaracion"
        Me.txtAclaracion.Size = New System.Drawing.Size(179, 20)
        Me.txtAclaracion.TabIndex = 263
        Me.txtAclaracion.Tag = "Aclaracion"
        '
        'txtDNI
        '
        Me.txtDNI.AccessibleDescription = "D.N.I. N°"
        Me.txtDNI.Location = New System.Drawing.Point(361, 713)
        Me.txtDNI.Name = "txtDNI"
        Me.txtDNI.Size = New System.Drawing.Size(184, 20)
        Me.txtDNI.TabIndex = 264
        Me.txtDNI.Tag = "DNI"
        '
        'frmNotaEntrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(566, 849)
        Me.Controls.Add(Me.txtDNI)
        Me.Controls.Add(Me.txtAclaracion)
        Me.Controls.Add(Me.txtRecibiConforme)
        Me.Controls.Add(Me.txtEmpleado)
        Me.Controls.Add(Me.txtHora)
        Me.Controls.Add(Me.txtFecha2)
        Me.Controls.Add(Me.txtCUIT3)
        Me.Controls.Add(Me.txtDomicilio2)
        Me.Controls.Add(Me.txtTransportista)
        Me.Controls.Add(Me.txtRemolque)
        Me.Controls.Add(Me.txtCamion)
        Me.Controls.Add(Me.txtPrecintos)
        Me.Controls.Add(Me.txtKilos)
        Me.Controls.Add(Me.txtContenido)
        Me.Controls.Add(Me.txtEnvase)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.txtNumero2)
        Me.Controls.Add(Me.txtMarca)
        Me.Controls.Add(Me.txtOC)
        Me.Controls.Add(Me.txtGuia)
        Me.Controls.Add(Me.txtInterno)
        Me.Controls.Add(Me.txtTransporte)
        Me.Controls.Add(Me.txtDespacho)
        Me.Controls.Add(Me.txtCUIT2)
        Me.Controls.Add(Me.txtIVA)
        Me.Controls.Add(Me.txtProvincia)
        Me.Controls.Add(Me.txtLocalidad)
        Me.Controls.Add(Me.txtCodigoPostal)
        Me.Controls.Add(Me.txtDomicilio)
        Me.Controls.Add(Me.txtConsignatario)
        Me.Controls.Add(Me.txtInicioActividades)
        Me.Controls.Add(Me.txtIngresosBrutos)
        Me.Controls.Add(Me.txtCUIT)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Controls.Add(Me.ReportViewer1)
        Me.MaximizeBox = False
        Me.Name = "frmNotaEntrega"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GalneRel - Nota de Entrega"
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents txtCUIT As System.Windows.Forms.TextBox
    Friend WithEvents txtIngresosBrutos As System.Windows.Forms.TextBox
    Friend WithEvents txtInicioActividades As System.Windows.Forms.TextBox
    Friend WithEvents txtConsignatario As System.Windows.Forms.TextBox
    Friend WithEvents txtDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtIVA As System.Windows.Forms.TextBox
    Friend WithEvents txtCUIT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDespacho As System.Windows.Forms.TextBox
    Friend WithEvents txtTransporte As System.Windows.Forms.TextBox
    Friend WithEvents txtInterno As System.Windows.Forms.TextBox
    Friend WithEvents txtGuia As System.Windows.Forms.TextBox
    Friend WithEvents txtOC As System.Windows.Forms.TextBox
    Friend WithEvents txtMarca As System.Windows.Forms.TextBox
    Friend WithEvents txtNumero2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents txtEnvase As System.Windows.Forms.TextBox
    Friend WithEvents txtContenido As System.Windows.Forms.TextBox
    Friend WithEvents txtKilos As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecintos As System.Windows.Forms.TextBox
    Friend WithEvents txtCamion As System.Windows.Forms.TextBox
    Friend WithEvents txtRemolque As System.Windows.Forms.TextBox
    Friend WithEvents txtTransportista As System.Windows.Forms.TextBox
    Friend WithEvents txtDomicilio2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCUIT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHora As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents txtRecibiConforme As System.Windows.Forms.TextBox
    Friend WithEvents txtAclaracion As System.Windows.Forms.TextBox
    Friend WithEvents txtDNI As System.Windows.Forms.TextBox
End Class
