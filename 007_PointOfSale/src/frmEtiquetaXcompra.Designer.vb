<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEtiquetaXcompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEtiquetaXcompra))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdEtiqueta = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAlturaCodBar = New System.Windows.Forms.TextBox()
        Me.picCodBar = New System.Windows.Forms.PictureBox()
        Me.cbxCodigos = New System.Windows.Forms.ComboBox()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroFactura = New System.Windows.Forms.TextBox()
        Me.comImpresora = New System.Windows.Forms.ComboBox()
        Me.cmdGenerarEtiqueta = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrecioVenta = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.LvDetalle = New System.Windows.Forms.ListView()
        Me.Codigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PrecioVenta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picCodBar, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Size = New System.Drawing.Size(984, 70)
        Me.Panel1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Etiquetas"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdEtiqueta)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtAlturaCodBar)
        Me.Panel2.Controls.Add(Me.picCodBar)
        Me.Panel2.Controls.Add(Me.cbxCodigos)
        Me.Panel2.Controls.Add(Me.lblCodigo)
        Me.Panel2.Controls.Add(Me.lblCode)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtNumeroFactura)
        Me.Panel2.Controls.Add(Me.comImpresora)
        Me.Panel2.Controls.Add(Me.cmdGenerarEtiqueta)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtPrecioVenta)
        Me.Panel2.Controls.Add(Me.txtDescripcion)
        Me.Panel2.Controls.Add(Me.txtCodigo)
        Me.Panel2.Controls.Add(Me.cmdBuscar)
        Me.Panel2.Controls.Add(Me.LvDetalle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 579)
        Me.Panel2.TabIndex = 6
        '
        'cmdEtiqueta
        '
        Me.cmdEtiqueta.Location = New System.Drawing.Point(256, 424)
        Me.cmdEtiqueta.Name = "cmdEtiqueta"
        Me.cmdEtiqueta.Size = New System.Drawing.Size(29, 24)
        Me.cmdEtiqueta.TabIndex = 96
        Me.cmdEtiqueta.Text = "..!"
        Me.cmdEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEtiqueta.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 401)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Altura :"
        '
        'txtAlturaCodBar
        '
        Me.txtAlturaCodBar.Location = New System.Drawing.Point(112, 399)
        Me.txtAlturaCodBar.Name = "txtAlturaCodBar"
        Me.txtAlturaCodBar.Size = New System.Drawing.Size(132, 22)
        Me.txtAlturaCodBar.TabIndex = 94
        Me.txtAlturaCodBar.Text = "50"
        '
        'picCodBar
        '
        Me.picCodBar.Location = New System.Drawing.Point(630, 403)
        Me.picCodBar.Name = "picCodBar"
        Me.picCodBar.Size = New System.Drawing.Size(326, 72)
        Me.picCodBar.TabIndex = 93
        Me.picCodBar.TabStop = False
        '
        'cbxCodigos
        '
        Me.cbxCodigos.FormattingEnabled = True
        Me.cbxCodigos.Location = New System.Drawing.Point(112, 424)
        Me.cbxCodigos.Name = "cbxCodigos"
        Me.cbxCodigos.Size = New System.Drawing.Size(132, 24)
        Me.cbxCodigos.TabIndex = 92
        '
        'lblCodigo
        '
        Me.lblCodigo.BackColor = System.Drawing.Color.White
        Me.lblCodigo.Location = New System.Drawing.Point(630, 403)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(326, 45)
        Me.lblCodigo.TabIndex = 91
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.Color.White
        Me.lblCode.Location = New System.Drawing.Point(630, 456)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(326, 17)
        Me.lblCode.TabIndex = 90
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(256, 401)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(132, 20)
        Me.CheckBox1.TabIndex = 89
        Me.CheckBox1.Text = "Imprimir Barras"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 538)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 16)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Impresora :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 427)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 16)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Fuente :"
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(793, 496)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(163, 60)
        Me.cmdSalir.TabIndex = 83
        Me.cmdSalir.Text = "Salir F 8"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Numero Factura :"
        '
        'txtNumeroFactura
        '
        Me.txtNumeroFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumeroFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroFactura.Location = New System.Drawing.Point(146, 38)
        Me.txtNumeroFactura.Name = "txtNumeroFactura"
        Me.txtNumeroFactura.Size = New System.Drawing.Size(127, 22)
        Me.txtNumeroFactura.TabIndex = 33
        '
        'comImpresora
        '
        Me.comImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comImpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comImpresora.FormattingEnabled = True
        Me.comImpresora.Location = New System.Drawing.Point(112, 535)
        Me.comImpresora.Name = "comImpresora"
        Me.comImpresora.Size = New System.Drawing.Size(260, 21)
        Me.comImpresora.TabIndex = 32
        '
        'cmdGenerarEtiqueta
        '
        Me.cmdGenerarEtiqueta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerarEtiqueta.Image = CType(resources.GetObject("cmdGenerarEtiqueta.Image"), System.Drawing.Image)
        Me.cmdGenerarEtiqueta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdGenerarEtiqueta.Location = New System.Drawing.Point(624, 497)
        Me.cmdGenerarEtiqueta.Name = "cmdGenerarEtiqueta"
        Me.cmdGenerarEtiqueta.Size = New System.Drawing.Size(163, 60)
        Me.cmdGenerarEtiqueta.TabIndex = 27
        Me.cmdGenerarEtiqueta.Text = "GENERAR ETIQUETAS"
        Me.cmdGenerarEtiqueta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGenerarEtiqueta.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 509)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Precio :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 481)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Descripcion :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 454)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Codigo :"
        '
        'txtPrecioVenta
        '
        Me.txtPrecioVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrecioVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecioVenta.Location = New System.Drawing.Point(112, 508)
        Me.txtPrecioVenta.Name = "txtPrecioVenta"
        Me.txtPrecioVenta.Size = New System.Drawing.Size(260, 21)
        Me.txtPrecioVenta.TabIndex = 23
        Me.txtPrecioVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(112, 481)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(260, 21)
        Me.txtDescripcion.TabIndex = 22
        '
        'txtCodigo
        '
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(112, 454)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(260, 21)
        Me.txtCodigo.TabIndex = 21
        Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscar.Location = New System.Drawing.Point(809, 25)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(163, 38)
        Me.cmdBuscar.TabIndex = 20
        Me.cmdBuscar.Text = "Buscar Facturas"
        Me.cmdBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'LvDetalle
        '
        Me.LvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LvDetalle.CheckBoxes = True
        Me.LvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Codigo, Me.Descripcion, Me.PrecioVenta})
        Me.LvDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LvDetalle.HideSelection = False
        Me.LvDetalle.Location = New System.Drawing.Point(16, 79)
        Me.LvDetalle.Name = "LvDetalle"
        Me.LvDetalle.Size = New System.Drawing.Size(956, 308)
        Me.LvDetalle.TabIndex = 0
        Me.LvDetalle.UseCompatibleStateImageBehavior = False
        Me.LvDetalle.View = System.Windows.Forms.View.Details
        '
        'Codigo
        '
        Me.Codigo.Text = "Codigo"
        Me.Codigo.Width = 200
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Descripcion"
        Me.Descripcion.Width = 625
        '
        'PrecioVenta
        '
        Me.PrecioVenta.Text = "Precio"
        Me.PrecioVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PrecioVenta.Width = 100
        '
        'frmEtiquetaXcompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEtiquetaXcompra"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Etiqueta X compra"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picCodBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdEtiqueta As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents txtAlturaCodBar As TextBox
    Friend WithEvents picCodBar As PictureBox
    Friend WithEvents cbxCodigos As ComboBox
    Friend WithEvents lblCodigo As Label
    Friend WithEvents lblCode As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdSalir As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents txtNumeroFactura As TextBox
    Friend WithEvents comImpresora As ComboBox
    Friend WithEvents cmdGenerarEtiqueta As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtPrecioVenta As TextBox
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents LvDetalle As ListView
    Friend WithEvents Codigo As ColumnHeader
    Friend WithEvents Descripcion As ColumnHeader
    Friend WithEvents PrecioVenta As ColumnHeader
End Class
