<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuCuentasXcobrar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuCuentasXcobrar))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdAbonos = New System.Windows.Forms.Button()
        Me.cmdReporte = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdBalance = New System.Windows.Forms.Button()
        Me.cmdPagoVarias = New System.Windows.Forms.Button()
        Me.dgFacturas = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgFacturas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 87)
        Me.Panel1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Cuentas X cobrar"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdAbonos)
        Me.Panel2.Controls.Add(Me.cmdReporte)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.cmdBalance)
        Me.Panel2.Controls.Add(Me.cmdPagoVarias)
        Me.Panel2.Controls.Add(Me.dgFacturas)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 637)
        Me.Panel2.TabIndex = 6
        '
        'cmdAbonos
        '
        Me.cmdAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbonos.Image = CType(resources.GetObject("cmdAbonos.Image"), System.Drawing.Image)
        Me.cmdAbonos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAbonos.Location = New System.Drawing.Point(221, 497)
        Me.cmdAbonos.Name = "cmdAbonos"
        Me.cmdAbonos.Size = New System.Drawing.Size(142, 65)
        Me.cmdAbonos.TabIndex = 53
        Me.cmdAbonos.Text = "ABONOS FACT..."
        Me.cmdAbonos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAbonos.UseVisualStyleBackColor = True
        '
        'cmdReporte
        '
        Me.cmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReporte.Image = CType(resources.GetObject("cmdReporte.Image"), System.Drawing.Image)
        Me.cmdReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdReporte.Location = New System.Drawing.Point(615, 497)
        Me.cmdReporte.Name = "cmdReporte"
        Me.cmdReporte.Size = New System.Drawing.Size(142, 65)
        Me.cmdReporte.TabIndex = 5
        Me.cmdReporte.Text = "REPORTES"
        Me.cmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReporte.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.Location = New System.Drawing.Point(830, 497)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(142, 65)
        Me.cmdSalir.TabIndex = 4
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdBalance
        '
        Me.cmdBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBalance.Image = CType(resources.GetObject("cmdBalance.Image"), System.Drawing.Image)
        Me.cmdBalance.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBalance.Location = New System.Drawing.Point(418, 497)
        Me.cmdBalance.Name = "cmdBalance"
        Me.cmdBalance.Size = New System.Drawing.Size(142, 65)
        Me.cmdBalance.TabIndex = 3
        Me.cmdBalance.Text = "BALANCE..."
        Me.cmdBalance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBalance.UseVisualStyleBackColor = True
        '
        'cmdPagoVarias
        '
        Me.cmdPagoVarias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagoVarias.Image = CType(resources.GetObject("cmdPagoVarias.Image"), System.Drawing.Image)
        Me.cmdPagoVarias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPagoVarias.Location = New System.Drawing.Point(12, 497)
        Me.cmdPagoVarias.Name = "cmdPagoVarias"
        Me.cmdPagoVarias.Size = New System.Drawing.Size(142, 65)
        Me.cmdPagoVarias.TabIndex = 1
        Me.cmdPagoVarias.Text = "PAGOS DE FACT..."
        Me.cmdPagoVarias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPagoVarias.UseVisualStyleBackColor = True
        '
        'dgFacturas
        '
        Me.dgFacturas.AllowUserToAddRows = False
        Me.dgFacturas.AllowUserToDeleteRows = False
        Me.dgFacturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFacturas.Location = New System.Drawing.Point(12, 6)
        Me.dgFacturas.Name = "dgFacturas"
        Me.dgFacturas.ReadOnly = True
        Me.dgFacturas.Size = New System.Drawing.Size(960, 474)
        Me.dgFacturas.TabIndex = 0
        '
        'frmMenuCuentasXcobrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuCuentasXcobrar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Cuentas X cobrar"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgFacturas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdAbonos As Button
    Friend WithEvents cmdReporte As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdBalance As Button
    Friend WithEvents cmdPagoVarias As Button
    Friend WithEvents dgFacturas As DataGridView
End Class
