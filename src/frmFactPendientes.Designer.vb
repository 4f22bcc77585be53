<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFactPendientes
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFactPendientes))
        Me.griFac = New System.Windows.Forms.DataGridView()
        Me.Sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grdA = New System.Windows.Forms.DataGridView()
        Me.Tipo_Refe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nro_Refe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdObtenerCae = New System.Windows.Forms.ToolStripButton()
        Me.cmdParametros = New System.Windows.Forms.ToolStripButton()
        Me.cmdImprimir = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportarPDF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSalir = New System.Windows.Forms.ToolStripButton()
        Me.grdB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkMarcarTodas = New System.Windows.Forms.CheckBox()
        CType(Me.griFac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'griFac
        '
        Me.griFac.AllowUserToAddRows = False
        Me.griFac.AllowUserToDeleteRows = False
        Me.griFac.AllowUserToOrderColumns = True
        Me.griFac.AllowUserToResizeColumns = False
        Me.griFac.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        Me.griFac.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.griFac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.griFac.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griFac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.griFac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griFac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sel})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griFac.DefaultCellStyle = DataGridViewCellStyle8
        Me.griFac.Location = New System.Drawing.Point(4, 69)
        Me.griFac.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.griFac.Name = "griFac"
        Me.griFac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.griFac.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griFac.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.griFac.RowHeadersWidth = 51
        Me.griFac.Size = New System.Drawing.Size(1084, 334)
        Me.griFac.TabIndex = 3
        '
        'Sel
        '
        Me.Sel.Frozen = True
        Me.Sel.HeaderText = "Sel"
        Me.Sel.MinimumWidth = 6
        Me.Sel.Name = "Sel"
        Me.Sel.Width = 34
        '
        'grdA
        '
        Me.grdA.AllowUserToAddRows = False
        Me.grdA.AllowUserToDeleteRows = False
        Me.grdA.AllowUserToOrderColumns = True
        Me.grdA.AllowUserToResizeColumns = False
        Me.grdA.AllowUserToResizeRows = False
        Me.grdA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tipo_Refe, Me.Sucursal, Me.Nro_Refe})
        Me.grdA.Location = New System.Drawing.Point(4, 411)
        Me.grdA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grdA.MultiSelect = False
        Me.grdA.Name = "grdA"
        Me.grdA.ReadOnly = True
        Me.grdA.RowHeadersWidth = 51
        Me.grdA.Size = New System.Drawing.Size(536, 206)
        Me.grdA.TabIndex = 4
        '
        'Tipo_Refe
        '
        Me.Tipo_Refe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Tipo_Refe.HeaderText = "Tipo Refe."
        Me.Tipo_Refe.MinimumWidth = 6
        Me.Tipo_Refe.Name = "Tipo_Refe"
        Me.Tipo_Refe.ReadOnly = True
        Me.Tipo_Refe.Width = 103
        '
        'Sucursal
        '
        Me.Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Sucursal.HeaderText = "Sucursal"
        Me.Sucursal.MinimumWidth = 6
        Me.Sucursal.Name = "Sucursal"
        Me.Sucursal.ReadOnly = True
        Me.Sucursal.Width = 92
        '
        'Nro_Refe
        '
        Me.Nro_Refe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nro_Refe.HeaderText = "Nro Refe."
        Me.Nro_Refe.MinimumWidth = 6
        Me.Nro_Refe.Name = "Nro_Refe"
        Me.Nro_Refe.ReadOnly = True
        Me.Nro_Refe.Width = 98
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdObtenerCae, Me.cmdParametros, Me.cmdImprimir, Me.cmdExportarPDF, Me.ToolStripSeparator3, Me.cmdSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1093, 27)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdObtenerCae
        '
        Me.cmdObtenerCae.Image = CType(resources.GetObject("cmdObtenerCae.Image"), System.Drawing.Image)
        Me.cmdObtenerCae.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdObtenerCae.Name = "cmdObtenerCae"
        Me.cmdObtenerCae.Size = New System.Drawing.Size(116, 24)
        Me.cmdObtenerCae.Text = "Obtener Cae"
        '
        'cmdParametros
        '
        Me.cmdParametros.Image = CType(resources.GetObject("cmdParametros.Image"), System.Drawing.Image)
        Me.cmdParametros.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdParametros.Name = "cmdParametros"
        Me.cmdParametros.Size = New System.Drawing.Size(107, 24)
        Me.cmdParametros.Text = "Parametros"
        Me.cmdParametros.Visible = False
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.cmdImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(141, 24)
        Me.cmdImprimir.Text = "Imprimir Factura"
        Me.cmdImprimir.Visible = False
        '
        'cmdExportarPDF
        '
        Me.cmdExportarPDF.Image = CType(resources.GetObject("cmdExportarPDF.Image"), System.Drawing.Image)
        Me.cmdExportarPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportarPDF.Name = "cmdExportarPDF"
        Me.cmdExportarPDF.Size = New System.Drawing.Size(140, 24)
        Me.cmdExportarPDF.Text = "Exportar Factura"
        Me.cmdExportarPDF.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'cmdSalir
        '
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(62, 24)
        Me.cmdSalir.Text = "Salir"
        '
        'grdB
        '
        Me.grdB.AllowUserToAddRows = False
        Me.grdB.AllowUserToDeleteRows = False
        Me.grdB.AllowUserToOrderColumns = True
        Me.grdB.AllowUserToResizeColumns = False
        Me.grdB.AllowUserToResizeRows = False
        Me.grdB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdB.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.grdB.Location = New System.Drawing.Point(553, 411)
        Me.grdB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grdB.MultiSelect = False
        Me.grdB.Name = "grdB"
        Me.grdB.ReadOnly = True
        Me.grdB.RowHeadersWidth = 51
        Me.grdB.Size = New System.Drawing.Size(536, 206)
        Me.grdB.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tipo Refe."
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 103
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.HeaderText = "Sucursal"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 92
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nro Refe."
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 98
        '
        'chkMarcarTodas
        '
        Me.chkMarcarTodas.AutoSize = True
        Me.chkMarcarTodas.Location = New System.Drawing.Point(73, 41)
        Me.chkMarcarTodas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkMarcarTodas.Name = "chkMarcarTodas"
        Me.chkMarcarTodas.Size = New System.Drawing.Size(147, 21)
        Me.chkMarcarTodas.TabIndex = 8
        Me.chkMarcarTodas.Text = "Marcar/Desmarcar"
        Me.chkMarcarTodas.UseVisualStyleBackColor = True
        '
        'frmFactPendientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1093, 619)
        Me.Controls.Add(Me.chkMarcarTodas)
        Me.Controls.Add(Me.grdB)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdA)
        Me.Controls.Add(Me.griFac)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmFactPendientes"
        Me.ShowInTaskbar = False
        Me.Text = "Facturas pendientes (sin CAE)"
        CType(Me.griFac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents griFac As System.Windows.Forms.DataGridView
    Friend WithEvents TipoRefe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NroRefe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Producto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CondPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Costo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorcServAge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ServAge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents grdA As System.Windows.Forms.DataGridView
    Friend WithEvents Tipo_Refe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nro_Refe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdObtenerCae As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdB As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdExportarPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdParametros As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkMarcarTodas As System.Windows.Forms.CheckBox
End Class
