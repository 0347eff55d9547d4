<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportacion))
        Me.txtRespPe = New System.Windows.Forms.TextBox
        Me.txtDespacho = New System.Windows.Forms.TextBox
        Me.txtCarpeta = New System.Windows.Forms.TextBox
        Me.txtRefCliente = New System.Windows.Forms.TextBox
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.txtCanal = New System.Windows.Forms.TextBox
        Me.txtValor = New System.Windows.Forms.TextBox
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.txtBultos = New System.Windows.Forms.TextBox
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.txtMercaderia = New System.Windows.Forms.TextBox
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.txtMedioTransporte = New System.Windows.Forms.TextBox
        Me.txtFechaSalida = New System.Windows.Forms.TextBox
        Me.txtBLAWBCRT = New System.Windows.Forms.TextBox
        Me.txtGiro = New System.Windows.Forms.TextBox
        Me.txtLugarConsolidacion = New System.Windows.Forms.TextBox
        Me.txtCamion = New System.Windows.Forms.TextBox
        Me.txtGarantia = New System.Windows.Forms.TextBox
        Me.txtPoliza = New System.Windows.Forms.TextBox
        Me.txtMotivo = New System.Windows.Forms.TextBox
        Me.txtFechaVencimiento = New System.Windows.Forms.TextBox
        Me.txtDocumentacionInformacionCompleta = New System.Windows.Forms.TextBox
        Me.txtControlDI = New System.Windows.Forms.TextBox
        Me.txtFirma = New System.Windows.Forms.TextBox
        Me.txtFecha = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtFirma2 = New System.Windows.Forms.TextBox
        Me.txtFecha2 = New System.Windows.Forms.TextBox
        Me.txtFactura2 = New System.Windows.Forms.TextBox
        Me.txtFacturadoEl = New System.Windows.Forms.TextBox
        Me.txtFirma3 = New System.Windows.Forms.TextBox
        Me.txtCarpetaImportacion = New System.Windows.Forms.TextBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.txtFleteAereoMaritimo = New System.Windows.Forms.TextBox
        Me.txtDepositoFiscal = New System.Windows.Forms.TextBox
        Me.txtSenasa = New System.Windows.Forms.TextBox
        Me.txtCertificadosCamaras = New System.Windows.Forms.TextBox
        Me.txtConsultados = New System.Windows.Forms.TextBox
        Me.txtCamionIxnenor = New System.Windows.Forms.TextBox
        Me.txtCustodiaIxnenor = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.txtImporteFacturar = New System.Windows.Forms.TextBox
        Me.txtTomaContenido = New System.Windows.Forms.TextBox
        Me.txtImporte = New System.Windows.Forms.TextBox
        Me.txtGastosExpediente = New System.Windows.Forms.TextBox
        Me.txtMoto = New System.Windows.Forms.TextBox
        Me.txtOtros = New System.Windows.Forms.TextBox
        Me.lblVistaPrevia = New System.Windows.Forms.Label
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox
        Me.lblImprimir = New System.Windows.Forms.Label
        Me.pictImprimir = New System.Windows.Forms.PictureBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblFechaHoy = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFecha11 = New System.Windows.Forms.TextBox
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCampoSeleccionado.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtRespPe
        '
        Me.txtRespPe.AccessibleDescription = "RESP.P.E"
        Me.txtRespPe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespPe.Location = New System.Drawing.Point(72, 140)
        Me.txtRespPe.Name = "txtRespPe"
        Me.txtRespPe.Size = New System.Drawing.Size(252, 20)
        Me.txtRespPe.TabIndex = 3
        Me.txtRespPe.Tag = "RespPE"
        '
        'txtDespacho
        '
        Me.txtDespacho.AccessibleDescription = "DESPACHO N°"
        Me.txtDespacho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDespacho.Location = New System.Drawing.Point(405, 121)
        Me.txtDespacho.Name = "txtDespacho"
        Me.txtDespacho.Size = New System.Drawing.Size(131, 20)
        Me.txtDespacho.TabIndex = 2
        Me.txtDespacho.Tag = "Despacho"
        '
        'txtCarpeta
        '
        Me.txtCarpeta.AccessibleDescription = "Carpeta N°"
        Me.txtCarpeta.AccessibleName = ""
        Me.txtCarpeta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCarpeta.Location = New System.Drawing.Point(81, 122)
        Me.txtCarpeta.Name = "txtCarpeta"
        Me.txtCarpeta.Size = New System.Drawing.Size(243, 20)
        Me.txtCarpeta.TabIndex = 1
        Me.txtCarpeta.Tag = "NroCarpeta"
        '
        'txtRefCliente
        '
        Me.txtRefCliente.AccessibleDescription = "REF.CLIENTE"
        Me.txtRefCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRefCliente.Location = New System.Drawing.Point(400, 159)
        Me.txtRefCliente.Name = "txtRefCliente"
        Me.txtRefCliente.Size = New System.Drawing.Size(136, 20)
        Me.txtRefCliente.TabIndex = 6
        Me.txtRefCliente.Tag = "RefCliente"
        '
        'txtCliente
        '
        Me.txtCliente.AccessibleDescription = "CLIENTE"
        Me.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCliente.Location = New System.Drawing.Point(71, 159)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(253, 20)
        Me.txtCliente.TabIndex = 5
        Me.txtCliente.Tag = "Cliente"
        '
        'txtCanal
        '
        Me.txtCanal.AccessibleDescription = "CANAL"
        Me.txtCanal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCanal.Location = New System.Drawing.Point(366, 140)
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(170, 20)
        Me.txtCanal.TabIndex = 4
        Me.txtCanal.Tag = "Canal"
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = "VALOR"
        Me.txtValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValor.Location = New System.Drawing.Point(60, 237)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(264, 20)
        Me.txtValor.TabIndex = 11
        Me.txtValor.Tag = "Valor"
        '
        'txtCantidad
        '
        Me.txtCantidad.AccessibleDescription = "CANTIDAD"
        Me.txtCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidad.Location = New System.Drawing.Point(389, 216)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(147, 20)
        Me.txtCantidad.TabIndex = 10
        Me.txtCantidad.Tag = "Cantidad"
        '
        'txtBultos
        '
        Me.txtBultos.AccessibleDescription = "BULTOS"
        Me.txtBultos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBultos.Location = New System.Drawing.Point(64, 217)
        Me.txtBultos.Name = "txtBultos"
        Me.txtBultos.Size = New System.Drawing.Size(260, 20)
        Me.txtBultos.TabIndex = 9
        Me.txtBultos.Tag = "Bultos"
        '
        'txtProveedor
        '
        Me.txtProveedor.AccessibleDescription = "DESTINATARIO"
        Me.txtProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProveedor.Location = New System.Drawing.Point(104, 198)
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(432, 20)
        Me.txtProveedor.TabIndex = 8
        Me.txtProveedor.Tag = "Destinatario"
        '
        'txtMercaderia
        '
        Me.txtMercaderia.AccessibleDescription = "MERCADERIA"
        Me.txtMercaderia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMercaderia.Location = New System.Drawing.Point(96, 178)
        Me.txtMercaderia.Name = "txtMercaderia"
        Me.txtMercaderia.Size = New System.Drawing.Size(440, 20)
        Me.txtMercaderia.TabIndex = 7
        Me.txtMercaderia.Tag = "Mercaderia"
        '
        'txtFactura
        '
        Me.txtFactura.AccessibleDescription = "FACTURA N°"
        Me.txtFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactura.Location = New System.Drawing.Point(397, 237)
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(139, 20)
        Me.txtFactura.TabIndex = 12
        Me.txtFactura.Tag = "Factura"
        '
        'txtMedioTransporte
        '
        Me.txtMedioTransporte.AccessibleDescription = "MEDIO DE TRANSPORTE"
        Me.txtMedioTransporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMedioTransporte.Location = New System.Drawing.Point(99, 263)
        Me.txtMedioTransporte.Name = "txtMedioTransporte"
        Me.txtMedioTransporte.Size = New System.Drawing.Size(437, 20)
        Me.txtMedioTransporte.TabIndex = 13
        Me.txtMedioTransporte.Tag = "MedioTransporte"
        '
        'txtFechaSalida
        '
        Me.txtFechaSalida.AccessibleDescription = "FECHA DE SALIDA"
        Me.txtFechaSalida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaSalida.Location = New System.Drawing.Point(119, 285)
        Me.txtFechaSalida.Name = "txtFechaSalida"
        Me.txtFechaSalida.Size = New System.Drawing.Size(205, 20)
        Me.txtFechaSalida.TabIndex = 14
        Me.txtFechaSalida.Tag = "FechaSalida"
        '
        'txtBLAWBCRT
        '
        Me.txtBLAWBCRT.AccessibleDescription = "B/L/AWB/CRT"
        Me.txtBLAWBCRT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBLAWBCRT.Location = New System.Drawing.Point(402, 285)
        Me.txtBLAWBCRT.Name = "txtBLAWBCRT"
        Me.txtBLAWBCRT.Size = New System.Drawing.Size(134, 20)
        Me.txtBLAWBCRT.TabIndex = 15
        Me.txtBLAWBCRT.Tag = "BLAWBCRT"
        '
        'txtGiro
        '
        Me.txtGiro.AccessibleDescription = "GIRO"
        Me.txtGiro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGiro.Location = New System.Drawing.Point(50, 305)
        Me.txtGiro.Name = "txtGiro"
        Me.txtGiro.Size = New System.Drawing.Size(486, 20)
        Me.txtGiro.TabIndex = 16
        Me.txtGiro.Tag = "Giro"
        '
        'txtLugarConsolidacion
        '
        Me.txtLugarConsolidacion.AccessibleDescription = "LUGAR DE CONSOLIDACION"
        Me.txtLugarConsolidacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLugarConsolidacion.Location = New System.Drawing.Point(174, 325)
        Me.txtLugarConsolidacion.Name = "txtLugarConsolidacion"
        Me.txtLugarConsolidacion.Size = New System.Drawing.Size(362, 20)
        Me.txtLugarConsolidacion.TabIndex = 17
        Me.txtLugarConsolidacion.Tag = "LugarConsolidacion"
        '
        'txtCamion
        '
        Me.txtCamion.AccessibleDescription = "CAMION(ES)"
        Me.txtCamion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCamion.Location = New System.Drawing.Point(86, 346)
        Me.txtCamion.Name = "txtCamion"
        Me.txtCamion.Size = New System.Drawing.Size(450, 20)
        Me.txtCamion.TabIndex = 18
        Me.txtCamion.Tag = "Camion"
        '
        'txtGarantia
        '
        Me.txtGarantia.AccessibleDescription = "N° DE GARANTIA"
        Me.txtGarantia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGarantia.Location = New System.Drawing.Point(111, 388)
        Me.txtGarantia.Name = "txtGarantia"
        Me.txtGarantia.Size = New System.Drawing.Size(88, 20)
        Me.txtGarantia.TabIndex = 19
        Me.txtGarantia.Tag = "Garantia"
        '
        'txtPoliza
        '
        Me.txtPoliza.AccessibleDescription = "N° DE POLIZA"
        Me.txtPoliza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPoliza.Location = New System.Drawing.Point(90, 408)
        Me.txtPoliza.Name = "txtPoliza"
        Me.txtPoliza.Size = New System.Drawing.Size(110, 20)
        Me.txtPoliza.TabIndex = 20
        Me.txtPoliza.Tag = "Poliza"
        '
        'txtMotivo
        '
        Me.txtMotivo.AccessibleDescription = "MOTIVO"
        Me.txtMotivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotivo.Location = New System.Drawing.Point(255, 408)
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(69, 20)
        Me.txtMotivo.TabIndex = 21
        Me.txtMotivo.Tag = "Motivo"
        '
        'txtFechaVencimiento
        '
        Me.txtFechaVencimiento.AccessibleDescription = "FECHA DE VENCIMIENTO"
        Me.txtFechaVencimiento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaVencimiento.Location = New System.Drawing.Point(464, 408)
        Me.txtFechaVencimiento.Name = "txtFechaVencimiento"
        Me.txtFechaVencimiento.Size = New System.Drawing.Size(72, 20)
        Me.txtFechaVencimiento.TabIndex = 22
        Me.txtFechaVencimiento.Tag = "FechaVencimiento"
        '
        'txtDocumentacionInformacionCompleta
        '
        Me.txtDocumentacionInformacionCompleta.AccessibleDescription = "Documentación/Información Completa"
        Me.txtDocumentacionInformacionCompleta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDocumentacionInformacionCompleta.Location = New System.Drawing.Point(206, 427)
        Me.txtDocumentacionInformacionCompleta.Name = "txtDocumentacionInformacionCompleta"
        Me.txtDocumentacionInformacionCompleta.Size = New System.Drawing.Size(320, 20)
        Me.txtDocumentacionInformacionCompleta.TabIndex = 23
        Me.txtDocumentacionInformacionCompleta.Tag = "DocumentacionInformacionCompleta"
        '
        'txtControlDI
        '
        Me.txtControlDI.AccessibleDescription = "CONTROL DI"
        Me.txtControlDI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtControlDI.Location = New System.Drawing.Point(106, 449)
        Me.txtControlDI.Name = "txtControlDI"
        Me.txtControlDI.Size = New System.Drawing.Size(91, 20)
        Me.txtControlDI.TabIndex = 24
        Me.txtControlDI.Tag = "ControlDI"
        '
        'txtFirma
        '
        Me.txtFirma.AccessibleDescription = "FIRMA"
        Me.txtFirma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma.Location = New System.Drawing.Point(280, 449)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(74, 20)
        Me.txtFirma.TabIndex = 25
        Me.txtFirma.Tag = "Firma"
        '
        'txtFecha
        '
        Me.txtFecha.AccessibleDescription = "FECHA"
        Me.txtFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha.Location = New System.Drawing.Point(389, 450)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(69, 20)
        Me.txtFecha.TabIndex = 26
        Me.txtFecha.Tag = "Fecha"
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = "CONTROL FINAL"
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(72, 476)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(125, 20)
        Me.TextBox2.TabIndex = 28
        Me.TextBox2.Tag = "ControlFinal"
        '
        'txtFirma2
        '
        Me.txtFirma2.AccessibleDescription = "FIRMA"
        Me.txtFirma2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma2.Location = New System.Drawing.Point(248, 475)
        Me.txtFirma2.Name = "txtFirma2"
        Me.txtFirma2.Size = New System.Drawing.Size(133, 20)
        Me.txtFirma2.TabIndex = 29
        Me.txtFirma2.Tag = "Firma2"
        '
        'txtFecha2
        '
        Me.txtFecha2.AccessibleDescription = "FECHA"
        Me.txtFecha2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha2.Location = New System.Drawing.Point(436, 474)
        Me.txtFecha2.Name = "txtFecha2"
        Me.txtFecha2.Size = New System.Drawing.Size(93, 20)
        Me.txtFecha2.TabIndex = 30
        Me.txtFecha2.Tag = "Fecha2"
        '
        'txtFactura2
        '
        Me.txtFactura2.AccessibleDescription = "FACTURA N°"
        Me.txtFactura2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactura2.Location = New System.Drawing.Point(90, 500)
        Me.txtFactura2.Name = "txtFactura2"
        Me.txtFactura2.Size = New System.Drawing.Size(107, 20)
        Me.txtFactura2.TabIndex = 31
        Me.txtFactura2.Tag = "Factura"
        '
        'txtFacturadoEl
        '
        Me.txtFacturadoEl.AccessibleDescription = "FACTURADO EL"
        Me.txtFacturadoEl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFacturadoEl.Location = New System.Drawing.Point(298, 500)
        Me.txtFacturadoEl.Name = "txtFacturadoEl"
        Me.txtFacturadoEl.Size = New System.Drawing.Size(83, 20)
        Me.txtFacturadoEl.TabIndex = 32
        Me.txtFacturadoEl.Tag = "FacturadoEl"
        '
        'txtFirma3
        '
        Me.txtFirma3.AccessibleDescription = "FIRMA"
        Me.txtFirma3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma3.Location = New System.Drawing.Point(432, 500)
        Me.txtFirma3.Name = "txtFirma3"
        Me.txtFirma3.Size = New System.Drawing.Size(94, 20)
        Me.txtFirma3.TabIndex = 33
        Me.txtFirma3.Tag = "Firma3"
        '
        'txtCarpetaImportacion
        '
        Me.txtCarpetaImportacion.AccessibleDescription = "CARPETA DE IMPORTACION N°"
        Me.txtCarpetaImportacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCarpetaImportacion.Location = New System.Drawing.Point(392, 522)
        Me.txtCarpetaImportacion.Name = "txtCarpetaImportacion"
        Me.txtCarpetaImportacion.Size = New System.Drawing.Size(137, 20)
        Me.txtCarpetaImportacion.TabIndex = 34
        Me.txtCarpetaImportacion.Tag = "CarpetaImportacion"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservaciones.Location = New System.Drawing.Point(117, 545)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(412, 20)
        Me.txtObservaciones.TabIndex = 35
        Me.txtObservaciones.Tag = "Observaciones"
        '
        'txtFleteAereoMaritimo
        '
        Me.txtFleteAereoMaritimo.AccessibleDescription = "Flete Aéreo/Marítimo"
        Me.txtFleteAereoMaritimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFleteAereoMaritimo.Location = New System.Drawing.Point(309, 563)
        Me.txtFleteAereoMaritimo.Name = "txtFleteAereoMaritimo"
        Me.txtFleteAereoMaritimo.Size = New System.Drawing.Size(220, 20)
        Me.txtFleteAereoMaritimo.TabIndex = 36
        Me.txtFleteAereoMaritimo.Tag = "FleteAereoMaritimo"
        '
        'txtDepositoFiscal
        '
        Me.txtDepositoFiscal.AccessibleDescription = "Depósito Fiscal"
        Me.txtDepositoFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepositoFiscal.Location = New System.Drawing.Point(310, 583)
        Me.txtDepositoFiscal.Name = "txtDepositoFiscal"
        Me.txtDepositoFiscal.Size = New System.Drawing.Size(219, 20)
        Me.txtDepositoFiscal.TabIndex = 37
        Me.txtDepositoFiscal.Tag = "DepositoFiscal"
        '
        'txtSenasa
        '
        Me.txtSenasa.AccessibleDescription = "Senasa"
        Me.txtSenasa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSenasa.Location = New System.Drawing.Point(310, 600)
        Me.txtSenasa.Name = "txtSenasa"
        Me.txtSenasa.Size = New System.Drawing.Size(219, 20)
        Me.txtSenasa.TabIndex = 38
        Me.txtSenasa.Tag = "Senasa"
        '
        'txtCertificadosCamaras
        '
        Me.txtCertificadosCamaras.AccessibleDescription = "Certificados Cámaras"
        Me.txtCertificadosCamaras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificadosCamaras.Location = New System.Drawing.Point(310, 621)
        Me.txtCertificadosCamaras.Name = "txtCertificadosCamaras"
        Me.txtCertificadosCamaras.Size = New System.Drawing.Size(219, 20)
        Me.txtCertificadosCamaras.TabIndex = 39
        Me.txtCertificadosCamaras.Tag = "CertificadosCamaras"
        '
        'txtConsultados
        '
        Me.txtConsultados.AccessibleDescription = "Consultados"
        Me.txtConsultados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsultados.Location = New System.Drawing.Point(312, 643)
        Me.txtConsultados.Name = "txtConsultados"
        Me.txtConsultados.Size = New System.Drawing.Size(224, 20)
        Me.txtConsultados.TabIndex = 40
        Me.txtConsultados.Tag = "Consultados"
        '
        'txtCamionIxnenor
        '
        Me.txtCamionIxnenor.AccessibleDescription = "Camión Ixnenor"
        Me.txtCamionIxnenor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCamionIxnenor.Location = New System.Drawing.Point(312, 663)
        Me.txtCamionIxnenor.Name = "txtCamionIxnenor"
        Me.txtCamionIxnenor.Size = New System.Drawing.Size(217, 20)
        Me.txtCamionIxnenor.TabIndex = 41
        Me.txtCamionIxnenor.Tag = "CamionIxnenor"
        '
        'txtCustodiaIxnenor
        '
        Me.txtCustodiaIxnenor.AccessibleDescription = "Custodia Ixnenor"
        Me.txtCustodiaIxnenor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustodiaIxnenor.Location = New System.Drawing.Point(312, 683)
        Me.txtCustodiaIxnenor.Name = "txtCustodiaIxnenor"
        Me.txtCustodiaIxnenor.Size = New System.Drawing.Size(217, 20)
        Me.txtCustodiaIxnenor.TabIndex = 42
        Me.txtCustodiaIxnenor.Tag = "CustodiaIxnenor"
        '
        'TextBox3
        '
        Me.TextBox3.AccessibleDescription = "Gastos - Facilidades Aduana"
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(305, 704)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(63, 20)
        Me.TextBox3.TabIndex = 43
        Me.TextBox3.Tag = "GastosFacilidadesAduana"
        '
        'txtImporteFacturar
        '
        Me.txtImporteFacturar.AccessibleDescription = "Importe a Facturar"
        Me.txtImporteFacturar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImporteFacturar.Location = New System.Drawing.Point(423, 704)
        Me.txtImporteFacturar.Name = "txtImporteFacturar"
        Me.txtImporteFacturar.Size = New System.Drawing.Size(106, 20)
        Me.txtImporteFacturar.TabIndex = 44
        Me.txtImporteFacturar.Tag = "ImporteFacturar"
        '
        'txtTomaContenido
        '
        Me.txtTomaContenido.AccessibleDescription = "Toma de Contenido"
        Me.txtTomaContenido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTomaContenido.Location = New System.Drawing.Point(311, 725)
        Me.txtTomaContenido.Name = "txtTomaContenido"
        Me.txtTomaContenido.Size = New System.Drawing.Size(61, 20)
        Me.txtTomaContenido.TabIndex = 45
        Me.txtTomaContenido.Tag = "TomaContenido"
        '
        'txtImporte
        '
        Me.txtImporte.AccessibleDescription = "Importe"
        Me.txtImporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImporte.Location = New System.Drawing.Point(414, 724)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(115, 20)
        Me.txtImporte.TabIndex = 46
        Me.txtImporte.Tag = "Importe"
        '
        'txtGastosExpediente
        '
        Me.txtGastosExpediente.AccessibleDescription = "Gastos Expediente"
        Me.txtGastosExpediente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGastosExpediente.Location = New System.Drawing.Point(306, 743)
        Me.txtGastosExpediente.Name = "txtGastosExpediente"
        Me.txtGastosExpediente.Size = New System.Drawing.Size(223, 20)
        Me.txtGastosExpediente.TabIndex = 47
        Me.txtGastosExpediente.Tag = "GastosExpediente"
        '
        'txtMoto
        '
        Me.txtMoto.AccessibleDescription = "Moto"
        Me.txtMoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoto.Location = New System.Drawing.Point(305, 763)
        Me.txtMoto.Name = "txtMoto"
        Me.txtMoto.Size = New System.Drawing.Size(224, 20)
        Me.txtMoto.TabIndex = 48
        Me.txtMoto.Tag = "Moto"
        '
        'txtOtros
        '
        Me.txtOtros.AccessibleDescription = "Otros"
        Me.txtOtros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtros.Location = New System.Drawing.Point(50, 784)
        Me.txtOtros.Name = "txtOtros"
        Me.txtOtros.Size = New System.Drawing.Size(476, 20)
        Me.txtOtros.TabIndex = 49
        Me.txtOtros.Tag = "Otros"
        '
        'lblVistaPrevia
        '
        Me.lblVistaPrevia.AutoSize = True
        Me.lblVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVistaPrevia.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaPrevia.Location = New System.Drawing.Point(5, 73)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(85, 20)
        Me.lblVistaPrevia.TabIndex = 215
        Me.lblVistaPrevia.Text = "Vista Previa"
        '
        'pictVistaPrevia
        '
        Me.pictVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictVistaPrevia.Image = CType(resources.GetObject("pictVistaPrevia.Image"), System.Drawing.Image)
        Me.pictVistaPrevia.Location = New System.Drawing.Point(14, 12)
        Me.pictVistaPrevia.Name = "pictVistaPrevia"
        Me.pictVistaPrevia.Size = New System.Drawing.Size(65, 61)
        Me.pictVistaPrevia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVistaPrevia.TabIndex = 214
        Me.pictVistaPrevia.TabStop = False
        '
        'lblImprimir
        '
        Me.lblImprimir.AutoSize = True
        Me.lblImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImprimir.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImprimir.Location = New System.Drawing.Point(118, 70)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 213
        Me.lblImprimir.Text = "Imprimir"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(118, 9)
        Me.pictImprimir.Name = "pictImprimir"
        Me.pictImprimir.Size = New System.Drawing.Size(63, 61)
        Me.pictImprimir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictImprimir.TabIndex = 212
        Me.pictImprimir.TabStop = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(0, 91)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(667, 13)
        Me.Label52.TabIndex = 216
        Me.Label52.Text = "______________________________________________________________________________________________________________"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 107)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(526, 739)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 217
        Me.PictureBox1.TabStop = False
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
        'panelCampoSeleccionado
        '
        Me.panelCampoSeleccionado.Controls.Add(Me.txtCampoSeleccionado)
        Me.panelCampoSeleccionado.Controls.Add(Me.lblCampoSeleccionado)
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(203, 4)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(333, 89)
        Me.panelCampoSeleccionado.TabIndex = 221
        Me.panelCampoSeleccionado.Visible = False
        '
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 14
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "GeneracionReportesIxnenor.Exportacion.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(188, 78)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(23, 23)
        Me.ReportViewer1.TabIndex = 224
        Me.ReportViewer1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(19, 825)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 225
        Me.Label1.Text = "G. de Calidad"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(136, 825)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 226
        Me.Label2.Text = "Aduana"
        '
        'lblFechaHoy
        '
        Me.lblFechaHoy.AutoSize = True
        Me.lblFechaHoy.BackColor = System.Drawing.Color.White
        Me.lblFechaHoy.Location = New System.Drawing.Point(236, 825)
        Me.lblFechaHoy.Name = "lblFechaHoy"
        Me.lblFechaHoy.Size = New System.Drawing.Size(0, 13)
        Me.lblFechaHoy.TabIndex = 227
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(337, 825)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 228
        Me.Label4.Text = "00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(236, 825)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 229
        Me.Label3.Text = "01-03-07"
        '
        'txtFecha11
        '
        Me.txtFecha11.AccessibleDescription = "FECHA"
        Me.txtFecha11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha11.Location = New System.Drawing.Point(464, 450)
        Me.txtFecha11.Name = "txtFecha11"
        Me.txtFecha11.Size = New System.Drawing.Size(69, 20)
        Me.txtFecha11.TabIndex = 27
        Me.txtFecha11.Tag = "Fecha1"
        '
        'frmExportacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(544, 846)
        Me.Controls.Add(Me.txtFecha11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFechaHoy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Controls.Add(Me.txtOtros)
        Me.Controls.Add(Me.txtMoto)
        Me.Controls.Add(Me.txtGastosExpediente)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.txtTomaContenido)
        Me.Controls.Add(Me.txtImporteFacturar)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.txtCustodiaIxnenor)
        Me.Controls.Add(Me.txtCamionIxnenor)
        Me.Controls.Add(Me.txtConsultados)
        Me.Controls.Add(Me.txtCertificadosCamaras)
        Me.Controls.Add(Me.txtSenasa)
        Me.Controls.Add(Me.txtDepositoFiscal)
        Me.Controls.Add(Me.txtFleteAereoMaritimo)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.txtCarpetaImportacion)
        Me.Controls.Add(Me.txtFirma3)
        Me.Controls.Add(Me.txtFacturadoEl)
        Me.Controls.Add(Me.txtFactura2)
        Me.Controls.Add(Me.txtFecha2)
        Me.Controls.Add(Me.txtFirma2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.txtFirma)
        Me.Controls.Add(Me.txtControlDI)
        Me.Controls.Add(Me.txtDocumentacionInformacionCompleta)
        Me.Controls.Add(Me.txtFechaVencimiento)
        Me.Controls.Add(Me.txtMotivo)
        Me.Controls.Add(Me.txtPoliza)
        Me.Controls.Add(Me.txtGarantia)
        Me.Controls.Add(Me.txtCamion)
        Me.Controls.Add(Me.txtLugarConsolidacion)
        Me.Controls.Add(Me.txtGiro)
        Me.Controls.Add(Me.txtBLAWBCRT)
        Me.Controls.Add(Me.txtFechaSalida)
        Me.Controls.Add(Me.txtMedioTransporte)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.txtBultos)
        Me.Controls.Add(Me.txtProveedor)
        Me.Controls.Add(Me.txtMercaderia)
        Me.Controls.Add(Me.txtRefCliente)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.txtCanal)
        Me.Controls.Add(Me.txtRespPe)
        Me.Controls.Add(Me.txtDespacho)
        Me.Controls.Add(Me.txtCarpeta)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmExportacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportacion (Version 3.0 - 14/04/2015)"
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRespPe As System.Windows.Forms.TextBox
    Friend WithEvents txtDespacho As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents txtRefCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal As System.Windows.Forms.TextBox
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents txtBultos As System.Windows.Forms.TextBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtMercaderia As System.Windows.Forms.TextBox
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents txtMedioTransporte As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSalida As System.Windows.Forms.TextBox
    Friend WithEvents txtBLAWBCRT As System.Windows.Forms.TextBox
    Friend WithEvents txtGiro As System.Windows.Forms.TextBox
    Friend WithEvents txtLugarConsolidacion As System.Windows.Forms.TextBox
    Friend WithEvents txtCamion As System.Windows.Forms.TextBox
    Friend WithEvents txtGarantia As System.Windows.Forms.TextBox
    Friend WithEvents txtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaVencimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumentacionInformacionCompleta As System.Windows.Forms.TextBox
    Friend WithEvents txtControlDI As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFactura2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFacturadoEl As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaImportacion As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtFleteAereoMaritimo As System.Windows.Forms.TextBox
    Friend WithEvents txtDepositoFiscal As System.Windows.Forms.TextBox
    Friend WithEvents txtSenasa As System.Windows.Forms.TextBox
    Friend WithEvents txtCertificadosCamaras As System.Windows.Forms.TextBox
    Friend WithEvents txtConsultados As System.Windows.Forms.TextBox
    Friend WithEvents txtCamionIxnenor As System.Windows.Forms.TextBox
    Friend WithEvents txtCustodiaIxnenor As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents txtImporteFacturar As System.Windows.Forms.TextBox
    Friend WithEvents txtTomaContenido As System.Windows.Forms.TextBox
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents txtGastosExpediente As System.Windows.Forms.TextBox
    Friend WithEvents txtMoto As System.Windows.Forms.TextBox
    Friend WithEvents txtOtros As System.Windows.Forms.TextBox
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFechaHoy As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFecha11 As System.Windows.Forms.TextBox
End Class
