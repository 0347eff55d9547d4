<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportacion))
        Me.txtCarpeta = New System.Windows.Forms.TextBox
        Me.txtDespacho = New System.Windows.Forms.TextBox
        Me.txtRespPe = New System.Windows.Forms.TextBox
        Me.txtCanal = New System.Windows.Forms.TextBox
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.txtRefCliente = New System.Windows.Forms.TextBox
        Me.txtMercaderia = New System.Windows.Forms.TextBox
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.txtValor = New System.Windows.Forms.TextBox
        Me.txtFactura1 = New System.Windows.Forms.TextBox
        Me.txtMedioTransporte = New System.Windows.Forms.TextBox
        Me.txtFechaArribo = New System.Windows.Forms.TextBox
        Me.txtBLAWBCRT = New System.Windows.Forms.TextBox
        Me.txtCondicion = New System.Windows.Forms.TextBox
        Me.txtCustodia = New System.Windows.Forms.TextBox
        Me.txtCamion = New System.Windows.Forms.TextBox
        Me.txtGarantia = New System.Windows.Forms.TextBox
        Me.txtPoliza = New System.Windows.Forms.TextBox
        Me.txtMotivo = New System.Windows.Forms.TextBox
        Me.txtFechaVencimiento = New System.Windows.Forms.TextBox
        Me.txtDocumentacionInformacionCompleta = New System.Windows.Forms.TextBox
        Me.txtControlDI = New System.Windows.Forms.TextBox
        Me.txtFirma1 = New System.Windows.Forms.TextBox
        Me.txtFecha1 = New System.Windows.Forms.TextBox
        Me.txtControlFinal = New System.Windows.Forms.TextBox
        Me.txtFirma2 = New System.Windows.Forms.TextBox
        Me.txtFecha2 = New System.Windows.Forms.TextBox
        Me.txtFactura2 = New System.Windows.Forms.TextBox
        Me.txtFacturadoEl = New System.Windows.Forms.TextBox
        Me.txtFirma = New System.Windows.Forms.TextBox
        Me.txtCarpetaImportacion = New System.Windows.Forms.TextBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.txtFleteAereoMaritimo = New System.Windows.Forms.TextBox
        Me.txtDepositoFiscal = New System.Windows.Forms.TextBox
        Me.txtSenasa = New System.Windows.Forms.TextBox
        Me.txtCertificadosCamaras = New System.Windows.Forms.TextBox
        Me.txtConsultados = New System.Windows.Forms.TextBox
        Me.txtCamionIxnenor = New System.Windows.Forms.TextBox
        Me.txtCustodiaIxnenor = New System.Windows.Forms.TextBox
        Me.txtGastosFacilidadesAduana = New System.Windows.Forms.TextBox
        Me.txtTomaDeContenido = New System.Windows.Forms.TextBox
        Me.txtGastosExpediente = New System.Windows.Forms.TextBox
        Me.txtMoto = New System.Windows.Forms.TextBox
        Me.txtOtros = New System.Windows.Forms.TextBox
        Me.pictImprimir = New System.Windows.Forms.PictureBox
        Me.lblImprimir = New System.Windows.Forms.Label
        Me.lblVistaPrevia = New System.Windows.Forms.Label
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblFechaHoy = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFecha11 = New System.Windows.Forms.TextBox
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCampoSeleccionado.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCarpeta
        '
        Me.txtCarpeta.AccessibleDescription = "CARPETA N°"
        Me.txtCarpeta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCarpeta.Location = New System.Drawing.Point(84, 121)
        Me.txtCarpeta.Name = "txtCarpeta"
        Me.txtCarpeta.Size = New System.Drawing.Size(249, 20)
        Me.txtCarpeta.TabIndex = 1
        Me.txtCarpeta.Tag = "NroCarpeta"
        '
        'txtDespacho
        '
        Me.txtDespacho.AccessibleDescription = "DESPACHO N°"
        Me.txtDespacho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDespacho.Location = New System.Drawing.Point(420, 120)
        Me.txtDespacho.Name = "txtDespacho"
        Me.txtDespacho.Size = New System.Drawing.Size(134, 20)
        Me.txtDespacho.TabIndex = 2
        Me.txtDespacho.Tag = "NroDespacho"
        '
        'txtRespPe
        '
        Me.txtRespPe.AccessibleDescription = "RESP.P.E"
        Me.txtRespPe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespPe.Location = New System.Drawing.Point(71, 139)
        Me.txtRespPe.Name = "txtRespPe"
        Me.txtRespPe.Size = New System.Drawing.Size(262, 20)
        Me.txtRespPe.TabIndex = 3
        Me.txtRespPe.Tag = "RespPE"
        '
        'txtCanal
        '
        Me.txtCanal.AccessibleDescription = "CANAL"
        Me.txtCanal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCanal.Location = New System.Drawing.Point(380, 138)
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(174, 20)
        Me.txtCanal.TabIndex = 4
        Me.txtCanal.Tag = "Canal"
        '
        'txtCliente
        '
        Me.txtCliente.AccessibleDescription = "CLIENTE"
        Me.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCliente.Location = New System.Drawing.Point(64, 159)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(269, 20)
        Me.txtCliente.TabIndex = 5
        Me.txtCliente.Tag = "Cliente"
        '
        'txtRefCliente
        '
        Me.txtRefCliente.AccessibleDescription = "REF.CLIENTE"
        Me.txtRefCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRefCliente.Location = New System.Drawing.Point(415, 159)
        Me.txtRefCliente.Name = "txtRefCliente"
        Me.txtRefCliente.Size = New System.Drawing.Size(139, 20)
        Me.txtRefCliente.TabIndex = 6
        Me.txtRefCliente.Tag = "RefCliente"
        '
        'txtMercaderia
        '
        Me.txtMercaderia.AccessibleDescription = "MERCADERIA"
        Me.txtMercaderia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMercaderia.Location = New System.Drawing.Point(95, 179)
        Me.txtMercaderia.Name = "txtMercaderia"
        Me.txtMercaderia.Size = New System.Drawing.Size(459, 20)
        Me.txtMercaderia.TabIndex = 7
        Me.txtMercaderia.Tag = "Mercaderia"
        '
        'txtProveedor
        '
        Me.txtProveedor.AccessibleDescription = "PROVEEDOR"
        Me.txtProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProveedor.Location = New System.Drawing.Point(92, 199)
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(462, 20)
        Me.txtProveedor.TabIndex = 8
        Me.txtProveedor.Tag = "Proveedor"
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = "VALOR"
        Me.txtValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValor.Location = New System.Drawing.Point(57, 220)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(276, 20)
        Me.txtValor.TabIndex = 9
        Me.txtValor.Tag = "Valor"
        '
        'txtFactura1
        '
        Me.txtFactura1.AccessibleDescription = "FACTURA N°"
        Me.txtFactura1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactura1.Location = New System.Drawing.Point(413, 220)
        Me.txtFactura1.Name = "txtFactura1"
        Me.txtFactura1.Size = New System.Drawing.Size(141, 20)
        Me.txtFactura1.TabIndex = 10
        Me.txtFactura1.Tag = "Factura"
        '
        'txtMedioTransporte
        '
        Me.txtMedioTransporte.AccessibleDescription = "MEDIO DE TRANSPORTE"
        Me.txtMedioTransporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMedioTransporte.Location = New System.Drawing.Point(97, 251)
        Me.txtMedioTransporte.Name = "txtMedioTransporte"
        Me.txtMedioTransporte.Size = New System.Drawing.Size(457, 20)
        Me.txtMedioTransporte.TabIndex = 11
        Me.txtMedioTransporte.Tag = "MedioTransporte"
        '
        'txtFechaArribo
        '
        Me.txtFechaArribo.AccessibleDescription = "FECHA DE ARRIBO"
        Me.txtFechaArribo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaArribo.Location = New System.Drawing.Point(125, 273)
        Me.txtFechaArribo.Name = "txtFechaArribo"
        Me.txtFechaArribo.Size = New System.Drawing.Size(208, 20)
        Me.txtFechaArribo.TabIndex = 12
        Me.txtFechaArribo.Tag = "FechaArribo"
        '
        'txtBLAWBCRT
        '
        Me.txtBLAWBCRT.AccessibleDescription = "B/L/AWB/CRT"
        Me.txtBLAWBCRT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBLAWBCRT.Location = New System.Drawing.Point(410, 273)
        Me.txtBLAWBCRT.Name = "txtBLAWBCRT"
        Me.txtBLAWBCRT.Size = New System.Drawing.Size(144, 20)
        Me.txtBLAWBCRT.TabIndex = 13
        Me.txtBLAWBCRT.Tag = "BLAWBCRT"
        '
        'txtCondicion
        '
        Me.txtCondicion.AccessibleDescription = "CONDICION"
        Me.txtCondicion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCondicion.Location = New System.Drawing.Point(83, 293)
        Me.txtCondicion.Name = "txtCondicion"
        Me.txtCondicion.Size = New System.Drawing.Size(471, 20)
        Me.txtCondicion.TabIndex = 14
        Me.txtCondicion.Tag = "Condicion"
        '
        'txtCustodia
        '
        Me.txtCustodia.AccessibleDescription = "CUSTODIA"
        Me.txtCustodia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustodia.Location = New System.Drawing.Point(78, 315)
        Me.txtCustodia.Name = "txtCustodia"
        Me.txtCustodia.Size = New System.Drawing.Size(255, 20)
        Me.txtCustodia.TabIndex = 15
        Me.txtCustodia.Tag = "Custodia"
        '
        'txtCamion
        '
        Me.txtCamion.AccessibleDescription = "CAMION(ES)"
        Me.txtCamion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCamion.Location = New System.Drawing.Point(410, 315)
        Me.txtCamion.Name = "txtCamion"
        Me.txtCamion.Size = New System.Drawing.Size(144, 20)
        Me.txtCamion.TabIndex = 16
        Me.txtCamion.Tag = "Camion"
        '
        'txtGarantia
        '
        Me.txtGarantia.AccessibleDescription = "N° DE GARANTIA"
        Me.txtGarantia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGarantia.Location = New System.Drawing.Point(114, 360)
        Me.txtGarantia.Name = "txtGarantia"
        Me.txtGarantia.Size = New System.Drawing.Size(91, 20)
        Me.txtGarantia.TabIndex = 17
        Me.txtGarantia.Tag = "NroGarantia"
        '
        'txtPoliza
        '
        Me.txtPoliza.AccessibleDescription = "N° DE POLIZA"
        Me.txtPoliza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPoliza.Location = New System.Drawing.Point(95, 379)
        Me.txtPoliza.Name = "txtPoliza"
        Me.txtPoliza.Size = New System.Drawing.Size(110, 20)
        Me.txtPoliza.TabIndex = 18
        Me.txtPoliza.Tag = "NroPoliza"
        '
        'txtMotivo
        '
        Me.txtMotivo.AccessibleDescription = "MOTIVO"
        Me.txtMotivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotivo.Location = New System.Drawing.Point(263, 378)
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(70, 20)
        Me.txtMotivo.TabIndex = 19
        Me.txtMotivo.Tag = "Motivo"
        '
        'txtFechaVencimiento
        '
        Me.txtFechaVencimiento.AccessibleDescription = "FECHA DE VENCIMIENTO"
        Me.txtFechaVencimiento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaVencimiento.Location = New System.Drawing.Point(483, 378)
        Me.txtFechaVencimiento.Name = "txtFechaVencimiento"
        Me.txtFechaVencimiento.Size = New System.Drawing.Size(71, 20)
        Me.txtFechaVencimiento.TabIndex = 20
        Me.txtFechaVencimiento.Tag = "FechaVencimiento"
        '
        'txtDocumentacionInformacionCompleta
        '
        Me.txtDocumentacionInformacionCompleta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDocumentacionInformacionCompleta.Location = New System.Drawing.Point(211, 398)
        Me.txtDocumentacionInformacionCompleta.Name = "txtDocumentacionInformacionCompleta"
        Me.txtDocumentacionInformacionCompleta.Size = New System.Drawing.Size(343, 20)
        Me.txtDocumentacionInformacionCompleta.TabIndex = 21
        Me.txtDocumentacionInformacionCompleta.Tag = "DocumentacionInformacionCompleta"
        '
        'txtControlDI
        '
        Me.txtControlDI.AccessibleDescription = "CONTROL DI"
        Me.txtControlDI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtControlDI.Location = New System.Drawing.Point(109, 422)
        Me.txtControlDI.Name = "txtControlDI"
        Me.txtControlDI.Size = New System.Drawing.Size(76, 20)
        Me.txtControlDI.TabIndex = 22
        Me.txtControlDI.Tag = "ControlDI"
        '
        'txtFirma1
        '
        Me.txtFirma1.AccessibleDescription = "FIRMA"
        Me.txtFirma1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma1.Location = New System.Drawing.Point(290, 421)
        Me.txtFirma1.Name = "txtFirma1"
        Me.txtFirma1.Size = New System.Drawing.Size(69, 20)
        Me.txtFirma1.TabIndex = 23
        Me.txtFirma1.Tag = "Firma"
        '
        'txtFecha1
        '
        Me.txtFecha1.AccessibleDescription = "FECHA"
        Me.txtFecha1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha1.Location = New System.Drawing.Point(422, 422)
        Me.txtFecha1.Name = "txtFecha1"
        Me.txtFecha1.Size = New System.Drawing.Size(60, 20)
        Me.txtFecha1.TabIndex = 24
        Me.txtFecha1.Tag = "Fecha"
        '
        'txtControlFinal
        '
        Me.txtControlFinal.AccessibleDescription = "CONTROL FINAL"
        Me.txtControlFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtControlFinal.Location = New System.Drawing.Point(70, 450)
        Me.txtControlFinal.Name = "txtControlFinal"
        Me.txtControlFinal.Size = New System.Drawing.Size(135, 20)
        Me.txtControlFinal.TabIndex = 26
        Me.txtControlFinal.Tag = "ControlFinal"
        '
        'txtFirma2
        '
        Me.txtFirma2.AccessibleDescription = "FIRMA"
        Me.txtFirma2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma2.Location = New System.Drawing.Point(256, 448)
        Me.txtFirma2.Name = "txtFirma2"
        Me.txtFirma2.Size = New System.Drawing.Size(140, 20)
        Me.txtFirma2.TabIndex = 27
        Me.txtFirma2.Tag = "Firma2"
        '
        'txtFecha2
        '
        Me.txtFecha2.AccessibleDescription = "FECHA"
        Me.txtFecha2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha2.Location = New System.Drawing.Point(449, 448)
        Me.txtFecha2.Name = "txtFecha2"
        Me.txtFecha2.Size = New System.Drawing.Size(105, 20)
        Me.txtFecha2.TabIndex = 28
        Me.txtFecha2.Tag = "Fecha2"
        '
        'txtFactura2
        '
        Me.txtFactura2.AccessibleDescription = "FACTURA N°"
        Me.txtFactura2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactura2.Location = New System.Drawing.Point(89, 476)
        Me.txtFactura2.Name = "txtFactura2"
        Me.txtFactura2.Size = New System.Drawing.Size(116, 20)
        Me.txtFactura2.TabIndex = 29
        Me.txtFactura2.Tag = "Factura2"
        '
        'txtFacturadoEl
        '
        Me.txtFacturadoEl.AccessibleDescription = "FACTURADO EL"
        Me.txtFacturadoEl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFacturadoEl.Location = New System.Drawing.Point(309, 476)
        Me.txtFacturadoEl.Name = "txtFacturadoEl"
        Me.txtFacturadoEl.Size = New System.Drawing.Size(87, 20)
        Me.txtFacturadoEl.TabIndex = 30
        Me.txtFacturadoEl.Tag = "FacturadoEl"
        '
        'txtFirma
        '
        Me.txtFirma.AccessibleDescription = "FIRMA"
        Me.txtFirma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirma.Location = New System.Drawing.Point(444, 476)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(110, 20)
        Me.txtFirma.TabIndex = 31
        Me.txtFirma.Tag = "Firma3"
        '
        'txtCarpetaImportacion
        '
        Me.txtCarpetaImportacion.AccessibleDescription = "CARPETA DE IMPORTACION"
        Me.txtCarpetaImportacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCarpetaImportacion.Location = New System.Drawing.Point(406, 500)
        Me.txtCarpetaImportacion.Name = "txtCarpetaImportacion"
        Me.txtCarpetaImportacion.Size = New System.Drawing.Size(148, 20)
        Me.txtCarpetaImportacion.TabIndex = 32
        Me.txtCarpetaImportacion.Tag = "CarpetaImportacion"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AccessibleDescription = "OBSERVACIONES"
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservaciones.Location = New System.Drawing.Point(116, 527)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(438, 20)
        Me.txtObservaciones.TabIndex = 33
        Me.txtObservaciones.Tag = "Observaciones"
        '
        'txtFleteAereoMaritimo
        '
        Me.txtFleteAereoMaritimo.AccessibleDescription = "Flete Aéreo/Marítimo"
        Me.txtFleteAereoMaritimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFleteAereoMaritimo.Location = New System.Drawing.Point(317, 553)
        Me.txtFleteAereoMaritimo.Name = "txtFleteAereoMaritimo"
        Me.txtFleteAereoMaritimo.Size = New System.Drawing.Size(237, 20)
        Me.txtFleteAereoMaritimo.TabIndex = 34
        Me.txtFleteAereoMaritimo.Tag = "PFFleteAereoMaritimo"
        '
        'txtDepositoFiscal
        '
        Me.txtDepositoFiscal.AccessibleDescription = "Depósito Fiscal"
        Me.txtDepositoFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepositoFiscal.Location = New System.Drawing.Point(317, 569)
        Me.txtDepositoFiscal.Name = "txtDepositoFiscal"
        Me.txtDepositoFiscal.Size = New System.Drawing.Size(237, 20)
        Me.txtDepositoFiscal.TabIndex = 35
        Me.txtDepositoFiscal.Tag = "PFDepositoFiscal"
        '
        'txtSenasa
        '
        Me.txtSenasa.AccessibleDescription = "Senasa"
        Me.txtSenasa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSenasa.Location = New System.Drawing.Point(317, 588)
        Me.txtSenasa.Name = "txtSenasa"
        Me.txtSenasa.Size = New System.Drawing.Size(237, 20)
        Me.txtSenasa.TabIndex = 36
        Me.txtSenasa.Tag = "PFSenasa"
        '
        'txtCertificadosCamaras
        '
        Me.txtCertificadosCamaras.AccessibleDescription = "Certificados Cámaras"
        Me.txtCertificadosCamaras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificadosCamaras.Location = New System.Drawing.Point(317, 606)
        Me.txtCertificadosCamaras.Name = "txtCertificadosCamaras"
        Me.txtCertificadosCamaras.Size = New System.Drawing.Size(237, 20)
        Me.txtCertificadosCamaras.TabIndex = 37
        Me.txtCertificadosCamaras.Tag = "PFCertificadosCamaras"
        '
        'txtConsultados
        '
        Me.txtConsultados.AccessibleDescription = "Consultados"
        Me.txtConsultados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsultados.Location = New System.Drawing.Point(317, 632)
        Me.txtConsultados.Name = "txtConsultados"
        Me.txtConsultados.Size = New System.Drawing.Size(237, 20)
        Me.txtConsultados.TabIndex = 38
        Me.txtConsultados.Tag = "PFConsultados"
        '
        'txtCamionIxnenor
        '
        Me.txtCamionIxnenor.AccessibleDescription = "Camión Ixnenor"
        Me.txtCamionIxnenor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCamionIxnenor.Location = New System.Drawing.Point(317, 653)
        Me.txtCamionIxnenor.Name = "txtCamionIxnenor"
        Me.txtCamionIxnenor.Size = New System.Drawing.Size(237, 20)
        Me.txtCamionIxnenor.TabIndex = 39
        Me.txtCamionIxnenor.Tag = "PFCamionIxnenor"
        '
        'txtCustodiaIxnenor
        '
        Me.txtCustodiaIxnenor.AccessibleDescription = "Custodia Ixnenor"
        Me.txtCustodiaIxnenor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustodiaIxnenor.Location = New System.Drawing.Point(317, 673)
        Me.txtCustodiaIxnenor.Name = "txtCustodiaIxnenor"
        Me.txtCustodiaIxnenor.Size = New System.Drawing.Size(237, 20)
        Me.txtCustodiaIxnenor.TabIndex = 40
        Me.txtCustodiaIxnenor.Tag = "PFCustodiaIxnenor"
        '
        'txtGastosFacilidadesAduana
        '
        Me.txtGastosFacilidadesAduana.AccessibleDescription = "Gastos - Facilidades Aduana"
        Me.txtGastosFacilidadesAduana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGastosFacilidadesAduana.Location = New System.Drawing.Point(317, 693)
        Me.txtGastosFacilidadesAduana.Name = "txtGastosFacilidadesAduana"
        Me.txtGastosFacilidadesAduana.Size = New System.Drawing.Size(237, 20)
        Me.txtGastosFacilidadesAduana.TabIndex = 41
        Me.txtGastosFacilidadesAduana.Tag = "PFGastosFacilidadesAduana"
        '
        'txtTomaDeContenido
        '
        Me.txtTomaDeContenido.AccessibleDescription = "Toma de Contenido"
        Me.txtTomaDeContenido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTomaDeContenido.Location = New System.Drawing.Point(317, 712)
        Me.txtTomaDeContenido.Name = "txtTomaDeContenido"
        Me.txtTomaDeContenido.Size = New System.Drawing.Size(237, 20)
        Me.txtTomaDeContenido.TabIndex = 42
        Me.txtTomaDeContenido.Tag = "PFTomaContenido"
        '
        'txtGastosExpediente
        '
        Me.txtGastosExpediente.AccessibleDescription = "Gastos Expediente"
        Me.txtGastosExpediente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGastosExpediente.Location = New System.Drawing.Point(317, 731)
        Me.txtGastosExpediente.Name = "txtGastosExpediente"
        Me.txtGastosExpediente.Size = New System.Drawing.Size(237, 20)
        Me.txtGastosExpediente.TabIndex = 43
        Me.txtGastosExpediente.Tag = "PFGastosExpediente"
        '
        'txtMoto
        '
        Me.txtMoto.AccessibleDescription = "Moto"
        Me.txtMoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoto.Location = New System.Drawing.Point(317, 752)
        Me.txtMoto.Name = "txtMoto"
        Me.txtMoto.Size = New System.Drawing.Size(237, 20)
        Me.txtMoto.TabIndex = 44
        Me.txtMoto.Tag = "PFMoto"
        '
        'txtOtros
        '
        Me.txtOtros.AccessibleDescription = "Otros"
        Me.txtOtros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtros.Location = New System.Drawing.Point(51, 775)
        Me.txtOtros.Name = "txtOtros"
        Me.txtOtros.Size = New System.Drawing.Size(491, 20)
        Me.txtOtros.TabIndex = 45
        Me.txtOtros.Tag = "Otros"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(117, 0)
        Me.pictImprimir.Name = "pictImprimir"
        Me.pictImprimir.Size = New System.Drawing.Size(63, 61)
        Me.pictImprimir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictImprimir.TabIndex = 111
        Me.pictImprimir.TabStop = False
        '
        'lblImprimir
        '
        Me.lblImprimir.AutoSize = True
        Me.lblImprimir.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImprimir.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImprimir.Location = New System.Drawing.Point(117, 61)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 112
        Me.lblImprimir.Text = "Imprimir"
        '
        'lblVistaPrevia
        '
        Me.lblVistaPrevia.AutoSize = True
        Me.lblVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVistaPrevia.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaPrevia.Location = New System.Drawing.Point(4, 64)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(85, 20)
        Me.lblVistaPrevia.TabIndex = 114
        Me.lblVistaPrevia.Text = "Vista Previa"
        '
        'pictVistaPrevia
        '
        Me.pictVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictVistaPrevia.Image = CType(resources.GetObject("pictVistaPrevia.Image"), System.Drawing.Image)
        Me.pictVistaPrevia.Location = New System.Drawing.Point(13, 3)
        Me.pictVistaPrevia.Name = "pictVistaPrevia"
        Me.pictVistaPrevia.Size = New System.Drawing.Size(65, 61)
        Me.pictVistaPrevia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVistaPrevia.TabIndex = 113
        Me.pictVistaPrevia.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 103)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(547, 742)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 218
        Me.PictureBox1.TabStop = False
        '
        'panelCampoSeleccionado
        '
        Me.panelCampoSeleccionado.Controls.Add(Me.txtCampoSeleccionado)
        Me.panelCampoSeleccionado.Controls.Add(Me.lblCampoSeleccionado)
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(199, 8)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(333, 89)
        Me.panelCampoSeleccionado.TabIndex = 222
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
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 14
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "GeneracionReportesIxnenor.Importacion.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(538, 34)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(23, 23)
        Me.ReportViewer1.TabIndex = 223
        Me.ReportViewer1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 825)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 224
        Me.Label1.Text = "G. de Calidad"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(140, 824)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 225
        Me.Label2.Text = "Aduana"
        '
        'lblFechaHoy
        '
        Me.lblFechaHoy.AutoSize = True
        Me.lblFechaHoy.BackColor = System.Drawing.Color.White
        Me.lblFechaHoy.Location = New System.Drawing.Point(246, 825)
        Me.lblFechaHoy.Name = "lblFechaHoy"
        Me.lblFechaHoy.Size = New System.Drawing.Size(0, 13)
        Me.lblFechaHoy.TabIndex = 226
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(355, 824)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 227
        Me.Label4.Text = "00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(246, 824)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 228
        Me.Label3.Text = "01-03-07"
        '
        'txtFecha11
        '
        Me.txtFecha11.AccessibleDescription = "FECHA"
        Me.txtFecha11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha11.Location = New System.Drawing.Point(488, 421)
        Me.txtFecha11.Name = "txtFecha11"
        Me.txtFecha11.Size = New System.Drawing.Size(60, 20)
        Me.txtFecha11.TabIndex = 25
        Me.txtFecha11.Tag = "Fecha1"
        '
        'frmImportacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(564, 847)
        Me.Controls.Add(Me.txtFecha11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFechaHoy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Controls.Add(Me.txtOtros)
        Me.Controls.Add(Me.txtMoto)
        Me.Controls.Add(Me.txtGastosExpediente)
        Me.Controls.Add(Me.txtTomaDeContenido)
        Me.Controls.Add(Me.txtGastosFacilidadesAduana)
        Me.Controls.Add(Me.txtCustodiaIxnenor)
        Me.Controls.Add(Me.txtCamionIxnenor)
        Me.Controls.Add(Me.txtConsultados)
        Me.Controls.Add(Me.txtCertificadosCamaras)
        Me.Controls.Add(Me.txtSenasa)
        Me.Controls.Add(Me.txtDepositoFiscal)
        Me.Controls.Add(Me.txtFleteAereoMaritimo)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.txtCarpetaImportacion)
        Me.Controls.Add(Me.txtFirma)
        Me.Controls.Add(Me.txtFacturadoEl)
        Me.Controls.Add(Me.txtFactura2)
        Me.Controls.Add(Me.txtFecha2)
        Me.Controls.Add(Me.txtFirma2)
        Me.Controls.Add(Me.txtControlFinal)
        Me.Controls.Add(Me.txtFecha1)
        Me.Controls.Add(Me.txtFirma1)
        Me.Controls.Add(Me.txtControlDI)
        Me.Controls.Add(Me.txtDocumentacionInformacionCompleta)
        Me.Controls.Add(Me.txtFechaVencimiento)
        Me.Controls.Add(Me.txtMotivo)
        Me.Controls.Add(Me.txtPoliza)
        Me.Controls.Add(Me.txtGarantia)
        Me.Controls.Add(Me.txtCamion)
        Me.Controls.Add(Me.txtCustodia)
        Me.Controls.Add(Me.txtCondicion)
        Me.Controls.Add(Me.txtBLAWBCRT)
        Me.Controls.Add(Me.txtFechaArribo)
        Me.Controls.Add(Me.txtMedioTransporte)
        Me.Controls.Add(Me.txtFactura1)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.txtProveedor)
        Me.Controls.Add(Me.txtMercaderia)
        Me.Controls.Add(Me.txtRefCliente)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.txtCanal)
        Me.Controls.Add(Me.txtRespPe)
        Me.Controls.Add(Me.txtDespacho)
        Me.Controls.Add(Me.txtCarpeta)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.Name = "frmImportacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importacion (Version 3.0 - 14/04/2015)"
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents txtDespacho As System.Windows.Forms.TextBox
    Friend WithEvents txtRespPe As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtRefCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtMercaderia As System.Windows.Forms.TextBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents txtFactura1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMedioTransporte As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaArribo As System.Windows.Forms.TextBox
    Friend WithEvents txtBLAWBCRT As System.Windows.Forms.TextBox
    Friend WithEvents txtCondicion As System.Windows.Forms.TextBox
    Friend WithEvents txtCustodia As System.Windows.Forms.TextBox
    Friend WithEvents txtCamion As System.Windows.Forms.TextBox
    Friend WithEvents txtGarantia As System.Windows.Forms.TextBox
    Friend WithEvents txtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaVencimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumentacionInformacionCompleta As System.Windows.Forms.TextBox
    Friend WithEvents txtControlDI As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha1 As System.Windows.Forms.TextBox
    Friend WithEvents txtControlFinal As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFactura2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFacturadoEl As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaImportacion As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtFleteAereoMaritimo As System.Windows.Forms.TextBox
    Friend WithEvents txtDepositoFiscal As System.Windows.Forms.TextBox
    Friend WithEvents txtSenasa As System.Windows.Forms.TextBox
    Friend WithEvents txtCertificadosCamaras As System.Windows.Forms.TextBox
    Friend WithEvents txtConsultados As System.Windows.Forms.TextBox
    Friend WithEvents txtCamionIxnenor As System.Windows.Forms.TextBox
    Friend WithEvents txtCustodiaIxnenor As System.Windows.Forms.TextBox
    Friend WithEvents txtGastosFacilidadesAduana As System.Windows.Forms.TextBox
    Friend WithEvents txtTomaDeContenido As System.Windows.Forms.TextBox
    Friend WithEvents txtGastosExpediente As System.Windows.Forms.TextBox
    Friend WithEvents txtMoto As System.Windows.Forms.TextBox
    Friend WithEvents txtOtros As System.Windows.Forms.TextBox
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFechaHoy As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFecha11 As System.Windows.Forms.TextBox

End Class
