<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConsultaCAEX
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
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.lblPtoVta = New System.Windows.Forms.Label()
        Me.txtPtoVta = New System.Windows.Forms.TextBox()
        Me.lblNro = New System.Windows.Forms.Label()
        Me.txtNro = New System.Windows.Forms.TextBox()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.lblCae = New System.Windows.Forms.Label()
        Me.txtCae = New System.Windows.Forms.TextBox()
        Me.lblVtoCae = New System.Windows.Forms.Label()
        Me.txtVtoCae = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(12, 15)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(100, 20)
        Me.lblTipo.TabIndex = 0
        Me.lblTipo.Text = "Tipo:"
        '
        'cboTipo
        '
        Me.cboTipo.Location = New System.Drawing.Point(120, 12)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(60, 21)
        Me.cboTipo.TabIndex = 1
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.Items.AddRange(New Object() {"FE", "DE", "CE"})
        '
        'lblPtoVta
        '
        Me.lblPtoVta.Location = New System.Drawing.Point(12, 45)
        Me.lblPtoVta.Name = "lblPtoVta"
        Me.lblPtoVta.Size = New System.Drawing.Size(100, 20)
        Me.lblPtoVta.TabIndex = 2
        Me.lblPtoVta.Text = "Punto de venta:"
        '
        'txtPtoVta
        '
        Me.txtPtoVta.Location = New System.Drawing.Point(120, 42)
        Me.txtPtoVta.Name = "txtPtoVta"
        Me.txtPtoVta.Size = New System.Drawing.Size(60, 20)
        Me.txtPtoVta.TabIndex = 3
        '
        'lblNro
        '
        Me.lblNro.Location = New System.Drawing.Point(12, 75)
        Me.lblNro.Name = "lblNro"
        Me.lblNro.Size = New System.Drawing.Size(100, 20)
        Me.lblNro.TabIndex = 4
        Me.lblNro.Text = "Número:"
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(120, 72)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(100, 20)
        Me.txtNro.TabIndex = 5
        '
        'cmdConsultar
        '
        Me.cmdConsultar.Location = New System.Drawing.Point(230, 70)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(85, 25)
        Me.cmdConsultar.TabIndex = 6
        Me.cmdConsultar.Text = "Consultar"
        '
        'lblCae
        '
        Me.lblCae.Location = New System.Drawing.Point(12, 115)
        Me.lblCae.Name = "lblCae"
        Me.lblCae.Size = New System.Drawing.Size(100, 20)
        Me.lblCae.TabIndex = 7
        Me.lblCae.Text = "CAE:"
        '
        'txtCae
        '
        Me.txtCae.Location = New System.Drawing.Point(120, 112)
        Me.txtCae.Name = "txtCae"
        Me.txtCae.Size = New System.Drawing.Size(195, 20)
        Me.txtCae.TabIndex = 8
        '
        'lblVtoCae
        '
        Me.lblVtoCae.Location = New System.Drawing.Point(12, 145)
        Me.lblVtoCae.Name = "lblVtoCae"
        Me.lblVtoCae.Size = New System.Drawing.Size(100, 20)
        Me.lblVtoCae.TabIndex = 9
        Me.lblVtoCae.Text = "Vto. CAE:"
        '
        'txtVtoCae
        '
        Me.txtVtoCae.Location = New System.Drawing.Point(120, 142)
        Me.txtVtoCae.Name = "txtVtoCae"
        Me.txtVtoCae.Size = New System.Drawing.Size(100, 20)
        Me.txtVtoCae.TabIndex = 10
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(12, 175)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(100, 20)
        Me.lblFecha.TabIndex = 11
        Me.lblFecha.Text = "Fecha:"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(120, 172)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(100, 20)
        Me.txtFecha.TabIndex = 12
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(12, 205)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(100, 20)
        Me.lblTotal.TabIndex = 13
        Me.lblTotal.Text = "Total:"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(120, 202)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 14
        Me.txtCae.ReadOnly = True
        Me.txtVtoCae.ReadOnly = True
        Me.txtFecha.ReadOnly = True
        Me.txtTotal.ReadOnly = True
        '
        'FrmConsultaCAEX
        '
        Me.AcceptButton = Me.cmdConsultar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 240)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.lblPtoVta)
        Me.Controls.Add(Me.txtPtoVta)
        Me.Controls.Add(Me.lblNro)
        Me.Controls.Add(Me.txtNro)
        Me.Controls.Add(Me.cmdConsultar)
        Me.Controls.Add(Me.lblCae)
        Me.Controls.Add(Me.txtCae)
        Me.Controls.Add(Me.lblVtoCae)
        Me.Controls.Add(Me.txtVtoCae)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Name = "FrmConsultaCAEX"
        Me.Text = "Consulta de CAE de comprobantes de exportación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents lblPtoVta As System.Windows.Forms.Label
    Friend WithEvents txtPtoVta As System.Windows.Forms.TextBox
    Friend WithEvents lblNro As System.Windows.Forms.Label
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents cmdConsultar As System.Windows.Forms.Button
    Friend WithEvents lblCae As System.Windows.Forms.Label
    Friend WithEvents txtCae As System.Windows.Forms.TextBox
    Friend WithEvents lblVtoCae As System.Windows.Forms.Label
    Friend WithEvents txtVtoCae As System.Windows.Forms.TextBox
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
End Class
