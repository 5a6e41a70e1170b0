<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuReportesCompras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuReportesCompras))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnBuscarXML = New System.Windows.Forms.Button()
        Me.btnCompraXml = New System.Windows.Forms.Button()
        Me.btnComprasXiva = New System.Windows.Forms.Button()
        Me.btnDEscargas = New System.Windows.Forms.Button()
        Me.btnComprasXproveedor = New System.Windows.Forms.Button()
        Me.btnComprasXfecha = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.btnGraficoCompras = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        Me.Panel1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Reportes compras"
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(725, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(259, 494)
        Me.Panel3.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnGraficoCompras)
        Me.Panel2.Controls.Add(Me.btnBuscarXML)
        Me.Panel2.Controls.Add(Me.btnCompraXml)
        Me.Panel2.Controls.Add(Me.btnComprasXiva)
        Me.Panel2.Controls.Add(Me.btnDEscargas)
        Me.Panel2.Controls.Add(Me.btnComprasXproveedor)
        Me.Panel2.Controls.Add(Me.btnComprasXfecha)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 85)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(725, 576)
        Me.Panel2.TabIndex = 9
        '
        'btnBuscarXML
        '
        Me.btnBuscarXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarXML.Location = New System.Drawing.Point(29, 310)
        Me.btnBuscarXML.Name = "btnBuscarXML"
        Me.btnBuscarXML.Size = New System.Drawing.Size(150, 40)
        Me.btnBuscarXML.TabIndex = 6
        Me.btnBuscarXML.Text = "BUSCAR XML"
        Me.btnBuscarXML.UseVisualStyleBackColor = True
        '
        'btnCompraXml
        '
        Me.btnCompraXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompraXml.Location = New System.Drawing.Point(29, 255)
        Me.btnCompraXml.Name = "btnCompraXml"
        Me.btnCompraXml.Size = New System.Drawing.Size(150, 40)
        Me.btnCompraXml.TabIndex = 5
        Me.btnCompraXml.Text = "COMPRA X XML"
        Me.btnCompraXml.UseVisualStyleBackColor = True
        '
        'btnComprasXiva
        '
        Me.btnComprasXiva.Location = New System.Drawing.Point(29, 199)
        Me.btnComprasXiva.Name = "btnComprasXiva"
        Me.btnComprasXiva.Size = New System.Drawing.Size(150, 40)
        Me.btnComprasXiva.TabIndex = 4
        Me.btnComprasXiva.Text = "COMPRAS X IVAS"
        Me.btnComprasXiva.UseVisualStyleBackColor = True
        '
        'btnDEscargas
        '
        Me.btnDEscargas.Location = New System.Drawing.Point(29, 142)
        Me.btnDEscargas.Name = "btnDEscargas"
        Me.btnDEscargas.Size = New System.Drawing.Size(150, 40)
        Me.btnDEscargas.TabIndex = 3
        Me.btnDEscargas.Text = "DESCARGAR CORREOS"
        Me.btnDEscargas.UseVisualStyleBackColor = True
        '
        'btnComprasXproveedor
        '
        Me.btnComprasXproveedor.Location = New System.Drawing.Point(29, 87)
        Me.btnComprasXproveedor.Name = "btnComprasXproveedor"
        Me.btnComprasXproveedor.Size = New System.Drawing.Size(150, 40)
        Me.btnComprasXproveedor.TabIndex = 1
        Me.btnComprasXproveedor.Text = "COMPRAS X PROVEEDOR"
        Me.btnComprasXproveedor.UseVisualStyleBackColor = True
        '
        'btnComprasXfecha
        '
        Me.btnComprasXfecha.Location = New System.Drawing.Point(29, 29)
        Me.btnComprasXfecha.Name = "btnComprasXfecha"
        Me.btnComprasXfecha.Size = New System.Drawing.Size(150, 40)
        Me.btnComprasXfecha.TabIndex = 0
        Me.btnComprasXfecha.Text = "COMPRAS X FECHA"
        Me.btnComprasXfecha.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(780, 590)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(161, 60)
        Me.cmdSalir.TabIndex = 230
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'btnGraficoCompras
        '
        Me.btnGraficoCompras.Location = New System.Drawing.Point(29, 367)
        Me.btnGraficoCompras.Name = "btnGraficoCompras"
        Me.btnGraficoCompras.Size = New System.Drawing.Size(150, 40)
        Me.btnGraficoCompras.TabIndex = 8
        Me.btnGraficoCompras.Text = "GRAFICO VENTAS"
        Me.btnGraficoCompras.UseVisualStyleBackColor = True
        '
        'frmMenuReportesCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuReportesCompras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Reportes Compras"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnComprasXiva As Button
    Friend WithEvents btnDEscargas As Button
    Friend WithEvents btnComprasXproveedor As Button
    Friend WithEvents btnComprasXfecha As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents btnCompraXml As Button
    Friend WithEvents btnBuscarXML As Button
    Friend WithEvents btnGraficoCompras As Button
End Class
