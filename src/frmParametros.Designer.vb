<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametros))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkCreaCarpetaxCliente = New System.Windows.Forms.CheckBox
        Me.cmdCarpetaAnexoVI = New System.Windows.Forms.Button
        Me.cmdCarpetaFacPDF = New System.Windows.Forms.Button
        Me.lblCarpetaAnexoVI = New System.Windows.Forms.Label
        Me.lblCarpetaFacPDF = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdGuardar = New System.Windows.Forms.ToolStripButton
        Me.cmdSalir = New System.Windows.Forms.ToolStripButton
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCreaCarpetaxCliente)
        Me.GroupBox1.Controls.Add(Me.cmdCarpetaAnexoVI)
        Me.GroupBox1.Controls.Add(Me.cmdCarpetaFacPDF)
        Me.GroupBox1.Controls.Add(Me.lblCarpetaAnexoVI)
        Me.GroupBox1.Controls.Add(Me.lblCarpetaFacPDF)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Carpetas"
        '
        'chkCreaCarpetaxCliente
        '
        Me.chkCreaCarpetaxCliente.AutoSize = True
        Me.chkCreaCarpetaxCliente.Location = New System.Drawing.Point(36, 92)
        Me.chkCreaCarpetaxCliente.Name = "chkCreaCarpetaxCliente"
        Me.chkCreaCarpetaxCliente.Size = New System.Drawing.Size(161, 17)
        Me.chkCreaCarpetaxCliente.TabIndex = 16
        Me.chkCreaCarpetaxCliente.Text = "Crea subcarpetas por cliente"
        Me.chkCreaCarpetaxCliente.UseVisualStyleBackColor = True
        '
        'cmdCarpetaAnexoVI
        '
        Me.cmdCarpetaAnexoVI.Location = New System.Drawing.Point(388, 63)
        Me.cmdCarpetaAnexoVI.Name = "cmdCarpetaAnexoVI"
        Me.cmdCarpetaAnexoVI.Size = New System.Drawing.Size(28, 23)
        Me.cmdCarpetaAnexoVI.TabIndex = 15
        Me.cmdCarpetaAnexoVI.Text = "..."
        Me.cmdCarpetaAnexoVI.UseVisualStyleBackColor = True
        '
        'cmdCarpetaFacPDF
        '
        Me.cmdCarpetaFacPDF.Location = New System.Drawing.Point(388, 25)
        Me.cmdCarpetaFacPDF.Name = "cmdCarpetaFacPDF"
        Me.cmdCarpetaFacPDF.Size = New System.Drawing.Size(28, 23)
        Me.cmdCarpetaFacPDF.TabIndex = 14
        Me.cmdCarpetaFacPDF.Text = "..."
        Me.cmdCarpetaFacPDF.UseVisualStyleBackColor = True
        '
        'lblCarpetaAnexoVI
        '
        Me.lblCarpetaAnexoVI.BackColor = System.Drawing.Color.SteelBlue
        Me.lblCarpetaAnexoVI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCarpetaAnexoVI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarpetaAnexoVI.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblCarpetaAnexoVI.Location = New System.Drawing.Point(148, 63)
        Me.lblCarpetaAnexoVI.Name = "lblCarpetaAnexoVI"
        Me.lblCarpetaAnexoVI.Size = New System.Drawing.Size(234, 21)
        Me.lblCarpetaAnexoVI.TabIndex = 13
        '
        'lblCarpetaFacPDF
        '
        Me.lblCarpetaFacPDF.BackColor = System.Drawing.Color.SteelBlue
        Me.lblCarpetaFacPDF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCarpetaFacPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarpetaFacPDF.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblCarpetaFacPDF.Location = New System.Drawing.Point(148, 25)
        Me.lblCarpetaFacPDF.Name = "lblCarpetaFacPDF"
        Me.lblCarpetaFacPDF.Size = New System.Drawing.Size(234, 21)
        Me.lblCarpetaFacPDF.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Archivos Anexo VI"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Facturas en PDF"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdGuardar, Me.cmdSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(475, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdGuardar
        '
        Me.cmdGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdGuardar.Image = CType(resources.GetObject("cmdGuardar.Image"), System.Drawing.Image)
        Me.cmdGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(23, 22)
        Me.cmdGuardar.Text = "Guardar"
        '
        'cmdSalir
        '
        Me.cmdSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(23, 22)
        Me.cmdSalir.Text = "Salir"
        '
        'frmParametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 155)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmParametros"
        Me.Text = "Parámetros"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCarpetaFacPDF As System.Windows.Forms.Button
    Friend WithEvents lblCarpetaAnexoVI As System.Windows.Forms.Label
    Friend WithEvents lblCarpetaFacPDF As System.Windows.Forms.Label
    Friend WithEvents chkCreaCarpetaxCliente As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCarpetaAnexoVI As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdSalir As System.Windows.Forms.ToolStripButton
End Class
