Partial Class frmFactura
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFactura))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDispley = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblActividadEmisor = New System.Windows.Forms.Label()
        Me.btnActividadEmisor = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnEstimados = New System.Windows.Forms.Button()
        Me.picQRCode = New System.Windows.Forms.PictureBox()
        Me.picImagem = New System.Windows.Forms.PictureBox()
        Me.lblLineas = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDolar = New System.Windows.Forms.Button()
        Me.cmdPlus = New System.Windows.Forms.Button()
        Me.btnNuevoCliente = New System.Windows.Forms.Button()
        Me.lblCodigoReferencia = New System.Windows.Forms.Label()
        Me.txtDescuento = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.Label()
        Me.txtImpuesto = New System.Windows.Forms.Label()
        Me.txtGravado = New System.Windows.Forms.Label()
        Me.txtExento = New System.Windows.Forms.Label()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnCobro = New System.Windows.Forms.Button()
        Me.btnVerProducto = New System.Windows.Forms.Button()
        Me.btnBorrarLinea = New System.Windows.Forms.Button()
        Me.btnAbrirCajon = New System.Windows.Forms.Button()
        Me.lblClaveReferencia = New System.Windows.Forms.Label()
        Me.cmbReferencia = New System.Windows.Forms.ComboBox()
        Me.btnFacturas = New System.Windows.Forms.Button()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnProductos = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbPago = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblActividadReceptor = New System.Windows.Forms.Label()
        Me.btnActividadReceptor = New System.Windows.Forms.Button()
        Me.lblCodigoCliente = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.cmbDocumento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.txtDetalle = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prinTicket = New System.Drawing.Printing.PrintDocument()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblDispley)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtPrecio)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.cmbDocumento)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtCantidad)
        Me.Panel1.Controls.Add(Me.txtDetalle)
        Me.Panel1.Controls.Add(Me.txtCodigo)
        Me.Panel1.Controls.Add(Me.dgvDatos)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(960, 637)
        Me.Panel1.TabIndex = 160
        '
        'lblDispley
        '
        Me.lblDispley.BackColor = System.Drawing.Color.Black
        Me.lblDispley.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispley.ForeColor = System.Drawing.Color.Lime
        Me.lblDispley.Location = New System.Drawing.Point(646, 18)
        Me.lblDispley.Name = "lblDispley"
        Me.lblDispley.Size = New System.Drawing.Size(304, 68)
        Me.lblDispley.TabIndex = 19
        Me.lblDispley.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblActividadEmisor)
        Me.GroupBox3.Controls.Add(Me.btnActividadEmisor)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.btnEstimados)
        Me.GroupBox3.Controls.Add(Me.picQRCode)
        Me.GroupBox3.Controls.Add(Me.picImagem)
        Me.GroupBox3.Controls.Add(Me.lblLineas)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.btnDolar)
        Me.GroupBox3.Controls.Add(Me.cmdPlus)
        Me.GroupBox3.Controls.Add(Me.btnNuevoCliente)
        Me.GroupBox3.Controls.Add(Me.lblCodigoReferencia)
        Me.GroupBox3.Controls.Add(Me.txtDescuento)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtSubTotal)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.txtTotal)
        Me.GroupBox3.Controls.Add(Me.txtImpuesto)
        Me.GroupBox3.Controls.Add(Me.txtGravado)
        Me.GroupBox3.Controls.Add(Me.txtExento)
        Me.GroupBox3.Controls.Add(Me.btnSalir)
        Me.GroupBox3.Controls.Add(Me.btnCobro)
        Me.GroupBox3.Controls.Add(Me.btnVerProducto)
        Me.GroupBox3.Controls.Add(Me.btnBorrarLinea)
        Me.GroupBox3.Controls.Add(Me.btnAbrirCajon)
        Me.GroupBox3.Controls.Add(Me.lblClaveReferencia)
        Me.GroupBox3.Controls.Add(Me.cmbReferencia)
        Me.GroupBox3.Controls.Add(Me.btnFacturas)
        Me.GroupBox3.Controls.Add(Me.btnClientes)
        Me.GroupBox3.Controls.Add(Me.btnProductos)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 434)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(932, 190)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'lblActividadEmisor
        '
        Me.lblActividadEmisor.BackColor = System.Drawing.SystemColors.Window
        Me.lblActividadEmisor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActividadEmisor.Location = New System.Drawing.Point(541, 17)
        Me.lblActividadEmisor.Name = "lblActividadEmisor"
        Me.lblActividadEmisor.Size = New System.Drawing.Size(55, 24)
        Me.lblActividadEmisor.TabIndex = 173
        Me.lblActividadEmisor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnActividadEmisor
        '
        Me.btnActividadEmisor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnActividadEmisor.Location = New System.Drawing.Point(602, 16)
        Me.btnActividadEmisor.Name = "btnActividadEmisor"
        Me.btnActividadEmisor.Size = New System.Drawing.Size(30, 25)
        Me.btnActividadEmisor.TabIndex = 172
        Me.btnActividadEmisor.Text = "?"
        Me.btnActividadEmisor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnActividadEmisor.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(416, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 16)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "Act. Emisor:"
        '
        'btnEstimados
        '
        Me.btnEstimados.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEstimados.Location = New System.Drawing.Point(550, 73)
        Me.btnEstimados.Name = "btnEstimados"
        Me.btnEstimados.Size = New System.Drawing.Size(73, 25)
        Me.btnEstimados.TabIndex = 167
        Me.btnEstimados.Text = "Estimado"
        Me.btnEstimados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEstimados.UseVisualStyleBackColor = True
        '
        'picQRCode
        '
        Me.picQRCode.Location = New System.Drawing.Point(633, 14)
        Me.picQRCode.Name = "picQRCode"
        Me.picQRCode.Size = New System.Drawing.Size(30, 30)
        Me.picQRCode.TabIndex = 166
        Me.picQRCode.TabStop = False
        Me.picQRCode.Visible = False
        '
        'picImagem
        '
        Me.picImagem.Location = New System.Drawing.Point(669, 14)
        Me.picImagem.Name = "picImagem"
        Me.picImagem.Size = New System.Drawing.Size(30, 30)
        Me.picImagem.TabIndex = 165
        Me.picImagem.TabStop = False
        Me.picImagem.Visible = False
        '
        'lblLineas
        '
        Me.lblLineas.ForeColor = System.Drawing.Color.Blue
        Me.lblLineas.Location = New System.Drawing.Point(505, 42)
        Me.lblLineas.Name = "lblLineas"
        Me.lblLineas.Size = New System.Drawing.Size(39, 18)
        Me.lblLineas.TabIndex = 164
        Me.lblLineas.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(414, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "Total Lneas :"
        '
        'btnDolar
        '
        Me.btnDolar.Location = New System.Drawing.Point(550, 130)
        Me.btnDolar.Name = "btnDolar"
        Me.btnDolar.Size = New System.Drawing.Size(73, 25)
        Me.btnDolar.TabIndex = 161
        Me.btnDolar.Text = "P.Dolar"
        Me.btnDolar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDolar.UseVisualStyleBackColor = True
        '
        'cmdPlus
        '
        Me.cmdPlus.Location = New System.Drawing.Point(550, 158)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(73, 25)
        Me.cmdPlus.TabIndex = 160
        Me.cmdPlus.Text = "Plus"
        Me.cmdPlus.UseVisualStyleBackColor = True
        '
        'btnNuevoCliente
        '
        Me.btnNuevoCliente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevoCliente.Location = New System.Drawing.Point(550, 100)
        Me.btnNuevoCliente.Name = "btnNuevoCliente"
        Me.btnNuevoCliente.Size = New System.Drawing.Size(73, 25)
        Me.btnNuevoCliente.TabIndex = 159
        Me.btnNuevoCliente.Text = "N.Cliente"
        Me.btnNuevoCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuevoCliente.UseVisualStyleBackColor = True
        '
        'lblCodigoReferencia
        '
        Me.lblCodigoReferencia.BackColor = System.Drawing.Color.White
        Me.lblCodigoReferencia.ForeColor = System.Drawing.Color.Blue
        Me.lblCodigoReferencia.Location = New System.Drawing.Point(6, 17)
        Me.lblCodigoReferencia.Name = "lblCodigoReferencia"
        Me.lblCodigoReferencia.Size = New System.Drawing.Size(24, 16)
        Me.lblCodigoReferencia.TabIndex = 158
        '
        'txtDescuento
        '
        Me.txtDescuento.BackColor = System.Drawing.Color.White
        Me.txtDescuento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescuento.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento.Location = New System.Drawing.Point(793, 37)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(133, 22)
        Me.txtDescuento.TabIndex = 157
        Me.txtDescuento.Text = "0.00"
        Me.txtDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(713, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 16)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "Desct"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(708, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 16)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "Sub.Total"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.Color.White
        Me.txtSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(793, 14)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(133, 22)
        Me.txtSubTotal.TabIndex = 154
        Me.txtSubTotal.Text = "0.00"
        Me.txtSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(627, 144)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 33)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Total"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label19.Location = New System.Drawing.Point(713, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 16)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "Impuesto"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label20.Location = New System.Drawing.Point(713, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 16)
        Me.Label20.TabIndex = 151
        Me.Label20.Text = "Gravado"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label21.Location = New System.Drawing.Point(713, 67)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 16)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "Exento"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Red
        Me.txtTotal.Location = New System.Drawing.Point(716, 128)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(210, 46)
        Me.txtTotal.TabIndex = 148
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImpuesto
        '
        Me.txtImpuesto.BackColor = System.Drawing.Color.White
        Me.txtImpuesto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImpuesto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpuesto.Location = New System.Drawing.Point(793, 105)
        Me.txtImpuesto.Name = "txtImpuesto"
        Me.txtImpuesto.Size = New System.Drawing.Size(133, 22)
        Me.txtImpuesto.TabIndex = 147
        Me.txtImpuesto.Text = "0.00"
        Me.txtImpuesto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGravado
        '
        Me.txtGravado.BackColor = System.Drawing.Color.White
        Me.txtGravado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGravado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGravado.Location = New System.Drawing.Point(793, 82)
        Me.txtGravado.Name = "txtGravado"
        Me.txtGravado.Size = New System.Drawing.Size(133, 22)
        Me.txtGravado.TabIndex = 146
        Me.txtGravado.Text = "0.00"
        Me.txtGravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtExento
        '
        Me.txtExento.BackColor = System.Drawing.Color.White
        Me.txtExento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExento.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExento.Location = New System.Drawing.Point(793, 60)
        Me.txtExento.Name = "txtExento"
        Me.txtExento.Size = New System.Drawing.Size(133, 22)
        Me.txtExento.TabIndex = 149
        Me.txtExento.Text = "0.00"
        Me.txtExento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSalir
        '
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(414, 130)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(130, 55)
        Me.btnSalir.TabIndex = 145
        Me.btnSalir.Text = "Salir F8"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnCobro
        '
        Me.btnCobro.Image = CType(resources.GetObject("btnCobro.Image"), System.Drawing.Image)
        Me.btnCobro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCobro.Location = New System.Drawing.Point(278, 130)
        Me.btnCobro.Name = "btnCobro"
        Me.btnCobro.Size = New System.Drawing.Size(130, 55)
        Me.btnCobro.TabIndex = 144
        Me.btnCobro.Text = "Cobrar F7"
        Me.btnCobro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCobro.UseVisualStyleBackColor = True
        '
        'btnVerProducto
        '
        Me.btnVerProducto.Image = CType(resources.GetObject("btnVerProducto.Image"), System.Drawing.Image)
        Me.btnVerProducto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerProducto.Location = New System.Drawing.Point(142, 128)
        Me.btnVerProducto.Name = "btnVerProducto"
        Me.btnVerProducto.Size = New System.Drawing.Size(130, 55)
        Me.btnVerProducto.TabIndex = 143
        Me.btnVerProducto.Text = "Ver F6"
        Me.btnVerProducto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerProducto.UseVisualStyleBackColor = True
        '
        'btnBorrarLinea
        '
        Me.btnBorrarLinea.Image = CType(resources.GetObject("btnBorrarLinea.Image"), System.Drawing.Image)
        Me.btnBorrarLinea.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBorrarLinea.Location = New System.Drawing.Point(6, 128)
        Me.btnBorrarLinea.Name = "btnBorrarLinea"
        Me.btnBorrarLinea.Size = New System.Drawing.Size(130, 55)
        Me.btnBorrarLinea.TabIndex = 142
        Me.btnBorrarLinea.Text = "Borrar F5"
        Me.btnBorrarLinea.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrarLinea.UseVisualStyleBackColor = True
        '
        'btnAbrirCajon
        '
        Me.btnAbrirCajon.Image = CType(resources.GetObject("btnAbrirCajon.Image"), System.Drawing.Image)
        Me.btnAbrirCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAbrirCajon.Location = New System.Drawing.Point(414, 72)
        Me.btnAbrirCajon.Name = "btnAbrirCajon"
        Me.btnAbrirCajon.Size = New System.Drawing.Size(130, 55)
        Me.btnAbrirCajon.TabIndex = 141
        Me.btnAbrirCajon.Text = "Abrir Caja F4"
        Me.btnAbrirCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCajon.UseVisualStyleBackColor = True
        '
        'lblClaveReferencia
        '
        Me.lblClaveReferencia.BackColor = System.Drawing.Color.White
        Me.lblClaveReferencia.ForeColor = System.Drawing.Color.Blue
        Me.lblClaveReferencia.Location = New System.Drawing.Point(34, 17)
        Me.lblClaveReferencia.Name = "lblClaveReferencia"
        Me.lblClaveReferencia.Size = New System.Drawing.Size(376, 16)
        Me.lblClaveReferencia.TabIndex = 18
        '
        'cmbReferencia
        '
        Me.cmbReferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReferencia.FormattingEnabled = True
        Me.cmbReferencia.Location = New System.Drawing.Point(6, 39)
        Me.cmbReferencia.Name = "cmbReferencia"
        Me.cmbReferencia.Size = New System.Drawing.Size(402, 26)
        Me.cmbReferencia.TabIndex = 17
        '
        'btnFacturas
        '
        Me.btnFacturas.Image = CType(resources.GetObject("btnFacturas.Image"), System.Drawing.Image)
        Me.btnFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFacturas.Location = New System.Drawing.Point(278, 72)
        Me.btnFacturas.Name = "btnFacturas"
        Me.btnFacturas.Size = New System.Drawing.Size(130, 55)
        Me.btnFacturas.TabIndex = 15
        Me.btnFacturas.Text = "Facturas F3"
        Me.btnFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFacturas.UseVisualStyleBackColor = True
        '
        'btnClientes
        '
        Me.btnClientes.Image = CType(resources.GetObject("btnClientes.Image"), System.Drawing.Image)
        Me.btnClientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClientes.Location = New System.Drawing.Point(142, 71)
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Size = New System.Drawing.Size(130, 55)
        Me.btnClientes.TabIndex = 14
        Me.btnClientes.Text = "Clientes F2"
        Me.btnClientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClientes.UseVisualStyleBackColor = True
        '
        'btnProductos
        '
        Me.btnProductos.Image = CType(resources.GetObject("btnProductos.Image"), System.Drawing.Image)
        Me.btnProductos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProductos.Location = New System.Drawing.Point(6, 71)
        Me.btnProductos.Name = "btnProductos"
        Me.btnProductos.Size = New System.Drawing.Size(130, 55)
        Me.btnProductos.TabIndex = 13
        Me.btnProductos.Text = "Productos F1"
        Me.btnProductos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProductos.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(533, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Precio :"
        '
        'txtPrecio
        '
        Me.txtPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.ForeColor = System.Drawing.Color.Red
        Me.txtPrecio.Location = New System.Drawing.Point(536, 109)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(86, 24)
        Me.txtPrecio.TabIndex = 15
        Me.txtPrecio.Text = "0.00"
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbPago)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmbMoneda)
        Me.GroupBox2.Location = New System.Drawing.Point(356, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 74)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de Pago"
        '
        'cmbPago
        '
        Me.cmbPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPago.FormattingEnabled = True
        Me.cmbPago.Location = New System.Drawing.Point(95, 37)
        Me.cmbPago.Name = "cmbPago"
        Me.cmbPago.Size = New System.Drawing.Size(167, 28)
        Me.cmbPago.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Pago :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Moneda :"
        '
        'cmbMoneda
        '
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(9, 37)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(83, 28)
        Me.cmbMoneda.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblActividadReceptor)
        Me.GroupBox1.Controls.Add(Me.btnActividadReceptor)
        Me.GroupBox1.Controls.Add(Me.lblCodigoCliente)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNombreCliente)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(338, 74)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos del Cliente"
        '
        'lblActividadReceptor
        '
        Me.lblActividadReceptor.BackColor = System.Drawing.SystemColors.Control
        Me.lblActividadReceptor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActividadReceptor.Location = New System.Drawing.Point(240, 14)
        Me.lblActividadReceptor.Name = "lblActividadReceptor"
        Me.lblActividadReceptor.Size = New System.Drawing.Size(55, 24)
        Me.lblActividadReceptor.TabIndex = 172
        Me.lblActividadReceptor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnActividadReceptor
        '
        Me.btnActividadReceptor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnActividadReceptor.Location = New System.Drawing.Point(301, 16)
        Me.btnActividadReceptor.Name = "btnActividadReceptor"
        Me.btnActividadReceptor.Size = New System.Drawing.Size(25, 22)
        Me.btnActividadReceptor.TabIndex = 171
        Me.btnActividadReceptor.Text = "?"
        Me.btnActividadReceptor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnActividadReceptor.UseVisualStyleBackColor = True
        '
        'lblCodigoCliente
        '
        Me.lblCodigoCliente.Location = New System.Drawing.Point(67, 25)
        Me.lblCodigoCliente.Name = "lblCodigoCliente"
        Me.lblCodigoCliente.Size = New System.Drawing.Size(55, 16)
        Me.lblCodigoCliente.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Cliente :"
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(6, 44)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(320, 24)
        Me.txtNombreCliente.TabIndex = 11
        '
        'cmbDocumento
        '
        Me.cmbDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDocumento.FormattingEnabled = True
        Me.cmbDocumento.Location = New System.Drawing.Point(643, 107)
        Me.cmbDocumento.Name = "cmbDocumento"
        Me.cmbDocumento.Size = New System.Drawing.Size(307, 28)
        Me.cmbDocumento.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(462, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Cantidad :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(139, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Detalle :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Codigo :"
        '
        'txtCantidad
        '
        Me.txtCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(465, 109)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(65, 24)
        Me.txtCantidad.TabIndex = 5
        Me.txtCantidad.Text = "1.00"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDetalle
        '
        Me.txtDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalle.Location = New System.Drawing.Point(139, 109)
        Me.txtDetalle.Name = "txtDetalle"
        Me.txtDetalle.Size = New System.Drawing.Size(320, 24)
        Me.txtDetalle.TabIndex = 4
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(10, 109)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(120, 24)
        Me.txtCodigo.TabIndex = 0
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.dgvDatos.Location = New System.Drawing.Point(10, 139)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDatos.Size = New System.Drawing.Size(940, 281)
        Me.dgvDatos.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Detalle"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 300
        '
        'Column3
        '
        Me.Column3.HeaderText = "Cant."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "Precio"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Desc.%"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 70
        '
        'Column6
        '
        Me.Column6.HeaderText = "Tarifa"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 70
        '
        'Column7
        '
        Me.Column7.HeaderText = "M.Desc."
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 70
        '
        'Column8
        '
        Me.Column8.HeaderText = "Importe"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'prinTicket
        '
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(139, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 16)
        Me.Label10.TabIndex = 173
        Me.Label10.Text = "Act. Receptor :"
        '
        'frmFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFactura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factura"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
