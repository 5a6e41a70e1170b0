<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuReportesVentas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuReportesVentas))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnListaArqueos = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnGraficoVentas = New System.Windows.Forms.Button()
        Me.btnVentasXcaja = New System.Windows.Forms.Button()
        Me.btnComprasXiva = New System.Windows.Forms.Button()
        Me.btnVentasXcliente = New System.Windows.Forms.Button()
        Me.btnVentasXfecha = New System.Windows.Forms.Button()
        Me.btnListaFacuraElectronica = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 85)
        Me.Panel1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Reportes Ventas"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 85)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 578)
        Me.Panel2.TabIndex = 6
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(775, 504)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(161, 60)
        Me.cmdSalir.TabIndex = 229
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnListaFacuraElectronica)
        Me.Panel4.Controls.Add(Me.btnListaArqueos)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(725, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(259, 494)
        Me.Panel4.TabIndex = 1
        '
        'btnListaArqueos
        '
        Me.btnListaArqueos.Location = New System.Drawing.Point(59, 24)
        Me.btnListaArqueos.Name = "btnListaArqueos"
        Me.btnListaArqueos.Size = New System.Drawing.Size(161, 60)
        Me.btnListaArqueos.TabIndex = 229
        Me.btnListaArqueos.Text = "LISTA ARQUEOS DE CAJAS"
        Me.btnListaArqueos.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnGraficoVentas)
        Me.Panel3.Controls.Add(Me.btnVentasXcaja)
        Me.Panel3.Controls.Add(Me.btnComprasXiva)
        Me.Panel3.Controls.Add(Me.btnVentasXcliente)
        Me.Panel3.Controls.Add(Me.btnVentasXfecha)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(725, 578)
        Me.Panel3.TabIndex = 0
        '
        'btnGraficoVentas
        '
        Me.btnGraficoVentas.Location = New System.Drawing.Point(41, 266)
        Me.btnGraficoVentas.Name = "btnGraficoVentas"
        Me.btnGraficoVentas.Size = New System.Drawing.Size(150, 40)
        Me.btnGraficoVentas.TabIndex = 7
        Me.btnGraficoVentas.Text = "GRAFICO VENTAS"
        Me.btnGraficoVentas.UseVisualStyleBackColor = True
        '
        'btnVentasXcaja
        '
        Me.btnVentasXcaja.Location = New System.Drawing.Point(41, 149)
        Me.btnVentasXcaja.Name = "btnVentasXcaja"
        Me.btnVentasXcaja.Size = New System.Drawing.Size(150, 40)
        Me.btnVentasXcaja.TabIndex = 6
        Me.btnVentasXcaja.Text = "VENTAS X CAJA"
        Me.btnVentasXcaja.UseVisualStyleBackColor = True
        '
        'btnComprasXiva
        '
        Me.btnComprasXiva.Location = New System.Drawing.Point(41, 206)
        Me.btnComprasXiva.Name = "btnComprasXiva"
        Me.btnComprasXiva.Size = New System.Drawing.Size(150, 40)
        Me.btnComprasXiva.TabIndex = 5
        Me.btnComprasXiva.Text = "VENTAS X IVAS"
        Me.btnComprasXiva.UseVisualStyleBackColor = True
        '
        'btnVentasXcliente
        '
        Me.btnVentasXcliente.Location = New System.Drawing.Point(41, 92)
        Me.btnVentasXcliente.Name = "btnVentasXcliente"
        Me.btnVentasXcliente.Size = New System.Drawing.Size(150, 40)
        Me.btnVentasXcliente.TabIndex = 3
        Me.btnVentasXcliente.Text = "VENTAS X CLIENTE"
        Me.btnVentasXcliente.UseVisualStyleBackColor = True
        '
        'btnVentasXfecha
        '
        Me.btnVentasXfecha.Location = New System.Drawing.Point(41, 34)
        Me.btnVentasXfecha.Name = "btnVentasXfecha"
        Me.btnVentasXfecha.Size = New System.Drawing.Size(150, 40)
        Me.btnVentasXfecha.TabIndex = 2
        Me.btnVentasXfecha.Text = "VENTAS X FECHA"
        Me.btnVentasXfecha.UseVisualStyleBackColor = True
        '
        'btnListaFacuraElectronica
        '
        Me.btnListaFacuraElectronica.Location = New System.Drawing.Point(59, 92)
        Me.btnListaFacuraElectronica.Name = "btnListaFacuraElectronica"
        Me.btnListaFacuraElectronica.Size = New System.Drawing.Size(161, 60)
        Me.btnListaFacuraElectronica.TabIndex = 230
        Me.btnListaFacuraElectronica.Text = "LISTA FACTURAS"
        Me.btnListaFacuraElectronica.UseVisualStyleBackColor = True
        '
        'frmMenuReportesVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuReportesVentas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Reportes Ventas"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnListaArqueos As Button
    Friend WithEvents btnVentasXcliente As Button
    Friend WithEvents btnVentasXfecha As Button
    Friend WithEvents btnComprasXiva As Button
    Friend WithEvents btnVentasXcaja As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents btnGraficoVentas As Button
    Friend WithEvents btnListaFacuraElectronica As Button
End Class
