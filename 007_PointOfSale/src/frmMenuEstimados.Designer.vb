<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuEstimados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuEstimados))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.btnSubir = New System.Windows.Forms.Button()
        Me.btnBajar = New System.Windows.Forms.Button()
        Me.cmdProductos = New System.Windows.Forms.Button()
        Me.cmdBuscarFactura = New System.Windows.Forms.Button()
        Me.cmdReportes = New System.Windows.Forms.Button()
        Me.cmdEmail = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.datFinal = New System.Windows.Forms.DateTimePicker()
        Me.datInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dvgDatos = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        CType(Me.dvgDatos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 87)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Estimados"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.btnSubir)
        Me.Panel2.Controls.Add(Me.btnBajar)
        Me.Panel2.Controls.Add(Me.cmdProductos)
        Me.Panel2.Controls.Add(Me.cmdBuscarFactura)
        Me.Panel2.Controls.Add(Me.cmdReportes)
        Me.Panel2.Controls.Add(Me.cmdEmail)
        Me.Panel2.Controls.Add(Me.cmdImprimir)
        Me.Panel2.Controls.Add(Me.cmdBuscar)
        Me.Panel2.Controls.Add(Me.datFinal)
        Me.Panel2.Controls.Add(Me.datInicio)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.dvgDatos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 574)
        Me.Panel2.TabIndex = 5
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"),System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(868, 497)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(104, 65)
        Me.cmdSalir.TabIndex = 62
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = true
        '
        'btnSubir
        '
        Me.btnSubir.Image = CType(resources.GetObject("btnSubir.Image"),System.Drawing.Image)
        Me.btnSubir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSubir.Location = New System.Drawing.Point(620, 497)
        Me.btnSubir.Name = "btnSubir"
        Me.btnSubir.Size = New System.Drawing.Size(105, 65)
        Me.btnSubir.TabIndex = 61
        Me.btnSubir.Text = "SUBIR"
        Me.btnSubir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSubir.UseVisualStyleBackColor = true
        '
        'btnBajar
        '
        Me.btnBajar.Image = CType(resources.GetObject("btnBajar.Image"),System.Drawing.Image)
        Me.btnBajar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBajar.Location = New System.Drawing.Point(500, 497)
        Me.btnBajar.Name = "btnBajar"
        Me.btnBajar.Size = New System.Drawing.Size(105, 65)
        Me.btnBajar.TabIndex = 60
        Me.btnBajar.Text = "BAJAR"
        Me.btnBajar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBajar.UseVisualStyleBackColor = true
        '
        'cmdProductos
        '
        Me.cmdProductos.Image = CType(resources.GetObject("cmdProductos.Image"),System.Drawing.Image)
        Me.cmdProductos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdProductos.Location = New System.Drawing.Point(12, 497)
        Me.cmdProductos.Name = "cmdProductos"
        Me.cmdProductos.Size = New System.Drawing.Size(100, 65)
        Me.cmdProductos.TabIndex = 20
        Me.cmdProductos.Text = "CREAR"
        Me.cmdProductos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdProductos.UseVisualStyleBackColor = true
        '
        'cmdBuscarFactura
        '
        Me.cmdBuscarFactura.Image = CType(resources.GetObject("cmdBuscarFactura.Image"),System.Drawing.Image)
        Me.cmdBuscarFactura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBuscarFactura.Location = New System.Drawing.Point(375, 497)
        Me.cmdBuscarFactura.Name = "cmdBuscarFactura"
        Me.cmdBuscarFactura.Size = New System.Drawing.Size(105, 65)
        Me.cmdBuscarFactura.TabIndex = 4
        Me.cmdBuscarFactura.Text = "BUSCAR"
        Me.cmdBuscarFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBuscarFactura.UseVisualStyleBackColor = true
        '
        'cmdReportes
        '
        Me.cmdReportes.Image = CType(resources.GetObject("cmdReportes.Image"),System.Drawing.Image)
        Me.cmdReportes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdReportes.Location = New System.Drawing.Point(744, 497)
        Me.cmdReportes.Name = "cmdReportes"
        Me.cmdReportes.Size = New System.Drawing.Size(105, 65)
        Me.cmdReportes.TabIndex = 7
        Me.cmdReportes.Text = "REPORTES"
        Me.cmdReportes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReportes.UseVisualStyleBackColor = true
        '
        'cmdEmail
        '
        Me.cmdEmail.Image = CType(resources.GetObject("cmdEmail.Image"),System.Drawing.Image)
        Me.cmdEmail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEmail.Location = New System.Drawing.Point(250, 497)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(105, 65)
        Me.cmdEmail.TabIndex = 2
        Me.cmdEmail.Text = "EMAIL"
        Me.cmdEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEmail.UseVisualStyleBackColor = true
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"),System.Drawing.Image)
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdImprimir.Location = New System.Drawing.Point(130, 497)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(105, 65)
        Me.cmdImprimir.TabIndex = 1
        Me.cmdImprimir.Text = "IMPRIMIR"
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdImprimir.UseVisualStyleBackColor = true
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"),System.Drawing.Image)
        Me.cmdBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscar.Location = New System.Drawing.Point(868, 12)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(104, 38)
        Me.cmdBuscar.TabIndex = 19
        Me.cmdBuscar.Text = "FILTRAR"
        Me.cmdBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscar.UseVisualStyleBackColor = true
        '
        'datFinal
        '
        Me.datFinal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.datFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datFinal.Location = New System.Drawing.Point(360, 22)
        Me.datFinal.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.datFinal.Name = "datFinal"
        Me.datFinal.Size = New System.Drawing.Size(167, 22)
        Me.datFinal.TabIndex = 18
        '
        'datInicio
        '
        Me.datInicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.datInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datInicio.Location = New System.Drawing.Point(87, 22)
        Me.datInicio.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.datInicio.Name = "datInicio"
        Me.datInicio.Size = New System.Drawing.Size(161, 22)
        Me.datInicio.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(302, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Hasta :"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Desde :"
        '
        'dvgDatos
        '
        Me.dvgDatos.AllowUserToAddRows = false
        Me.dvgDatos.AllowUserToDeleteRows = false
        Me.dvgDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgDatos.Location = New System.Drawing.Point(12, 56)
        Me.dvgDatos.Name = "dvgDatos"
        Me.dvgDatos.ReadOnly = true
        Me.dvgDatos.Size = New System.Drawing.Size(964, 419)
        Me.dvgDatos.TabIndex = 1
        '
        'frmMenuEstimados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmMenuEstimados"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Estimados"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        CType(Me.dvgDatos,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdSalir As Button
    Friend WithEvents btnSubir As Button
    Friend WithEvents btnBajar As Button
    Friend WithEvents cmdProductos As Button
    Friend WithEvents cmdBuscarFactura As Button
    Friend WithEvents cmdReportes As Button
    Friend WithEvents cmdEmail As Button
    Friend WithEvents cmdImprimir As Button
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents datFinal As DateTimePicker
    Friend WithEvents datInicio As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents dvgDatos As DataGridView
End Class
