<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRegistroProductos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistroProductos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPorcentajeCabys = New System.Windows.Forms.TextBox()
        Me.btnVerificarSecuencia = New System.Windows.Forms.Button()
        Me.btnCodigoProducto = New System.Windows.Forms.Button()
        Me.btnCodigoImpuesto = New System.Windows.Forms.Button()
        Me.btnCodigoTarifa = New System.Windows.Forms.Button()
        Me.btnBuscarCabys = New System.Windows.Forms.Button()
        Me.txtFormaFarmaceutica = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtRegistroMedicamento = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnPlus = New System.Windows.Forms.Button()
        Me.btnCodigosProveedor = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPeso = New System.Windows.Forms.TextBox()
        Me.btnBuscarCategoria = New System.Windows.Forms.Button()
        Me.chkActivo = New System.Windows.Forms.CheckBox()
        Me.chkVender = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMaximo = New System.Windows.Forms.TextBox()
        Me.txtPrecio3 = New System.Windows.Forms.TextBox()
        Me.txtPrecio2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtUtilidad3 = New System.Windows.Forms.TextBox()
        Me.txtUtilidad2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFoto = New System.Windows.Forms.TextBox()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.chkVerificar = New System.Windows.Forms.CheckBox()
        Me.txtTarifa = New System.Windows.Forms.TextBox()
        Me.txtIdCategoria = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCodigoPs = New System.Windows.Forms.TextBox()
        Me.txtCodigoImpuesto = New System.Windows.Forms.TextBox()
        Me.txtCodigoTarifa = New System.Windows.Forms.TextBox()
        Me.btnBuscarArticulo = New System.Windows.Forms.Button()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMinimo = New System.Windows.Forms.TextBox()
        Me.txtExistencia = New System.Windows.Forms.TextBox()
        Me.txtIdProveedor = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPVP = New System.Windows.Forms.TextBox()
        Me.txtPrecio1 = New System.Windows.Forms.TextBox()
        Me.txtUtilidad1 = New System.Windows.Forms.TextBox()
        Me.txtCosto = New System.Windows.Forms.TextBox()
        Me.txtCabys = New System.Windows.Forms.TextBox()
        Me.txtDetalle = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.cmbUnid = New System.Windows.Forms.ComboBox()
        Me.cmbImpuestos = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 100)
        Me.Panel1.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(47, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 26)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Registro de productos"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.txtPorcentajeCabys)
        Me.Panel3.Controls.Add(Me.btnVerificarSecuencia)
        Me.Panel3.Controls.Add(Me.btnCodigoProducto)
        Me.Panel3.Controls.Add(Me.btnCodigoImpuesto)
        Me.Panel3.Controls.Add(Me.btnCodigoTarifa)
        Me.Panel3.Controls.Add(Me.btnBuscarCabys)
        Me.Panel3.Controls.Add(Me.txtFormaFarmaceutica)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtRegistroMedicamento)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.btnPlus)
        Me.Panel3.Controls.Add(Me.btnCodigosProveedor)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.txtPeso)
        Me.Panel3.Controls.Add(Me.btnBuscarCategoria)
        Me.Panel3.Controls.Add(Me.chkActivo)
        Me.Panel3.Controls.Add(Me.chkVender)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.txtDescuento)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.txtMaximo)
        Me.Panel3.Controls.Add(Me.txtPrecio3)
        Me.Panel3.Controls.Add(Me.txtPrecio2)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.txtUtilidad3)
        Me.Panel3.Controls.Add(Me.txtUtilidad2)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtFoto)
        Me.Panel3.Controls.Add(Me.btnSalir)
        Me.Panel3.Controls.Add(Me.btnEditar)
        Me.Panel3.Controls.Add(Me.btnSeleccionar)
        Me.Panel3.Controls.Add(Me.PicFoto)
        Me.Panel3.Controls.Add(Me.btnBorrar)
        Me.Panel3.Controls.Add(Me.btnGuardar)
        Me.Panel3.Controls.Add(Me.btnNuevo)
        Me.Panel3.Controls.Add(Me.chkVerificar)
        Me.Panel3.Controls.Add(Me.txtTarifa)
        Me.Panel3.Controls.Add(Me.txtIdCategoria)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtCodigoPs)
        Me.Panel3.Controls.Add(Me.txtCodigoImpuesto)
        Me.Panel3.Controls.Add(Me.txtCodigoTarifa)
        Me.Panel3.Controls.Add(Me.btnBuscarArticulo)
        Me.Panel3.Controls.Add(Me.btnBuscarProveedor)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.txtMinimo)
        Me.Panel3.Controls.Add(Me.txtExistencia)
        Me.Panel3.Controls.Add(Me.txtIdProveedor)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtPVP)
        Me.Panel3.Controls.Add(Me.txtPrecio1)
        Me.Panel3.Controls.Add(Me.txtUtilidad1)
        Me.Panel3.Controls.Add(Me.txtCosto)
        Me.Panel3.Controls.Add(Me.txtCabys)
        Me.Panel3.Controls.Add(Me.txtDetalle)
        Me.Panel3.Controls.Add(Me.txtCodigo)
        Me.Panel3.Controls.Add(Me.cmbUnid)
        Me.Panel3.Controls.Add(Me.cmbImpuestos)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 100)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(984, 561)
        Me.Panel3.TabIndex = 29
        '
        'txtPorcentajeCabys
        '
        Me.txtPorcentajeCabys.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcentajeCabys.Location = New System.Drawing.Point(429, 77)
        Me.txtPorcentajeCabys.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPorcentajeCabys.MaxLength = 4
        Me.txtPorcentajeCabys.Name = "txtPorcentajeCabys"
        Me.txtPorcentajeCabys.ReadOnly = True
        Me.txtPorcentajeCabys.Size = New System.Drawing.Size(32, 23)
        Me.txtPorcentajeCabys.TabIndex = 236
        '
        'btnVerificarSecuencia
        '
        Me.btnVerificarSecuencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerificarSecuencia.Location = New System.Drawing.Point(429, 23)
        Me.btnVerificarSecuencia.Margin = New System.Windows.Forms.Padding(2)
        Me.btnVerificarSecuencia.Name = "btnVerificarSecuencia"
        Me.btnVerificarSecuencia.Size = New System.Drawing.Size(32, 25)
        Me.btnVerificarSecuencia.TabIndex = 235
        Me.btnVerificarSecuencia.Text = "?"
        Me.btnVerificarSecuencia.UseVisualStyleBackColor = True
        '
        'btnCodigoProducto
        '
        Me.btnCodigoProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigoProducto.Location = New System.Drawing.Point(310, 441)
        Me.btnCodigoProducto.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCodigoProducto.Name = "btnCodigoProducto"
        Me.btnCodigoProducto.Size = New System.Drawing.Size(140, 25)
        Me.btnCodigoProducto.TabIndex = 234
        Me.btnCodigoProducto.Text = "Lista P/s"
        Me.btnCodigoProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodigoProducto.UseVisualStyleBackColor = True
        '
        'btnCodigoImpuesto
        '
        Me.btnCodigoImpuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigoImpuesto.Location = New System.Drawing.Point(310, 413)
        Me.btnCodigoImpuesto.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCodigoImpuesto.Name = "btnCodigoImpuesto"
        Me.btnCodigoImpuesto.Size = New System.Drawing.Size(140, 25)
        Me.btnCodigoImpuesto.TabIndex = 233
        Me.btnCodigoImpuesto.Text = "Lista Impuestos"
        Me.btnCodigoImpuesto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodigoImpuesto.UseVisualStyleBackColor = True
        '
        'btnCodigoTarifa
        '
        Me.btnCodigoTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigoTarifa.Location = New System.Drawing.Point(310, 385)
        Me.btnCodigoTarifa.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCodigoTarifa.Name = "btnCodigoTarifa"
        Me.btnCodigoTarifa.Size = New System.Drawing.Size(140, 25)
        Me.btnCodigoTarifa.TabIndex = 232
        Me.btnCodigoTarifa.Text = "Lista Tarifas"
        Me.btnCodigoTarifa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodigoTarifa.UseVisualStyleBackColor = True
        '
        'btnBuscarCabys
        '
        Me.btnBuscarCabys.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCabys.Location = New System.Drawing.Point(465, 75)
        Me.btnBuscarCabys.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBuscarCabys.Name = "btnBuscarCabys"
        Me.btnBuscarCabys.Size = New System.Drawing.Size(140, 25)
        Me.btnBuscarCabys.TabIndex = 231
        Me.btnBuscarCabys.Text = "Lista Cabys"
        Me.btnBuscarCabys.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCabys.UseVisualStyleBackColor = True
        '
        'txtFormaFarmaceutica
        '
        Me.txtFormaFarmaceutica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFormaFarmaceutica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFormaFarmaceutica.Location = New System.Drawing.Point(744, 446)
        Me.txtFormaFarmaceutica.MaxLength = 3
        Me.txtFormaFarmaceutica.Name = "txtFormaFarmaceutica"
        Me.txtFormaFarmaceutica.Size = New System.Drawing.Size(218, 22)
        Me.txtFormaFarmaceutica.TabIndex = 230
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(739, 424)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(162, 16)
        Me.Label26.TabIndex = 229
        Me.Label26.Text = "Forma Farmaceutica. :"
        '
        'txtRegistroMedicamento
        '
        Me.txtRegistroMedicamento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegistroMedicamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRegistroMedicamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistroMedicamento.Location = New System.Drawing.Point(742, 397)
        Me.txtRegistroMedicamento.MaxLength = 100
        Me.txtRegistroMedicamento.Name = "txtRegistroMedicamento"
        Me.txtRegistroMedicamento.Size = New System.Drawing.Size(220, 22)
        Me.txtRegistroMedicamento.TabIndex = 228
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(739, 378)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(142, 16)
        Me.Label25.TabIndex = 227
        Me.Label25.Text = "Reg.Medicamento :"
        '
        'btnPlus
        '
        Me.btnPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlus.Location = New System.Drawing.Point(742, 326)
        Me.btnPlus.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPlus.Name = "btnPlus"
        Me.btnPlus.Size = New System.Drawing.Size(220, 25)
        Me.btnPlus.TabIndex = 226
        Me.btnPlus.Text = "Registro de Plus"
        Me.btnPlus.UseVisualStyleBackColor = True
        '
        'btnCodigosProveedor
        '
        Me.btnCodigosProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigosProveedor.Location = New System.Drawing.Point(742, 278)
        Me.btnCodigosProveedor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCodigosProveedor.Name = "btnCodigosProveedor"
        Me.btnCodigosProveedor.Size = New System.Drawing.Size(220, 25)
        Me.btnCodigosProveedor.TabIndex = 225
        Me.btnCodigosProveedor.Text = "Codigos de Proveedor"
        Me.btnCodigosProveedor.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(427, 278)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 18)
        Me.Label24.TabIndex = 224
        Me.Label24.Text = "Peso :"
        '
        'txtPeso
        '
        Me.txtPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeso.Location = New System.Drawing.Point(545, 272)
        Me.txtPeso.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(74, 24)
        Me.txtPeso.TabIndex = 22
        Me.txtPeso.Text = "0.00"
        Me.txtPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBuscarCategoria
        '
        Me.btnBuscarCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCategoria.Location = New System.Drawing.Point(310, 358)
        Me.btnBuscarCategoria.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBuscarCategoria.Name = "btnBuscarCategoria"
        Me.btnBuscarCategoria.Size = New System.Drawing.Size(140, 23)
        Me.btnBuscarCategoria.TabIndex = 222
        Me.btnBuscarCategoria.Text = "Lista Categorias"
        Me.btnBuscarCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCategoria.UseVisualStyleBackColor = True
        '
        'chkActivo
        '
        Me.chkActivo.AutoSize = True
        Me.chkActivo.Checked = True
        Me.chkActivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActivo.Location = New System.Drawing.Point(471, 334)
        Me.chkActivo.Name = "chkActivo"
        Me.chkActivo.Size = New System.Drawing.Size(110, 20)
        Me.chkActivo.TabIndex = 221
        Me.chkActivo.Text = "Estado Activo"
        Me.chkActivo.UseVisualStyleBackColor = True
        '
        'chkVender
        '
        Me.chkVender.AutoSize = True
        Me.chkVender.Checked = True
        Me.chkVender.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVender.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVender.Location = New System.Drawing.Point(471, 309)
        Me.chkVender.Name = "chkVender"
        Me.chkVender.Size = New System.Drawing.Size(161, 20)
        Me.chkVender.TabIndex = 220
        Me.chkVender.Text = "Vender sin Existencia :"
        Me.chkVender.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(427, 216)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 18)
        Me.Label23.TabIndex = 219
        Me.Label23.Text = "Desc% :"
        '
        'txtDescuento
        '
        Me.txtDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento.Location = New System.Drawing.Point(545, 213)
        Me.txtDescuento.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(74, 24)
        Me.txtDescuento.TabIndex = 20
        Me.txtDescuento.Text = "0.00"
        Me.txtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(427, 188)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 18)
        Me.Label22.TabIndex = 217
        Me.Label22.Text = "Maximo:"
        '
        'txtMaximo
        '
        Me.txtMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaximo.Location = New System.Drawing.Point(545, 185)
        Me.txtMaximo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMaximo.Name = "txtMaximo"
        Me.txtMaximo.Size = New System.Drawing.Size(74, 24)
        Me.txtMaximo.TabIndex = 19
        Me.txtMaximo.Text = "0.00"
        Me.txtMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrecio3
        '
        Me.txtPrecio3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio3.Location = New System.Drawing.Point(281, 296)
        Me.txtPrecio3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecio3.Name = "txtPrecio3"
        Me.txtPrecio3.ReadOnly = True
        Me.txtPrecio3.Size = New System.Drawing.Size(104, 24)
        Me.txtPrecio3.TabIndex = 10
        Me.txtPrecio3.Text = "0.00"
        Me.txtPrecio3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrecio2
        '
        Me.txtPrecio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio2.Location = New System.Drawing.Point(281, 268)
        Me.txtPrecio2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecio2.Name = "txtPrecio2"
        Me.txtPrecio2.ReadOnly = True
        Me.txtPrecio2.Size = New System.Drawing.Size(104, 24)
        Me.txtPrecio2.TabIndex = 9
        Me.txtPrecio2.Text = "0.00"
        Me.txtPrecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(26, 299)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 18)
        Me.Label21.TabIndex = 213
        Me.Label21.Text = "Precio 3 :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(27, 271)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 18)
        Me.Label20.TabIndex = 212
        Me.Label20.Text = "Precio 2 :"
        '
        'txtUtilidad3
        '
        Me.txtUtilidad3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtilidad3.Location = New System.Drawing.Point(281, 185)
        Me.txtUtilidad3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUtilidad3.Name = "txtUtilidad3"
        Me.txtUtilidad3.Size = New System.Drawing.Size(104, 24)
        Me.txtUtilidad3.TabIndex = 6
        Me.txtUtilidad3.Text = "0.00"
        Me.txtUtilidad3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUtilidad2
        '
        Me.txtUtilidad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtilidad2.Location = New System.Drawing.Point(280, 157)
        Me.txtUtilidad2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUtilidad2.Name = "txtUtilidad2"
        Me.txtUtilidad2.Size = New System.Drawing.Size(104, 24)
        Me.txtUtilidad2.TabIndex = 5
        Me.txtUtilidad2.Text = "0.00"
        Me.txtUtilidad2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(30, 188)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 18)
        Me.Label19.TabIndex = 209
        Me.Label19.Text = "Utilidad 3 :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(30, 164)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 18)
        Me.Label16.TabIndex = 208
        Me.Label16.Text = "Utilidad 2 :"
        '
        'txtFoto
        '
        Me.txtFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFoto.Location = New System.Drawing.Point(742, 247)
        Me.txtFoto.MaxLength = 13
        Me.txtFoto.Name = "txtFoto"
        Me.txtFoto.Size = New System.Drawing.Size(220, 22)
        Me.txtFoto.TabIndex = 23
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(589, 504)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(112, 45)
        Me.btnSalir.TabIndex = 28
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnEditar
        '
        Me.btnEditar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditar.Image = CType(resources.GetObject("btnEditar.Image"), System.Drawing.Image)
        Me.btnEditar.Location = New System.Drawing.Point(354, 504)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(112, 45)
        Me.btnEditar.TabIndex = 26
        Me.btnEditar.Text = "Editar"
        Me.btnEditar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Image = CType(resources.GetObject("btnSeleccionar.Image"), System.Drawing.Image)
        Me.btnSeleccionar.Location = New System.Drawing.Point(760, 206)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(189, 31)
        Me.btnSeleccionar.TabIndex = 33
        Me.btnSeleccionar.Text = "Seleccionar"
        Me.btnSeleccionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'PicFoto
        '
        Me.PicFoto.Image = CType(resources.GetObject("PicFoto.Image"), System.Drawing.Image)
        Me.PicFoto.Location = New System.Drawing.Point(773, 55)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(189, 145)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFoto.TabIndex = 203
        Me.PicFoto.TabStop = False
        '
        'btnBorrar
        '
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Image = CType(resources.GetObject("btnBorrar.Image"), System.Drawing.Image)
        Me.btnBorrar.Location = New System.Drawing.Point(471, 504)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(112, 45)
        Me.btnBorrar.TabIndex = 27
        Me.btnBorrar.Text = "Borrar"
        Me.btnBorrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.Location = New System.Drawing.Point(236, 504)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(112, 45)
        Me.btnGuardar.TabIndex = 25
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Image = CType(resources.GetObject("btnNuevo.Image"), System.Drawing.Image)
        Me.btnNuevo.Location = New System.Drawing.Point(118, 504)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(112, 45)
        Me.btnNuevo.TabIndex = 24
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'chkVerificar
        '
        Me.chkVerificar.AutoSize = True
        Me.chkVerificar.Checked = True
        Me.chkVerificar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVerificar.Location = New System.Drawing.Point(471, 362)
        Me.chkVerificar.Name = "chkVerificar"
        Me.chkVerificar.Size = New System.Drawing.Size(114, 20)
        Me.chkVerificar.TabIndex = 37
        Me.chkVerificar.Text = "Verificar Tarifa"
        Me.chkVerificar.UseVisualStyleBackColor = True
        '
        'txtTarifa
        '
        Me.txtTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarifa.Location = New System.Drawing.Point(280, 213)
        Me.txtTarifa.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTarifa.MaxLength = 2
        Me.txtTarifa.Name = "txtTarifa"
        Me.txtTarifa.ReadOnly = True
        Me.txtTarifa.Size = New System.Drawing.Size(40, 23)
        Me.txtTarifa.TabIndex = 7
        '
        'txtIdCategoria
        '
        Me.txtIdCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdCategoria.Location = New System.Drawing.Point(280, 358)
        Me.txtIdCategoria.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIdCategoria.MaxLength = 4
        Me.txtIdCategoria.Name = "txtIdCategoria"
        Me.txtIdCategoria.ReadOnly = True
        Me.txtIdCategoria.Size = New System.Drawing.Size(26, 23)
        Me.txtIdCategoria.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(29, 364)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 18)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Categoria :"
        '
        'txtCodigoPs
        '
        Me.txtCodigoPs.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPs.Location = New System.Drawing.Point(280, 443)
        Me.txtCodigoPs.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigoPs.MaxLength = 2
        Me.txtCodigoPs.Name = "txtCodigoPs"
        Me.txtCodigoPs.ReadOnly = True
        Me.txtCodigoPs.Size = New System.Drawing.Size(26, 23)
        Me.txtCodigoPs.TabIndex = 15
        '
        'txtCodigoImpuesto
        '
        Me.txtCodigoImpuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoImpuesto.Location = New System.Drawing.Point(280, 415)
        Me.txtCodigoImpuesto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigoImpuesto.MaxLength = 2
        Me.txtCodigoImpuesto.Name = "txtCodigoImpuesto"
        Me.txtCodigoImpuesto.ReadOnly = True
        Me.txtCodigoImpuesto.Size = New System.Drawing.Size(26, 23)
        Me.txtCodigoImpuesto.TabIndex = 14
        '
        'txtCodigoTarifa
        '
        Me.txtCodigoTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoTarifa.Location = New System.Drawing.Point(280, 387)
        Me.txtCodigoTarifa.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigoTarifa.MaxLength = 2
        Me.txtCodigoTarifa.Name = "txtCodigoTarifa"
        Me.txtCodigoTarifa.ReadOnly = True
        Me.txtCodigoTarifa.Size = New System.Drawing.Size(26, 23)
        Me.txtCodigoTarifa.TabIndex = 13
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarArticulo.Location = New System.Drawing.Point(465, 23)
        Me.btnBuscarArticulo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Size = New System.Drawing.Size(140, 25)
        Me.btnBuscarArticulo.TabIndex = 31
        Me.btnBuscarArticulo.Text = "Lista Productos"
        Me.btnBuscarArticulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarArticulo.UseVisualStyleBackColor = True
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(623, 105)
        Me.btnBuscarProveedor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(140, 25)
        Me.btnBuscarProveedor.TabIndex = 32
        Me.btnBuscarProveedor.Text = "Lista Provedores"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(427, 160)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 18)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Minimo :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(427, 133)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 18)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Existencia :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(427, 106)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 18)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Proveedor :"
        '
        'txtMinimo
        '
        Me.txtMinimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinimo.Location = New System.Drawing.Point(545, 157)
        Me.txtMinimo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMinimo.Name = "txtMinimo"
        Me.txtMinimo.Size = New System.Drawing.Size(74, 24)
        Me.txtMinimo.TabIndex = 18
        Me.txtMinimo.Text = "0.00"
        Me.txtMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExistencia
        '
        Me.txtExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExistencia.Location = New System.Drawing.Point(545, 130)
        Me.txtExistencia.Margin = New System.Windows.Forms.Padding(2)
        Me.txtExistencia.Name = "txtExistencia"
        Me.txtExistencia.ReadOnly = True
        Me.txtExistencia.Size = New System.Drawing.Size(74, 24)
        Me.txtExistencia.TabIndex = 17
        Me.txtExistencia.Text = "0.00"
        Me.txtExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIdProveedor
        '
        Me.txtIdProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdProveedor.Location = New System.Drawing.Point(545, 105)
        Me.txtIdProveedor.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIdProveedor.Name = "txtIdProveedor"
        Me.txtIdProveedor.ReadOnly = True
        Me.txtIdProveedor.Size = New System.Drawing.Size(74, 24)
        Me.txtIdProveedor.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(427, 249)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 18)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Se vende por :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(29, 446)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(198, 18)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Código de producto/servicio:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(29, 418)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 18)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Código del Impuesto :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(29, 390)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 18)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Codigo Tarifa :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 336)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 18)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Precio PVP :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 244)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 18)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Precio 1 :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 211)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 18)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Impuesto % :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 136)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 18)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Utilidad 1 :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 109)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 18)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Precio Costo :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 82)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Codigo Cabys :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 56)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 18)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Descripcion :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(30, 26)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 18)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Codigo Barras :"
        '
        'txtPVP
        '
        Me.txtPVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPVP.Location = New System.Drawing.Point(281, 330)
        Me.txtPVP.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPVP.Name = "txtPVP"
        Me.txtPVP.ReadOnly = True
        Me.txtPVP.Size = New System.Drawing.Size(104, 24)
        Me.txtPVP.TabIndex = 11
        Me.txtPVP.Text = "0.00"
        Me.txtPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrecio1
        '
        Me.txtPrecio1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio1.Location = New System.Drawing.Point(280, 241)
        Me.txtPrecio1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrecio1.Name = "txtPrecio1"
        Me.txtPrecio1.ReadOnly = True
        Me.txtPrecio1.Size = New System.Drawing.Size(104, 24)
        Me.txtPrecio1.TabIndex = 8
        Me.txtPrecio1.Text = "0.00"
        Me.txtPrecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUtilidad1
        '
        Me.txtUtilidad1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtilidad1.Location = New System.Drawing.Point(281, 130)
        Me.txtUtilidad1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUtilidad1.Name = "txtUtilidad1"
        Me.txtUtilidad1.Size = New System.Drawing.Size(104, 24)
        Me.txtUtilidad1.TabIndex = 4
        Me.txtUtilidad1.Text = "0.00"
        Me.txtUtilidad1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosto
        '
        Me.txtCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosto.Location = New System.Drawing.Point(281, 104)
        Me.txtCosto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCosto.Name = "txtCosto"
        Me.txtCosto.Size = New System.Drawing.Size(104, 24)
        Me.txtCosto.TabIndex = 3
        Me.txtCosto.Text = "0.00"
        Me.txtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCabys
        '
        Me.txtCabys.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCabys.Location = New System.Drawing.Point(281, 77)
        Me.txtCabys.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCabys.MaxLength = 20
        Me.txtCabys.Name = "txtCabys"
        Me.txtCabys.Size = New System.Drawing.Size(144, 24)
        Me.txtCabys.TabIndex = 2
        '
        'txtDetalle
        '
        Me.txtDetalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalle.Location = New System.Drawing.Point(281, 49)
        Me.txtDetalle.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDetalle.MaxLength = 40
        Me.txtDetalle.Name = "txtDetalle"
        Me.txtDetalle.Size = New System.Drawing.Size(482, 24)
        Me.txtDetalle.TabIndex = 1
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(280, 23)
        Me.txtCodigo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(145, 24)
        Me.txtCodigo.TabIndex = 0
        '
        'cmbUnid
        '
        Me.cmbUnid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnid.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnid.FormattingEnabled = True
        Me.cmbUnid.Location = New System.Drawing.Point(545, 242)
        Me.cmbUnid.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUnid.Name = "cmbUnid"
        Me.cmbUnid.Size = New System.Drawing.Size(74, 26)
        Me.cmbUnid.TabIndex = 21
        '
        'cmbImpuestos
        '
        Me.cmbImpuestos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpuestos.FormattingEnabled = True
        Me.cmbImpuestos.Location = New System.Drawing.Point(324, 212)
        Me.cmbImpuestos.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbImpuestos.Name = "cmbImpuestos"
        Me.cmbImpuestos.Size = New System.Drawing.Size(61, 26)
        Me.cmbImpuestos.TabIndex = 47
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'frmRegistroProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistroProductos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro Productos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnBuscarCategoria As Button
    Friend WithEvents chkActivo As CheckBox
    Friend WithEvents chkVender As CheckBox
    Friend WithEvents Label23 As Label
    Friend WithEvents txtDescuento As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtMaximo As TextBox
    Friend WithEvents txtPrecio3 As TextBox
    Friend WithEvents txtPrecio2 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtUtilidad3 As TextBox
    Friend WithEvents txtUtilidad2 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtFoto As TextBox
    Friend WithEvents btnSalir As Button
    Friend WithEvents btnEditar As Button
    Friend WithEvents btnSeleccionar As Button
    Friend WithEvents PicFoto As PictureBox
    Friend WithEvents btnBorrar As Button
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents chkVerificar As CheckBox
    Friend WithEvents txtTarifa As TextBox
    Friend WithEvents txtIdCategoria As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtCodigoPs As TextBox
    Friend WithEvents txtCodigoImpuesto As TextBox
    Friend WithEvents txtCodigoTarifa As TextBox
    Friend WithEvents btnBuscarArticulo As Button
    Friend WithEvents btnBuscarProveedor As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtMinimo As TextBox
    Friend WithEvents txtExistencia As TextBox
    Friend WithEvents txtIdProveedor As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtPVP As TextBox
    Friend WithEvents txtPrecio1 As TextBox
    Friend WithEvents txtUtilidad1 As TextBox
    Friend WithEvents txtCosto As TextBox
    Friend WithEvents txtCabys As TextBox
    Friend WithEvents txtDetalle As TextBox
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents cmbUnid As ComboBox
    Friend WithEvents cmbImpuestos As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtPeso As TextBox
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents btnCodigosProveedor As Button
    Friend WithEvents btnPlus As Button
    Friend WithEvents txtFormaFarmaceutica As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtRegistroMedicamento As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents btnBuscarCabys As Button
    Friend WithEvents btnCodigoProducto As Button
    Friend WithEvents btnCodigoImpuesto As Button
    Friend WithEvents btnCodigoTarifa As Button
    Friend WithEvents btnVerificarSecuencia As Button
    Friend WithEvents txtPorcentajeCabys As System.Windows.Forms.TextBox
End Class
