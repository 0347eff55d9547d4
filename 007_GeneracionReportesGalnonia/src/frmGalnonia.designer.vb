<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGalnonia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGalnonia))
        Me.txtOrdenInterna = New System.Windows.Forms.TextBox
        Me.txtFechaInicioOperacion = New System.Windows.Forms.TextBox
        Me.txtFechaFinalizacion = New System.Windows.Forms.TextBox
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.txtValorFob = New System.Windows.Forms.TextBox
        Me.txtEntrada = New System.Windows.Forms.TextBox
        Me.txtDestinacion = New System.Windows.Forms.TextBox
        Me.txtSeti = New System.Windows.Forms.TextBox
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.txtVaporAvion = New System.Windows.Forms.TextBox
        Me.txtBLNro = New System.Windows.Forms.TextBox
        Me.txtGiro = New System.Windows.Forms.TextBox
        Me.txtForzoso = New System.Windows.Forms.TextBox
        Me.txtDJAI = New System.Windows.Forms.TextBox
        Me.txtSeguridadElectrica = New System.Windows.Forms.TextBox
        Me.txtPreembarqueSip = New System.Windows.Forms.TextBox
        Me.txtEmpresa = New System.Windows.Forms.TextBox
        Me.txtSimela = New System.Windows.Forms.TextBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblVistaPrevia = New System.Windows.Forms.Label
        Me.pictVistaPrevia = New System.Windows.Forms.PictureBox
        Me.lblImprimir = New System.Windows.Forms.Label
        Me.pictImprimir = New System.Windows.Forms.PictureBox
        Me.panelCampoSeleccionado = New System.Windows.Forms.Panel
        Me.txtCampoSeleccionado = New System.Windows.Forms.TextBox
        Me.lblCampoSeleccionado = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCampoSeleccionado.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOrdenInterna
        '
        Me.txtOrdenInterna.AccessibleDescription = "N° DE ORDEN INTERNA"
        Me.txtOrdenInterna.Location = New System.Drawing.Point(154, 107)
        Me.txtOrdenInterna.Name = "txtOrdenInterna"
        Me.txtOrdenInterna.Size = New System.Drawing.Size(389, 20)
        Me.txtOrdenInterna.TabIndex = 1
        Me.txtOrdenInterna.Tag = "NroOrdenInterna"
        '
        'txtFechaInicioOperacion
        '
        Me.txtFechaInicioOperacion.AccessibleDescription = "FECHA INICIO DE OPERACIÓN"
        Me.txtFechaInicioOperacion.Location = New System.Drawing.Point(209, 136)
        Me.txtFechaInicioOperacion.Name = "txtFechaInicioOperacion"
        Me.txtFechaInicioOperacion.Size = New System.Drawing.Size(104, 20)
        Me.txtFechaInicioOperacion.TabIndex = 2
        Me.txtFechaInicioOperacion.Tag = "FechaInicioOperacion"
        '
        'txtFechaFinalizacion
        '
        Me.txtFechaFinalizacion.AccessibleDescription = "FECHA FINALIZACIÓN"
        Me.txtFechaFinalizacion.Location = New System.Drawing.Point(407, 144)
        Me.txtFechaFinalizacion.Name = "txtFechaFinalizacion"
        Me.txtFechaFinalizacion.Size = New System.Drawing.Size(136, 20)
        Me.txtFechaFinalizacion.TabIndex = 3
        Me.txtFechaFinalizacion.Tag = "FechaFinalizacion"
        '
        'txtCliente
        '
        Me.txtCliente.AccessibleDescription = "CLIENTE"
        Me.txtCliente.Location = New System.Drawing.Point(76, 179)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(467, 20)
        Me.txtCliente.TabIndex = 4
        Me.txtCliente.Tag = "Cliente"
        '
        'txtValorFob
        '
        Me.txtValorFob.AccessibleDescription = "VALOR FOB"
        Me.txtValorFob.Location = New System.Drawing.Point(94, 200)
        Me.txtValorFob.Name = "txtValorFob"
        Me.txtValorFob.Size = New System.Drawing.Size(449, 20)
        Me.txtValorFob.TabIndex = 5
        Me.txtValorFob.Tag = "ValorFOB"
        '
        'txtEntrada
        '
        Me.txtEntrada.AccessibleDescription = "ENTRADA"
        Me.txtEntrada.Location = New System.Drawing.Point(84, 344)
        Me.txtEntrada.Name = "txtEntrada"
        Me.txtEntrada.Size = New System.Drawing.Size(263, 20)
        Me.txtEntrada.TabIndex = 12
        Me.txtEntrada.Tag = "Entrada"
        '
        'txtDestinacion
        '
        Me.txtDestinacion.AccessibleDescription = "DESTINACION"
        Me.txtDestinacion.Location = New System.Drawing.Point(108, 221)
        Me.txtDestinacion.Name = "txtDestinacion"
        Me.txtDestinacion.Size = New System.Drawing.Size(435, 20)
        Me.txtDestinacion.TabIndex = 6
        Me.txtDestinacion.Tag = "Destinacion"
        '
        'txtSeti
        '
        Me.txtSeti.AccessibleDescription = "SETI"
        Me.txtSeti.Location = New System.Drawing.Point(53, 243)
        Me.txtSeti.Name = "txtSeti"
        Me.txtSeti.Size = New System.Drawing.Size(490, 20)
        Me.txtSeti.TabIndex = 7
        Me.txtSeti.Tag = "SETI"
        '
        'txtProveedor
        '
        Me.txtProveedor.AccessibleDescription = "PROVEEDOR"
        Me.txtProveedor.Location = New System.Drawing.Point(100, 266)
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(443, 20)
        Me.txtProveedor.TabIndex = 8
        Me.txtProveedor.Tag = "Proveedor"
        '
        'txtFactura
        '
        Me.txtFactura.AccessibleDescription = "FACTURA N°"
        Me.txtFactura.Location = New System.Drawing.Point(96, 289)
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(447, 20)
        Me.txtFactura.TabIndex = 9
        Me.txtFactura.Tag = "Factura"
        '
        'txtVaporAvion
        '
        Me.txtVaporAvion.AccessibleDescription = "VAPOR/AVION"
        Me.txtVaporAvion.Location = New System.Drawing.Point(104, 322)
        Me.txtVaporAvion.Name = "txtVaporAvion"
        Me.txtVaporAvion.Size = New System.Drawing.Size(243, 20)
        Me.txtVaporAvion.TabIndex = 10
        Me.txtVaporAvion.Tag = "VaporAvion"
        '
        'txtBLNro
        '
        Me.txtBLNro.AccessibleDescription = "B/L NRO"
        Me.txtBLNro.Location = New System.Drawing.Point(399, 322)
        Me.txtBLNro.Name = "txtBLNro"
        Me.txtBLNro.Size = New System.Drawing.Size(144, 20)
        Me.txtBLNro.TabIndex = 11
        Me.txtBLNro.Tag = "BLNro"
        '
        'txtGiro
        '
        Me.txtGiro.AccessibleDescription = "GIRO"
        Me.txtGiro.Location = New System.Drawing.Point(386, 344)
        Me.txtGiro.Name = "txtGiro"
        Me.txtGiro.Size = New System.Drawing.Size(157, 20)
        Me.txtGiro.TabIndex = 13
        Me.txtGiro.Tag = "Giro"
        '
        'txtForzoso
        '
        Me.txtForzoso.AccessibleDescription = "FORZOSO"
        Me.txtForzoso.Location = New System.Drawing.Point(84, 367)
        Me.txtForzoso.Name = "txtForzoso"
        Me.txtForzoso.Size = New System.Drawing.Size(459, 20)
        Me.txtForzoso.TabIndex = 14
        Me.txtForzoso.Tag = "Forzoso"
        '
        'txtDJAI
        '
        Me.txtDJAI.AccessibleDescription = "DJAI"
        Me.txtDJAI.Location = New System.Drawing.Point(51, 427)
        Me.txtDJAI.Name = "txtDJAI"
        Me.txtDJAI.Size = New System.Drawing.Size(203, 20)
        Me.txtDJAI.TabIndex = 15
        Me.txtDJAI.Tag = "DJAI"
        '
        'txtSeguridadElectrica
        '
        Me.txtSeguridadElectrica.AccessibleDescription = "SEGURIDAD ELECTRICA"
        Me.txtSeguridadElectrica.Location = New System.Drawing.Point(331, 431)
        Me.txtSeguridadElectrica.Name = "txtSeguridadElectrica"
        Me.txtSeguridadElectrica.Size = New System.Drawing.Size(212, 20)
        Me.txtSeguridadElectrica.TabIndex = 16
        Me.txtSeguridadElectrica.Tag = "SeguridadElectrica"
        '
        'txtPreembarqueSip
        '
        Me.txtPreembarqueSip.AccessibleDescription = "PREEMBARQUE SIP N°"
        Me.txtPreembarqueSip.Location = New System.Drawing.Point(154, 458)
        Me.txtPreembarqueSip.Name = "txtPreembarqueSip"
        Me.txtPreembarqueSip.Size = New System.Drawing.Size(170, 20)
        Me.txtPreembarqueSip.TabIndex = 17
        Me.txtPreembarqueSip.Tag = "PreembarqueSIP"
        '
        'txtEmpresa
        '
        Me.txtEmpresa.AccessibleDescription = "EMPRESA"
        Me.txtEmpresa.Location = New System.Drawing.Point(391, 457)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(152, 20)
        Me.txtEmpresa.TabIndex = 18
        Me.txtEmpresa.Tag = "Empresa"
        '
        'txtSimela
        '
        Me.txtSimela.AccessibleDescription = "SIMELA"
        Me.txtSimela.Location = New System.Drawing.Point(69, 477)
        Me.txtSimela.Name = "txtSimela"
        Me.txtSimela.Size = New System.Drawing.Size(474, 20)
        Me.txtSimela.TabIndex = 19
        Me.txtSimela.Tag = "SIMELA"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AccessibleDescription = "OBSERVACIONES"
        Me.txtObservaciones.Location = New System.Drawing.Point(18, 523)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(525, 34)
        Me.txtObservaciones.TabIndex = 20
        Me.txtObservaciones.Tag = "Observaciones"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.DocumentMapWidth = 27
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "GeneracionReportesGalnonia.Galnonia.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(536, 70)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(17, 20)
        Me.ReportViewer1.TabIndex = 25
        Me.ReportViewer1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 106)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(549, 492)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'lblVistaPrevia
        '
        Me.lblVistaPrevia.AutoSize = True
        Me.lblVistaPrevia.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVistaPrevia.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaPrevia.Location = New System.Drawing.Point(7, 73)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(85, 20)
        Me.lblVistaPrevia.TabIndex = 118
        Me.lblVistaPrevia.Text = "Vista Previa"
        '
        'pictVistaPrevia
        '
        Me.pictVistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictVistaPrevia.Image = CType(resources.GetObject("pictVistaPrevia.Image"), System.Drawing.Image)
        Me.pictVistaPrevia.Location = New System.Drawing.Point(16, 12)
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
        Me.lblImprimir.Location = New System.Drawing.Point(120, 70)
        Me.lblImprimir.Name = "lblImprimir"
        Me.lblImprimir.Size = New System.Drawing.Size(64, 20)
        Me.lblImprimir.TabIndex = 116
        Me.lblImprimir.Text = "Imprimir"
        '
        'pictImprimir
        '
        Me.pictImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictImprimir.Image = CType(resources.GetObject("pictImprimir.Image"), System.Drawing.Image)
        Me.pictImprimir.Location = New System.Drawing.Point(120, 9)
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
        Me.panelCampoSeleccionado.Location = New System.Drawing.Point(200, 12)
        Me.panelCampoSeleccionado.Name = "panelCampoSeleccionado"
        Me.panelCampoSeleccionado.Size = New System.Drawing.Size(333, 89)
        Me.panelCampoSeleccionado.TabIndex = 223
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
        'frmGalnonia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(562, 603)
        Me.Controls.Add(Me.panelCampoSeleccionado)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.pictVistaPrevia)
        Me.Controls.Add(Me.lblImprimir)
        Me.Controls.Add(Me.pictImprimir)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.txtSimela)
        Me.Controls.Add(Me.txtEmpresa)
        Me.Controls.Add(Me.txtPreembarqueSip)
        Me.Controls.Add(Me.txtSeguridadElectrica)
        Me.Controls.Add(Me.txtDJAI)
        Me.Controls.Add(Me.txtForzoso)
        Me.Controls.Add(Me.txtGiro)
        Me.Controls.Add(Me.txtBLNro)
        Me.Controls.Add(Me.txtVaporAvion)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtProveedor)
        Me.Controls.Add(Me.txtSeti)
        Me.Controls.Add(Me.txtDestinacion)
        Me.Controls.Add(Me.txtEntrada)
        Me.Controls.Add(Me.txtValorFob)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.txtFechaFinalizacion)
        Me.Controls.Add(Me.txtFechaInicioOperacion)
        Me.Controls.Add(Me.txtOrdenInterna)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmGalnonia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictVistaPrevia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCampoSeleccionado.ResumeLayout(False)
        Me.panelCampoSeleccionado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtOrdenInterna As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaInicioOperacion As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaFinalizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtValorFob As System.Windows.Forms.TextBox
    Friend WithEvents txtEntrada As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinacion As System.Windows.Forms.TextBox
    Friend WithEvents txtSeti As System.Windows.Forms.TextBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents txtVaporAvion As System.Windows.Forms.TextBox
    Friend WithEvents txtBLNro As System.Windows.Forms.TextBox
    Friend WithEvents txtGiro As System.Windows.Forms.TextBox
    Friend WithEvents txtForzoso As System.Windows.Forms.TextBox
    Friend WithEvents txtDJAI As System.Windows.Forms.TextBox
    Friend WithEvents txtSeguridadElectrica As System.Windows.Forms.TextBox
    Friend WithEvents txtPreembarqueSip As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents txtSimela As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents pictVistaPrevia As System.Windows.Forms.PictureBox
    Friend WithEvents lblImprimir As System.Windows.Forms.Label
    Friend WithEvents pictImprimir As System.Windows.Forms.PictureBox
    Friend WithEvents panelCampoSeleccionado As System.Windows.Forms.Panel
    Friend WithEvents txtCampoSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblCampoSeleccionado As System.Windows.Forms.Label
End Class
