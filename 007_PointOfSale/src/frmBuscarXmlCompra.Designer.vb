<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarXmlCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarXmlCompra))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblCodigoProveedor = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNombreDocumento = New System.Windows.Forms.Label()
        Me.txtTotalDescuento = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.Label()
        Me.txtImpuesto = New System.Windows.Forms.Label()
        Me.txtGravado = New System.Windows.Forms.Label()
        Me.txtExento = New System.Windows.Forms.Label()
        Me.dvgLista = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNombreProveedor = New System.Windows.Forms.Label()
        Me.lblClave = New System.Windows.Forms.Label()
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCabys = New System.Windows.Forms.Button()
        Me.btnEliminarXml = New System.Windows.Forms.Button()
        Me.cmdFacturar = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.btnBuscarXML = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dvgLista, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Buscar XML"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lblCodigoProveedor)
        Me.Panel2.Controls.Add(Me.lblVersion)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblNombreDocumento)
        Me.Panel2.Controls.Add(Me.txtTotalDescuento)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtSubTotal)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Controls.Add(Me.txtImpuesto)
        Me.Panel2.Controls.Add(Me.txtGravado)
        Me.Panel2.Controls.Add(Me.txtExento)
        Me.Panel2.Controls.Add(Me.dvgLista)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblNombreProveedor)
        Me.Panel2.Controls.Add(Me.lblClave)
        Me.Panel2.Controls.Add(Me.lblArchivo)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmdCabys)
        Me.Panel2.Controls.Add(Me.btnEliminarXml)
        Me.Panel2.Controls.Add(Me.cmdFacturar)
        Me.Panel2.Controls.Add(Me.lblCount)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.btnBuscarXML)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 591)
        Me.Panel2.TabIndex = 9
        '
        'lblCodigoProveedor
        '
        Me.lblCodigoProveedor.AutoSize = True
        Me.lblCodigoProveedor.Location = New System.Drawing.Point(685, 25)
        Me.lblCodigoProveedor.Name = "lblCodigoProveedor"
        Me.lblCodigoProveedor.Size = New System.Drawing.Size(52, 15)
        Me.lblCodigoProveedor.TabIndex = 196
        Me.lblCodigoProveedor.Text = "Label11"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Red
        Me.lblVersion.Location = New System.Drawing.Point(686, 47)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(55, 16)
        Me.lblVersion.TabIndex = 195
        Me.lblVersion.Text = "Label4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(631, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 179
        Me.Label6.Text = "Doc :"
        '
        'lblNombreDocumento
        '
        Me.lblNombreDocumento.BackColor = System.Drawing.Color.White
        Me.lblNombreDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombreDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreDocumento.ForeColor = System.Drawing.Color.Red
        Me.lblNombreDocumento.Location = New System.Drawing.Point(689, 69)
        Me.lblNombreDocumento.Name = "lblNombreDocumento"
        Me.lblNombreDocumento.Size = New System.Drawing.Size(283, 20)
        Me.lblNombreDocumento.TabIndex = 178
        '
        'txtTotalDescuento
        '
        Me.txtTotalDescuento.BackColor = System.Drawing.Color.White
        Me.txtTotalDescuento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDescuento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDescuento.Location = New System.Drawing.Point(839, 439)
        Me.txtTotalDescuento.Name = "txtTotalDescuento"
        Me.txtTotalDescuento.Size = New System.Drawing.Size(133, 20)
        Me.txtTotalDescuento.TabIndex = 177
        Me.txtTotalDescuento.Text = "0.000"
        Me.txtTotalDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(759, 444)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 15)
        Me.Label14.TabIndex = 176
        Me.Label14.Text = "Desct"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(759, 421)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 15)
        Me.Label15.TabIndex = 175
        Me.Label15.Text = "Sub.Total"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.Color.White
        Me.txtSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(839, 416)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(133, 20)
        Me.txtSubTotal.TabIndex = 174
        Me.txtSubTotal.Text = "0.000"
        Me.txtSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(701, 546)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 31)
        Me.Label16.TabIndex = 173
        Me.Label16.Text = "Total"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(759, 510)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 15)
        Me.Label17.TabIndex = 172
        Me.Label17.Text = "Impuesto"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(759, 489)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 15)
        Me.Label18.TabIndex = 171
        Me.Label18.Text = "Gravado"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(759, 467)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 15)
        Me.Label19.TabIndex = 170
        Me.Label19.Text = "Exento"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Red
        Me.txtTotal.Location = New System.Drawing.Point(788, 533)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(184, 44)
        Me.txtTotal.TabIndex = 168
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImpuesto
        '
        Me.txtImpuesto.BackColor = System.Drawing.Color.White
        Me.txtImpuesto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImpuesto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpuesto.Location = New System.Drawing.Point(839, 508)
        Me.txtImpuesto.Name = "txtImpuesto"
        Me.txtImpuesto.Size = New System.Drawing.Size(133, 20)
        Me.txtImpuesto.TabIndex = 167
        Me.txtImpuesto.Text = "0.000"
        Me.txtImpuesto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGravado
        '
        Me.txtGravado.BackColor = System.Drawing.Color.White
        Me.txtGravado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGravado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGravado.Location = New System.Drawing.Point(839, 485)
        Me.txtGravado.Name = "txtGravado"
        Me.txtGravado.Size = New System.Drawing.Size(133, 20)
        Me.txtGravado.TabIndex = 166
        Me.txtGravado.Text = "0.000"
        Me.txtGravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtExento
        '
        Me.txtExento.BackColor = System.Drawing.Color.White
        Me.txtExento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExento.Location = New System.Drawing.Point(839, 462)
        Me.txtExento.Name = "txtExento"
        Me.txtExento.Size = New System.Drawing.Size(133, 20)
        Me.txtExento.TabIndex = 169
        Me.txtExento.Text = "0.000"
        Me.txtExento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dvgLista
        '
        Me.dvgLista.AllowUserToAddRows = False
        Me.dvgLista.AllowUserToDeleteRows = False
        Me.dvgLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgLista.Location = New System.Drawing.Point(8, 92)
        Me.dvgLista.Name = "dvgLista"
        Me.dvgLista.ReadOnly = True
        Me.dvgLista.Size = New System.Drawing.Size(964, 298)
        Me.dvgLista.TabIndex = 160
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 16)
        Me.Label9.TabIndex = 159
        Me.Label9.Text = "Clave :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 158
        Me.Label5.Text = "Proveedor :"
        '
        'lblNombreProveedor
        '
        Me.lblNombreProveedor.BackColor = System.Drawing.Color.White
        Me.lblNombreProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombreProveedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreProveedor.Location = New System.Drawing.Point(101, 43)
        Me.lblNombreProveedor.Name = "lblNombreProveedor"
        Me.lblNombreProveedor.Size = New System.Drawing.Size(507, 20)
        Me.lblNombreProveedor.TabIndex = 157
        '
        'lblClave
        '
        Me.lblClave.BackColor = System.Drawing.Color.White
        Me.lblClave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClave.Location = New System.Drawing.Point(101, 69)
        Me.lblClave.Name = "lblClave"
        Me.lblClave.Size = New System.Drawing.Size(507, 20)
        Me.lblClave.TabIndex = 156
        '
        'lblArchivo
        '
        Me.lblArchivo.BackColor = System.Drawing.Color.White
        Me.lblArchivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArchivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArchivo.Location = New System.Drawing.Point(101, 17)
        Me.lblArchivo.Name = "lblArchivo"
        Me.lblArchivo.Size = New System.Drawing.Size(507, 20)
        Me.lblArchivo.TabIndex = 155
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "Archivo :"
        '
        'cmdCabys
        '
        Me.cmdCabys.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdCabys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCabys.Image = CType(resources.GetObject("cmdCabys.Image"), System.Drawing.Image)
        Me.cmdCabys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCabys.Location = New System.Drawing.Point(240, 534)
        Me.cmdCabys.Name = "cmdCabys"
        Me.cmdCabys.Size = New System.Drawing.Size(110, 40)
        Me.cmdCabys.TabIndex = 153
        Me.cmdCabys.Text = "Cabys"
        Me.cmdCabys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCabys.UseVisualStyleBackColor = False
        '
        'btnEliminarXml
        '
        Me.btnEliminarXml.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarXml.Image = CType(resources.GetObject("btnEliminarXml.Image"), System.Drawing.Image)
        Me.btnEliminarXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarXml.Location = New System.Drawing.Point(8, 534)
        Me.btnEliminarXml.Name = "btnEliminarXml"
        Me.btnEliminarXml.Size = New System.Drawing.Size(110, 40)
        Me.btnEliminarXml.TabIndex = 149
        Me.btnEliminarXml.Text = "Eliminar"
        Me.btnEliminarXml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminarXml.UseVisualStyleBackColor = True
        '
        'cmdFacturar
        '
        Me.cmdFacturar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdFacturar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFacturar.Image = CType(resources.GetObject("cmdFacturar.Image"), System.Drawing.Image)
        Me.cmdFacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFacturar.Location = New System.Drawing.Point(124, 533)
        Me.cmdFacturar.Name = "cmdFacturar"
        Me.cmdFacturar.Size = New System.Drawing.Size(110, 40)
        Me.cmdFacturar.TabIndex = 129
        Me.cmdFacturar.Text = "Facturar"
        Me.cmdFacturar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFacturar.UseVisualStyleBackColor = False
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(82, 549)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(113, 13)
        Me.lblCount.TabIndex = 114
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.Location = New System.Drawing.Point(356, 535)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(110, 40)
        Me.cmdSalir.TabIndex = 111
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'btnBuscarXML
        '
        Me.btnBuscarXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarXML.Image = CType(resources.GetObject("btnBuscarXML.Image"), System.Drawing.Image)
        Me.btnBuscarXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarXML.Location = New System.Drawing.Point(862, 17)
        Me.btnBuscarXML.Name = "btnBuscarXML"
        Me.btnBuscarXML.Size = New System.Drawing.Size(110, 40)
        Me.btnBuscarXML.TabIndex = 109
        Me.btnBuscarXML.Text = "FILTRAR"
        Me.btnBuscarXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscarXML.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-92, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "Desde :"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'frmBuscarXmlCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmBuscarXmlCompra"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar Xml Compra"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dvgLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdCabys As Button
    Friend WithEvents btnEliminarXml As Button
    Friend WithEvents cmdFacturar As Button
    Friend WithEvents lblCount As Label
    Friend WithEvents cmdSalir As Button
    Friend WithEvents btnBuscarXML As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblNombreProveedor As Label
    Friend WithEvents lblClave As Label
    Friend WithEvents lblArchivo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dvgLista As DataGridView
    Public WithEvents txtTotalDescuento As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Public WithEvents txtSubTotal As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Public WithEvents txtTotal As Label
    Public WithEvents txtImpuesto As Label
    Public WithEvents txtGravado As Label
    Public WithEvents txtExento As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblNombreDocumento As Label
    Friend WithEvents lblCodigoProveedor As Label
    Friend WithEvents lblVersion As Label
End Class
