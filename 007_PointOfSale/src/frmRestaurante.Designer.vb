Partial Class frmRestaurante
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestaurante))
        Me.prinTicket = New System.Drawing.Printing.PrintDocument()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picQRCode = New System.Windows.Forms.PictureBox()
        Me.picImagem = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblParpadeo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCodigoMesero = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCodigoMesa = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCodigoZona = New System.Windows.Forms.Label()
        Me.lblDispley = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnHabilitarMesas = New System.Windows.Forms.Button()
        Me.btnDeshabilitarMesas = New System.Windows.Forms.Button()
        Me.lblClaveReferencia = New System.Windows.Forms.Label()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnMesero = New System.Windows.Forms.Button()
        Me.btnNueva = New System.Windows.Forms.Button()
        Me.btnComanda = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnNuevoCliente = New System.Windows.Forms.Button()
        Me.btnDolar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnCobro = New System.Windows.Forms.Button()
        Me.btnVerProducto = New System.Windows.Forms.Button()
        Me.btnBorrarLinea = New System.Windows.Forms.Button()
        Me.btnAbrirCajon = New System.Windows.Forms.Button()
        Me.btnFacturas = New System.Windows.Forms.Button()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnProductos = New System.Windows.Forms.Button()
        Me.lblCodigoReferencia = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtActividadReceptor = New System.Windows.Forms.TextBox()
        Me.btnActividadEmisor = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtActividadEmisor = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnActividadReceptor = New System.Windows.Forms.Button()
        Me.txtImpServ = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblIdComanda = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.cmbReferencia = New System.Windows.Forms.ComboBox()
        Me.cmbPago = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.lblCodigoCliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.cmbDocumento = New System.Windows.Forms.ComboBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.prinComanda = New System.Drawing.Printing.PrintDocument()
        Me.ticketPrinter = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.OliveDrab
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.picQRCode)
        Me.Panel1.Controls.Add(Me.picImagem)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lblParpadeo)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblCodigoMesero)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblCodigoMesa)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblCodigoZona)
        Me.Panel1.Controls.Add(Me.lblDispley)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 60)
        Me.Panel1.TabIndex = 9
        '
        'picQRCode
        '
        Me.picQRCode.Location = New System.Drawing.Point(329, 23)
        Me.picQRCode.Name = "picQRCode"
        Me.picQRCode.Size = New System.Drawing.Size(30, 30)
        Me.picQRCode.TabIndex = 168
        Me.picQRCode.TabStop = False
        Me.picQRCode.Visible = False
        '
        'picImagem
        '
        Me.picImagem.Location = New System.Drawing.Point(293, 23)
        Me.picImagem.Name = "picImagem"
        Me.picImagem.Size = New System.Drawing.Size(30, 30)
        Me.picImagem.TabIndex = 167
        Me.picImagem.TabStop = False
        Me.picImagem.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(365, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 25)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Estado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParpadeo
        '
        Me.lblParpadeo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblParpadeo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParpadeo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParpadeo.Location = New System.Drawing.Point(441, 16)
        Me.lblParpadeo.Name = "lblParpadeo"
        Me.lblParpadeo.Size = New System.Drawing.Size(30, 30)
        Me.lblParpadeo.TabIndex = 109
        Me.lblParpadeo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(477, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 58)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "Mesero"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodigoMesero
        '
        Me.lblCodigoMesero.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCodigoMesero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoMesero.Location = New System.Drawing.Point(547, 0)
        Me.lblCodigoMesero.Name = "lblCodigoMesero"
        Me.lblCodigoMesero.Size = New System.Drawing.Size(30, 58)
        Me.lblCodigoMesero.TabIndex = 106
        Me.lblCodigoMesero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(577, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 58)
        Me.Label8.TabIndex = 105
        Me.Label8.Text = "Mesa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodigoMesa
        '
        Me.lblCodigoMesa.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCodigoMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoMesa.Location = New System.Drawing.Point(637, 0)
        Me.lblCodigoMesa.Name = "lblCodigoMesa"
        Me.lblCodigoMesa.Size = New System.Drawing.Size(30, 58)
        Me.lblCodigoMesa.TabIndex = 104
        Me.lblCodigoMesa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(667, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 58)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Zona"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodigoZona
        '
        Me.lblCodigoZona.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCodigoZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoZona.Location = New System.Drawing.Point(727, 0)
        Me.lblCodigoZona.Name = "lblCodigoZona"
        Me.lblCodigoZona.Size = New System.Drawing.Size(30, 58)
        Me.lblCodigoZona.TabIndex = 102
        Me.lblCodigoZona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDispley
        '
        Me.lblDispley.BackColor = System.Drawing.Color.Black
        Me.lblDispley.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDispley.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispley.ForeColor = System.Drawing.Color.Lime
        Me.lblDispley.Location = New System.Drawing.Point(757, 0)
        Me.lblDispley.Name = "lblDispley"
        Me.lblDispley.Size = New System.Drawing.Size(225, 58)
        Me.lblDispley.TabIndex = 101
        Me.lblDispley.Text = "0.00"
        Me.lblDispley.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 37)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Facturas"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnHabilitarMesas)
        Me.Panel2.Controls.Add(Me.btnDeshabilitarMesas)
        Me.Panel2.Controls.Add(Me.lblClaveReferencia)
        Me.Panel2.Controls.Add(Me.btnLimpiar)
        Me.Panel2.Controls.Add(Me.btnMesero)
        Me.Panel2.Controls.Add(Me.btnNueva)
        Me.Panel2.Controls.Add(Me.btnComanda)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel2.Controls.Add(Me.btnNuevoCliente)
        Me.Panel2.Controls.Add(Me.btnDolar)
        Me.Panel2.Controls.Add(Me.btnSalir)
        Me.Panel2.Controls.Add(Me.btnCobro)
        Me.Panel2.Controls.Add(Me.btnVerProducto)
        Me.Panel2.Controls.Add(Me.btnBorrarLinea)
        Me.Panel2.Controls.Add(Me.btnAbrirCajon)
        Me.Panel2.Controls.Add(Me.btnFacturas)
        Me.Panel2.Controls.Add(Me.btnClientes)
        Me.Panel2.Controls.Add(Me.btnProductos)
        Me.Panel2.Controls.Add(Me.lblCodigoReferencia)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 394)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 267)
        Me.Panel2.TabIndex = 12
        '
        'btnHabilitarMesas
        '
        Me.btnHabilitarMesas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnHabilitarMesas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHabilitarMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHabilitarMesas.Image = CType(resources.GetObject("btnHabilitarMesas.Image"), System.Drawing.Image)
        Me.btnHabilitarMesas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHabilitarMesas.Location = New System.Drawing.Point(695, 188)
        Me.btnHabilitarMesas.Name = "btnHabilitarMesas"
        Me.btnHabilitarMesas.Size = New System.Drawing.Size(90, 55)
        Me.btnHabilitarMesas.TabIndex = 244
        Me.btnHabilitarMesas.Text = "Ver Mesas"
        Me.btnHabilitarMesas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHabilitarMesas.UseVisualStyleBackColor = False
        '
        'btnDeshabilitarMesas
        '
        Me.btnDeshabilitarMesas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDeshabilitarMesas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeshabilitarMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeshabilitarMesas.Image = CType(resources.GetObject("btnDeshabilitarMesas.Image"), System.Drawing.Image)
        Me.btnDeshabilitarMesas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeshabilitarMesas.Location = New System.Drawing.Point(601, 188)
        Me.btnDeshabilitarMesas.Name = "btnDeshabilitarMesas"
        Me.btnDeshabilitarMesas.Size = New System.Drawing.Size(90, 55)
        Me.btnDeshabilitarMesas.TabIndex = 243
        Me.btnDeshabilitarMesas.Text = "Imprimir"
        Me.btnDeshabilitarMesas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeshabilitarMesas.UseVisualStyleBackColor = False
        '
        'lblClaveReferencia
        '
        Me.lblClaveReferencia.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblClaveReferencia.Location = New System.Drawing.Point(654, 246)
        Me.lblClaveReferencia.Name = "lblClaveReferencia"
        Me.lblClaveReferencia.Size = New System.Drawing.Size(321, 15)
        Me.lblClaveReferencia.TabIndex = 242
        Me.lblClaveReferencia.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLimpiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiar.Image = CType(resources.GetObject("btnLimpiar.Image"), System.Drawing.Image)
        Me.btnLimpiar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLimpiar.Location = New System.Drawing.Point(885, 66)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(90, 55)
        Me.btnLimpiar.TabIndex = 241
        Me.btnLimpiar.Text = "Cancelar"
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'btnMesero
        '
        Me.btnMesero.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMesero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMesero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMesero.Image = CType(resources.GetObject("btnMesero.Image"), System.Drawing.Image)
        Me.btnMesero.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMesero.Location = New System.Drawing.Point(600, 66)
        Me.btnMesero.Name = "btnMesero"
        Me.btnMesero.Size = New System.Drawing.Size(90, 55)
        Me.btnMesero.TabIndex = 240
        Me.btnMesero.Text = "Meseros"
        Me.btnMesero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMesero.UseVisualStyleBackColor = False
        '
        'btnNueva
        '
        Me.btnNueva.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNueva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNueva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNueva.Image = CType(resources.GetObject("btnNueva.Image"), System.Drawing.Image)
        Me.btnNueva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNueva.Location = New System.Drawing.Point(695, 127)
        Me.btnNueva.Name = "btnNueva"
        Me.btnNueva.Size = New System.Drawing.Size(90, 55)
        Me.btnNueva.TabIndex = 237
        Me.btnNueva.Text = "N° Orden"
        Me.btnNueva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNueva.UseVisualStyleBackColor = False
        '
        'btnComanda
        '
        Me.btnComanda.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnComanda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComanda.Image = CType(resources.GetObject("btnComanda.Image"), System.Drawing.Image)
        Me.btnComanda.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnComanda.Location = New System.Drawing.Point(790, 127)
        Me.btnComanda.Name = "btnComanda"
        Me.btnComanda.Size = New System.Drawing.Size(90, 55)
        Me.btnComanda.TabIndex = 236
        Me.btnComanda.Text = "Guardar"
        Me.btnComanda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnComanda.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoScroll = True
        Me.FlowLayoutPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(595, 265)
        Me.FlowLayoutPanel3.TabIndex = 235
        '
        'btnNuevoCliente
        '
        Me.btnNuevoCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNuevoCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevoCliente.Image = CType(resources.GetObject("btnNuevoCliente.Image"), System.Drawing.Image)
        Me.btnNuevoCliente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevoCliente.Location = New System.Drawing.Point(790, 5)
        Me.btnNuevoCliente.Name = "btnNuevoCliente"
        Me.btnNuevoCliente.Size = New System.Drawing.Size(90, 55)
        Me.btnNuevoCliente.TabIndex = 233
        Me.btnNuevoCliente.Text = "N° Cliente"
        Me.btnNuevoCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevoCliente.UseVisualStyleBackColor = False
        '
        'btnDolar
        '
        Me.btnDolar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDolar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDolar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDolar.Image = CType(resources.GetObject("btnDolar.Image"), System.Drawing.Image)
        Me.btnDolar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDolar.Location = New System.Drawing.Point(790, 66)
        Me.btnDolar.Name = "btnDolar"
        Me.btnDolar.Size = New System.Drawing.Size(90, 55)
        Me.btnDolar.TabIndex = 232
        Me.btnDolar.Text = "Precio Dolar"
        Me.btnDolar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDolar.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(885, 188)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(90, 55)
        Me.btnSalir.TabIndex = 231
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnCobro
        '
        Me.btnCobro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCobro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCobro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCobro.Image = CType(resources.GetObject("btnCobro.Image"), System.Drawing.Image)
        Me.btnCobro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCobro.Location = New System.Drawing.Point(790, 188)
        Me.btnCobro.Name = "btnCobro"
        Me.btnCobro.Size = New System.Drawing.Size(90, 55)
        Me.btnCobro.TabIndex = 230
        Me.btnCobro.Text = "Cobrar"
        Me.btnCobro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCobro.UseVisualStyleBackColor = False
        '
        'btnVerProducto
        '
        Me.btnVerProducto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnVerProducto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerProducto.Image = CType(resources.GetObject("btnVerProducto.Image"), System.Drawing.Image)
        Me.btnVerProducto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerProducto.Location = New System.Drawing.Point(885, 127)
        Me.btnVerProducto.Name = "btnVerProducto"
        Me.btnVerProducto.Size = New System.Drawing.Size(90, 55)
        Me.btnVerProducto.TabIndex = 229
        Me.btnVerProducto.Text = "Ver"
        Me.btnVerProducto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerProducto.UseVisualStyleBackColor = False
        '
        'btnBorrarLinea
        '
        Me.btnBorrarLinea.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBorrarLinea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrarLinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarLinea.Image = CType(resources.GetObject("btnBorrarLinea.Image"), System.Drawing.Image)
        Me.btnBorrarLinea.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBorrarLinea.Location = New System.Drawing.Point(600, 127)
        Me.btnBorrarLinea.Name = "btnBorrarLinea"
        Me.btnBorrarLinea.Size = New System.Drawing.Size(90, 55)
        Me.btnBorrarLinea.TabIndex = 228
        Me.btnBorrarLinea.Text = "Borrar Linea"
        Me.btnBorrarLinea.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrarLinea.UseVisualStyleBackColor = False
        '
        'btnAbrirCajon
        '
        Me.btnAbrirCajon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAbrirCajon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAbrirCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirCajon.Image = CType(resources.GetObject("btnAbrirCajon.Image"), System.Drawing.Image)
        Me.btnAbrirCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAbrirCajon.Location = New System.Drawing.Point(695, 66)
        Me.btnAbrirCajon.Name = "btnAbrirCajon"
        Me.btnAbrirCajon.Size = New System.Drawing.Size(90, 55)
        Me.btnAbrirCajon.TabIndex = 227
        Me.btnAbrirCajon.Text = "Abrir Caja"
        Me.btnAbrirCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCajon.UseVisualStyleBackColor = False
        '
        'btnFacturas
        '
        Me.btnFacturas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFacturas.Image = CType(resources.GetObject("btnFacturas.Image"), System.Drawing.Image)
        Me.btnFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFacturas.Location = New System.Drawing.Point(885, 5)
        Me.btnFacturas.Name = "btnFacturas"
        Me.btnFacturas.Size = New System.Drawing.Size(90, 55)
        Me.btnFacturas.TabIndex = 226
        Me.btnFacturas.Text = "Facturas"
        Me.btnFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFacturas.UseVisualStyleBackColor = False
        '
        'btnClientes
        '
        Me.btnClientes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClientes.Image = CType(resources.GetObject("btnClientes.Image"), System.Drawing.Image)
        Me.btnClientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClientes.Location = New System.Drawing.Point(695, 5)
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Size = New System.Drawing.Size(90, 55)
        Me.btnClientes.TabIndex = 225
        Me.btnClientes.Text = "Clientes"
        Me.btnClientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClientes.UseVisualStyleBackColor = False
        '
        'btnProductos
        '
        Me.btnProductos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnProductos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnProductos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProductos.Image = CType(resources.GetObject("btnProductos.Image"), System.Drawing.Image)
        Me.btnProductos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProductos.Location = New System.Drawing.Point(600, 5)
        Me.btnProductos.Name = "btnProductos"
        Me.btnProductos.Size = New System.Drawing.Size(90, 55)
        Me.btnProductos.TabIndex = 224
        Me.btnProductos.Text = "Productos"
        Me.btnProductos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProductos.UseVisualStyleBackColor = False
        '
        'lblCodigoReferencia
        '
        Me.lblCodigoReferencia.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblCodigoReferencia.Location = New System.Drawing.Point(596, 246)
        Me.lblCodigoReferencia.Name = "lblCodigoReferencia"
        Me.lblCodigoReferencia.Size = New System.Drawing.Size(24, 15)
        Me.lblCodigoReferencia.TabIndex = 211
        Me.lblCodigoReferencia.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 60)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(212, 334)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(759, 60)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(225, 334)
        Me.FlowLayoutPanel2.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.dgvDatos)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(212, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(547, 334)
        Me.Panel3.TabIndex = 15
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.BackgroundColor = System.Drawing.Color.White
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.dgvDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDatos.Location = New System.Drawing.Point(0, 147)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDatos.Size = New System.Drawing.Size(547, 187)
        Me.dgvDatos.TabIndex = 1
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
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtActividadReceptor)
        Me.Panel4.Controls.Add(Me.btnActividadEmisor)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.txtActividadEmisor)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.btnActividadReceptor)
        Me.Panel4.Controls.Add(Me.txtImpServ)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.lblIdComanda)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.dtpFecha)
        Me.Panel4.Controls.Add(Me.cmbReferencia)
        Me.Panel4.Controls.Add(Me.cmbPago)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.cmbMoneda)
        Me.Panel4.Controls.Add(Me.lblCodigoCliente)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.txtNombreCliente)
        Me.Panel4.Controls.Add(Me.cmbDocumento)
        Me.Panel4.Controls.Add(Me.txtCodigo)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(547, 147)
        Me.Panel4.TabIndex = 101
        '
        'txtActividadReceptor
        '
        Me.txtActividadReceptor.Location = New System.Drawing.Point(136, 124)
        Me.txtActividadReceptor.Name = "txtActividadReceptor"
        Me.txtActividadReceptor.ReadOnly = True
        Me.txtActividadReceptor.Size = New System.Drawing.Size(75, 20)
        Me.txtActividadReceptor.TabIndex = 248
        '
        'btnActividadEmisor
        '
        Me.btnActividadEmisor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnActividadEmisor.Location = New System.Drawing.Point(512, 122)
        Me.btnActividadEmisor.Name = "btnActividadEmisor"
        Me.btnActividadEmisor.Size = New System.Drawing.Size(25, 22)
        Me.btnActividadEmisor.TabIndex = 247
        Me.btnActividadEmisor.Text = "?"
        Me.btnActividadEmisor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnActividadEmisor.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(316, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 13)
        Me.Label15.TabIndex = 246
        Me.Label15.Text = "Actividad Emisor :"
        '
        'txtActividadEmisor
        '
        Me.txtActividadEmisor.Location = New System.Drawing.Point(431, 123)
        Me.txtActividadEmisor.Name = "txtActividadEmisor"
        Me.txtActividadEmisor.ReadOnly = True
        Me.txtActividadEmisor.Size = New System.Drawing.Size(75, 20)
        Me.txtActividadEmisor.TabIndex = 245
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 13)
        Me.Label14.TabIndex = 244
        Me.Label14.Text = "Actividad Receptor :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnActividadReceptor
        '
        Me.btnActividadReceptor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnActividadReceptor.Location = New System.Drawing.Point(217, 122)
        Me.btnActividadReceptor.Name = "btnActividadReceptor"
        Me.btnActividadReceptor.Size = New System.Drawing.Size(25, 22)
        Me.btnActividadReceptor.TabIndex = 243
        Me.btnActividadReceptor.Text = "?"
        Me.btnActividadReceptor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnActividadReceptor.UseVisualStyleBackColor = True
        '
        'txtImpServ
        '
        Me.txtImpServ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpServ.Location = New System.Drawing.Point(498, 5)
        Me.txtImpServ.Name = "txtImpServ"
        Me.txtImpServ.Size = New System.Drawing.Size(39, 22)
        Me.txtImpServ.TabIndex = 242
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(322, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 241
        Me.Label13.Text = "Id :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 240
        Me.Label12.Text = "Ref. :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 239
        Me.Label11.Text = "Doc. :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIdComanda
        '
        Me.lblIdComanda.BackColor = System.Drawing.Color.White
        Me.lblIdComanda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIdComanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdComanda.Location = New System.Drawing.Point(388, 60)
        Me.lblIdComanda.Name = "lblIdComanda"
        Me.lblIdComanda.Size = New System.Drawing.Size(49, 22)
        Me.lblIdComanda.TabIndex = 238
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(450, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 237
        Me.Label5.Text = "Serv. :"
        '
        'dtpFecha
        '
        Me.dtpFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(443, 60)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(94, 22)
        Me.dtpFecha.TabIndex = 235
        '
        'cmbReferencia
        '
        Me.cmbReferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReferencia.FormattingEnabled = True
        Me.cmbReferencia.Location = New System.Drawing.Point(60, 97)
        Me.cmbReferencia.Name = "cmbReferencia"
        Me.cmbReferencia.Size = New System.Drawing.Size(477, 24)
        Me.cmbReferencia.TabIndex = 210
        '
        'cmbPago
        '
        Me.cmbPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPago.FormattingEnabled = True
        Me.cmbPago.Location = New System.Drawing.Point(388, 32)
        Me.cmbPago.Name = "cmbPago"
        Me.cmbPago.Size = New System.Drawing.Size(149, 24)
        Me.cmbPago.TabIndex = 207
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(322, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 206
        Me.Label3.Text = "Pago :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(322, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 205
        Me.Label6.Text = "Moneda :"
        '
        'cmbMoneda
        '
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(388, 3)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(56, 24)
        Me.cmbMoneda.TabIndex = 208
        '
        'lblCodigoCliente
        '
        Me.lblCodigoCliente.BackColor = System.Drawing.Color.Silver
        Me.lblCodigoCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodigoCliente.Location = New System.Drawing.Point(3, 23)
        Me.lblCodigoCliente.Name = "lblCodigoCliente"
        Me.lblCodigoCliente.Size = New System.Drawing.Size(45, 16)
        Me.lblCodigoCliente.TabIndex = 204
        Me.lblCodigoCliente.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Cliente :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(60, 9)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(256, 22)
        Me.txtNombreCliente.TabIndex = 202
        '
        'cmbDocumento
        '
        Me.cmbDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDocumento.FormattingEnabled = True
        Me.cmbDocumento.Location = New System.Drawing.Point(60, 67)
        Me.cmbDocumento.Name = "cmbDocumento"
        Me.cmbDocumento.Size = New System.Drawing.Size(256, 24)
        Me.cmbDocumento.TabIndex = 201
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(60, 37)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(256, 22)
        Me.txtCodigo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 200
        Me.Label2.Text = "Codigo :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRestaurante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmRestaurante"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restaurante"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
