<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.btnImportacion = New System.Windows.Forms.Button
        Me.btnExportacion = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnImportacion
        '
        Me.btnImportacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportacion.Image = CType(resources.GetObject("btnImportacion.Image"), System.Drawing.Image)
        Me.btnImportacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImportacion.Location = New System.Drawing.Point(143, 12)
        Me.btnImportacion.Name = "btnImportacion"
        Me.btnImportacion.Size = New System.Drawing.Size(125, 124)
        Me.btnImportacion.TabIndex = 0
        Me.btnImportacion.Text = "IMPORTACION"
        Me.btnImportacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImportacion.UseVisualStyleBackColor = True
        '
        'btnExportacion
        '
        Me.btnExportacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportacion.Image = CType(resources.GetObject("btnExportacion.Image"), System.Drawing.Image)
        Me.btnExportacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportacion.Location = New System.Drawing.Point(287, 12)
        Me.btnExportacion.Name = "btnExportacion"
        Me.btnExportacion.Size = New System.Drawing.Size(125, 124)
        Me.btnExportacion.TabIndex = 1
        Me.btnExportacion.Text = "EXPORTACION"
        Me.btnExportacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportacion.UseVisualStyleBackColor = True
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(545, 150)
        Me.Controls.Add(Me.btnExportacion)
        Me.Controls.Add(Me.btnImportacion)
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generacion de Reportes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnImportacion As System.Windows.Forms.Button
    Friend WithEvents btnExportacion As System.Windows.Forms.Button
End Class
