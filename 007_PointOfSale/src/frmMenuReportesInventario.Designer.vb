<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuReportesInventario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuReportesInventario))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCodigosXproveedor = New System.Windows.Forms.Button()
        Me.btnUtilidadXproducto = New System.Windows.Forms.Button()
        Me.btnPedidiXproveedor = New System.Windows.Forms.Button()
        Me.btnMaxYMin = New System.Windows.Forms.Button()
        Me.btnProductosXcategoria = New System.Windows.Forms.Button()
        Me.btnProductosXproveedor = New System.Windows.Forms.Button()
        Me.btnValorInventario = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.btnAjusteInventario = New System.Windows.Forms.Button()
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
        Me.Panel1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Reportes inventario"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAjusteInventario)
        Me.Panel2.Controls.Add(Me.btnCodigosXproveedor)
        Me.Panel2.Controls.Add(Me.btnUtilidadXproducto)
        Me.Panel2.Controls.Add(Me.btnPedidiXproveedor)
        Me.Panel2.Controls.Add(Me.btnMaxYMin)
        Me.Panel2.Controls.Add(Me.btnProductosXcategoria)
        Me.Panel2.Controls.Add(Me.btnProductosXproveedor)
        Me.Panel2.Controls.Add(Me.btnValorInventario)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 85)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(725, 576)
        Me.Panel2.TabIndex = 7
        '
        'btnCodigosXproveedor
        '
        Me.btnCodigosXproveedor.Location = New System.Drawing.Point(29, 368)
        Me.btnCodigosXproveedor.Name = "btnCodigosXproveedor"
        Me.btnCodigosXproveedor.Size = New System.Drawing.Size(150, 40)
        Me.btnCodigosXproveedor.TabIndex = 6
        Me.btnCodigosXproveedor.Text = "CODIGOS X PROVEEDOR"
        Me.btnCodigosXproveedor.UseVisualStyleBackColor = True
        '
        'btnUtilidadXproducto
        '
        Me.btnUtilidadXproducto.Location = New System.Drawing.Point(29, 310)
        Me.btnUtilidadXproducto.Name = "btnUtilidadXproducto"
        Me.btnUtilidadXproducto.Size = New System.Drawing.Size(150, 40)
        Me.btnUtilidadXproducto.TabIndex = 5
        Me.btnUtilidadXproducto.Text = "UTILIDAD X PRODUCTO"
        Me.btnUtilidadXproducto.UseVisualStyleBackColor = True
        '
        'btnPedidiXproveedor
        '
        Me.btnPedidiXproveedor.Location = New System.Drawing.Point(29, 253)
        Me.btnPedidiXproveedor.Name = "btnPedidiXproveedor"
        Me.btnPedidiXproveedor.Size = New System.Drawing.Size(150, 40)
        Me.btnPedidiXproveedor.TabIndex = 4
        Me.btnPedidiXproveedor.Text = "PEDIDO X PROVEEDOR"
        Me.btnPedidiXproveedor.UseVisualStyleBackColor = True
        '
        'btnMaxYMin
        '
        Me.btnMaxYMin.Location = New System.Drawing.Point(29, 198)
        Me.btnMaxYMin.Name = "btnMaxYMin"
        Me.btnMaxYMin.Size = New System.Drawing.Size(150, 40)
        Me.btnMaxYMin.TabIndex = 3
        Me.btnMaxYMin.Text = " MINIMOS BAJOS"
        Me.btnMaxYMin.UseVisualStyleBackColor = True
        '
        'btnProductosXcategoria
        '
        Me.btnProductosXcategoria.Location = New System.Drawing.Point(29, 143)
        Me.btnProductosXcategoria.Name = "btnProductosXcategoria"
        Me.btnProductosXcategoria.Size = New System.Drawing.Size(150, 40)
        Me.btnProductosXcategoria.TabIndex = 2
        Me.btnProductosXcategoria.Text = "PRODUCTOS X CATEGORIA"
        Me.btnProductosXcategoria.UseVisualStyleBackColor = True
        '
        'btnProductosXproveedor
        '
        Me.btnProductosXproveedor.Location = New System.Drawing.Point(29, 87)
        Me.btnProductosXproveedor.Name = "btnProductosXproveedor"
        Me.btnProductosXproveedor.Size = New System.Drawing.Size(150, 40)
        Me.btnProductosXproveedor.TabIndex = 1
        Me.btnProductosXproveedor.Text = "PRODUCTOS X PROVEEDOR"
        Me.btnProductosXproveedor.UseVisualStyleBackColor = True
        '
        'btnValorInventario
        '
        Me.btnValorInventario.Location = New System.Drawing.Point(29, 29)
        Me.btnValorInventario.Name = "btnValorInventario"
        Me.btnValorInventario.Size = New System.Drawing.Size(150, 40)
        Me.btnValorInventario.TabIndex = 0
        Me.btnValorInventario.Text = "VALOR INVENTARIO"
        Me.btnValorInventario.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(725, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(259, 494)
        Me.Panel3.TabIndex = 8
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
        'btnAjusteInventario
        '
        Me.btnAjusteInventario.Location = New System.Drawing.Point(29, 425)
        Me.btnAjusteInventario.Name = "btnAjusteInventario"
        Me.btnAjusteInventario.Size = New System.Drawing.Size(150, 40)
        Me.btnAjusteInventario.TabIndex = 7
        Me.btnAjusteInventario.Text = "AJUSTE INVENTARIO"
        Me.btnAjusteInventario.UseVisualStyleBackColor = True
        '
        'frmMenuReportesInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuReportesInventario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Reportes Inventario"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnValorInventario As Button
    Friend WithEvents btnProductosXproveedor As Button
    Friend WithEvents btnProductosXcategoria As Button
    Friend WithEvents btnMaxYMin As Button
    Friend WithEvents btnPedidiXproveedor As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents btnUtilidadXproducto As Button
    Friend WithEvents btnCodigosXproveedor As Button
    Friend WithEvents btnAjusteInventario As Button
End Class
