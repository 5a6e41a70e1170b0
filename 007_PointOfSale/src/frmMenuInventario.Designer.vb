<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuInventario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuInventario))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdKardex = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdReportes = New System.Windows.Forms.Button()
        Me.cmdEtiquetaUno = New System.Windows.Forms.Button()
        Me.cmdDevolucion = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdFamilia = New System.Windows.Forms.Button()
        Me.dgFacturas = New System.Windows.Forms.DataGridView()
        Me.cmdProductos = New System.Windows.Forms.Button()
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
        Me.Panel1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Inventario"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cmdKardex)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cmdReportes)
        Me.Panel2.Controls.Add(Me.cmdEtiquetaUno)
        Me.Panel2.Controls.Add(Me.cmdDevolucion)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.cmdFamilia)
        Me.Panel2.Controls.Add(Me.dgFacturas)
        Me.Panel2.Controls.Add(Me.cmdProductos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 575)
        Me.Panel2.TabIndex = 6
        '
        'cmdKardex
        '
        Me.cmdKardex.Image = CType(resources.GetObject("cmdKardex.Image"), System.Drawing.Image)
        Me.cmdKardex.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdKardex.Location = New System.Drawing.Point(530, 497)
        Me.cmdKardex.Name = "cmdKardex"
        Me.cmdKardex.Size = New System.Drawing.Size(125, 65)
        Me.cmdKardex.TabIndex = 95
        Me.cmdKardex.Text = "KARDEX"
        Me.cmdKardex.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdKardex.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 474)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 16)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "TOTAL PRODUCTOS :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(174, 474)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "Label3"
        '
        'cmdReportes
        '
        Me.cmdReportes.Image = CType(resources.GetObject("cmdReportes.Image"), System.Drawing.Image)
        Me.cmdReportes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdReportes.Location = New System.Drawing.Point(661, 497)
        Me.cmdReportes.Name = "cmdReportes"
        Me.cmdReportes.Size = New System.Drawing.Size(125, 65)
        Me.cmdReportes.TabIndex = 90
        Me.cmdReportes.Text = "REPORTES"
        Me.cmdReportes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReportes.UseVisualStyleBackColor = True
        '
        'cmdEtiquetaUno
        '
        Me.cmdEtiquetaUno.Image = CType(resources.GetObject("cmdEtiquetaUno.Image"), System.Drawing.Image)
        Me.cmdEtiquetaUno.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEtiquetaUno.Location = New System.Drawing.Point(399, 497)
        Me.cmdEtiquetaUno.Name = "cmdEtiquetaUno"
        Me.cmdEtiquetaUno.Size = New System.Drawing.Size(125, 65)
        Me.cmdEtiquetaUno.TabIndex = 89
        Me.cmdEtiquetaUno.Text = "ETIQUETAS"
        Me.cmdEtiquetaUno.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEtiquetaUno.UseVisualStyleBackColor = True
        '
        'cmdDevolucion
        '
        Me.cmdDevolucion.Image = CType(resources.GetObject("cmdDevolucion.Image"), System.Drawing.Image)
        Me.cmdDevolucion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDevolucion.Location = New System.Drawing.Point(268, 497)
        Me.cmdDevolucion.Name = "cmdDevolucion"
        Me.cmdDevolucion.Size = New System.Drawing.Size(125, 65)
        Me.cmdDevolucion.TabIndex = 88
        Me.cmdDevolucion.Text = "COTIZACION"
        Me.cmdDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDevolucion.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(842, 497)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(125, 65)
        Me.cmdSalir.TabIndex = 87
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdFamilia
        '
        Me.cmdFamilia.Image = CType(resources.GetObject("cmdFamilia.Image"), System.Drawing.Image)
        Me.cmdFamilia.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdFamilia.Location = New System.Drawing.Point(137, 497)
        Me.cmdFamilia.Name = "cmdFamilia"
        Me.cmdFamilia.Size = New System.Drawing.Size(125, 65)
        Me.cmdFamilia.TabIndex = 22
        Me.cmdFamilia.Text = "CREAR CATEGORIA"
        Me.cmdFamilia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFamilia.UseVisualStyleBackColor = True
        '
        'dgFacturas
        '
        Me.dgFacturas.AllowUserToAddRows = False
        Me.dgFacturas.AllowUserToDeleteRows = False
        Me.dgFacturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFacturas.Location = New System.Drawing.Point(12, 0)
        Me.dgFacturas.Name = "dgFacturas"
        Me.dgFacturas.ReadOnly = True
        Me.dgFacturas.Size = New System.Drawing.Size(955, 471)
        Me.dgFacturas.TabIndex = 1
        '
        'cmdProductos
        '
        Me.cmdProductos.Image = CType(resources.GetObject("cmdProductos.Image"), System.Drawing.Image)
        Me.cmdProductos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdProductos.Location = New System.Drawing.Point(6, 497)
        Me.cmdProductos.Name = "cmdProductos"
        Me.cmdProductos.Size = New System.Drawing.Size(125, 65)
        Me.cmdProductos.TabIndex = 0
        Me.cmdProductos.Text = "CREAR ARTICULO"
        Me.cmdProductos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdProductos.UseVisualStyleBackColor = True
        '
        'frmMenuInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuInventario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Inventario"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgFacturas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdReportes As Button
    Friend WithEvents cmdEtiquetaUno As Button
    Friend WithEvents cmdDevolucion As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdFamilia As Button
    Friend WithEvents dgFacturas As DataGridView
    Friend WithEvents cmdProductos As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdKardex As Button
End Class
