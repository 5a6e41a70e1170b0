<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaXmlCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaXmlCompra))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pictloading = New System.Windows.Forms.PictureBox()
        Me.cmdCabys = New System.Windows.Forms.Button()
        Me.rdbVerFecha = New System.Windows.Forms.RadioButton()
        Me.rdbVerTodos = New System.Windows.Forms.RadioButton()
        Me.btnEliminarXml = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.cmdFacturar = New System.Windows.Forms.Button()
        Me.cmdVerXml = New System.Windows.Forms.Button()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.dvgLista = New System.Windows.Forms.DataGridView()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscarFacturas = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.datInicio = New System.Windows.Forms.DateTimePicker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pictloading, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Lista compras"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.pictloading)
        Me.Panel2.Controls.Add(Me.cmdCabys)
        Me.Panel2.Controls.Add(Me.rdbVerFecha)
        Me.Panel2.Controls.Add(Me.rdbVerTodos)
        Me.Panel2.Controls.Add(Me.btnEliminarXml)
        Me.Panel2.Controls.Add(Me.txtFilter)
        Me.Panel2.Controls.Add(Me.cmdFacturar)
        Me.Panel2.Controls.Add(Me.cmdVerXml)
        Me.Panel2.Controls.Add(Me.lblMensaje)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblCount)
        Me.Panel2.Controls.Add(Me.dvgLista)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmdBuscarFacturas)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.datInicio)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 591)
        Me.Panel2.TabIndex = 8
        '
        'pictloading
        '
        Me.pictloading.Image = CType(resources.GetObject("pictloading.Image"), System.Drawing.Image)
        Me.pictloading.Location = New System.Drawing.Point(387, 232)
        Me.pictloading.Name = "pictloading"
        Me.pictloading.Size = New System.Drawing.Size(205, 142)
        Me.pictloading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictloading.TabIndex = 154
        Me.pictloading.TabStop = False
        Me.pictloading.Visible = False
        '
        'cmdCabys
        '
        Me.cmdCabys.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdCabys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCabys.Image = CType(resources.GetObject("cmdCabys.Image"), System.Drawing.Image)
        Me.cmdCabys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCabys.Location = New System.Drawing.Point(526, 532)
        Me.cmdCabys.Name = "cmdCabys"
        Me.cmdCabys.Size = New System.Drawing.Size(110, 40)
        Me.cmdCabys.TabIndex = 153
        Me.cmdCabys.Text = "Cabys"
        Me.cmdCabys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCabys.UseVisualStyleBackColor = False
        '
        'rdbVerFecha
        '
        Me.rdbVerFecha.AutoSize = True
        Me.rdbVerFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbVerFecha.Location = New System.Drawing.Point(524, 27)
        Me.rdbVerFecha.Name = "rdbVerFecha"
        Me.rdbVerFecha.Size = New System.Drawing.Size(110, 19)
        Me.rdbVerFecha.TabIndex = 151
        Me.rdbVerFecha.Text = "Ver por fecha"
        Me.rdbVerFecha.UseVisualStyleBackColor = True
        '
        'rdbVerTodos
        '
        Me.rdbVerTodos.AutoSize = True
        Me.rdbVerTodos.Checked = True
        Me.rdbVerTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbVerTodos.Location = New System.Drawing.Point(406, 27)
        Me.rdbVerTodos.Name = "rdbVerTodos"
        Me.rdbVerTodos.Size = New System.Drawing.Size(89, 19)
        Me.rdbVerTodos.TabIndex = 150
        Me.rdbVerTodos.TabStop = True
        Me.rdbVerTodos.Text = "Ver Todos"
        Me.rdbVerTodos.UseVisualStyleBackColor = True
        '
        'btnEliminarXml
        '
        Me.btnEliminarXml.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarXml.Image = CType(resources.GetObject("btnEliminarXml.Image"), System.Drawing.Image)
        Me.btnEliminarXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarXml.Location = New System.Drawing.Point(201, 534)
        Me.btnEliminarXml.Name = "btnEliminarXml"
        Me.btnEliminarXml.Size = New System.Drawing.Size(110, 40)
        Me.btnEliminarXml.TabIndex = 149
        Me.btnEliminarXml.Text = "Eliminar"
        Me.btnEliminarXml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminarXml.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.txtFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(703, 27)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(130, 21)
        Me.txtFilter.TabIndex = 130
        Me.txtFilter.Visible = False
        '
        'cmdFacturar
        '
        Me.cmdFacturar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdFacturar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFacturar.Image = CType(resources.GetObject("cmdFacturar.Image"), System.Drawing.Image)
        Me.cmdFacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFacturar.Location = New System.Drawing.Point(363, 534)
        Me.cmdFacturar.Name = "cmdFacturar"
        Me.cmdFacturar.Size = New System.Drawing.Size(110, 40)
        Me.cmdFacturar.TabIndex = 129
        Me.cmdFacturar.Text = "Facturar"
        Me.cmdFacturar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFacturar.UseVisualStyleBackColor = False
        '
        'cmdVerXml
        '
        Me.cmdVerXml.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdVerXml.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVerXml.Image = CType(resources.GetObject("cmdVerXml.Image"), System.Drawing.Image)
        Me.cmdVerXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdVerXml.Location = New System.Drawing.Point(691, 532)
        Me.cmdVerXml.Name = "cmdVerXml"
        Me.cmdVerXml.Size = New System.Drawing.Size(110, 40)
        Me.cmdVerXml.TabIndex = 128
        Me.cmdVerXml.Text = "Ver Xml"
        Me.cmdVerXml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdVerXml.UseVisualStyleBackColor = False
        '
        'lblMensaje
        '
        Me.lblMensaje.BackColor = System.Drawing.SystemColors.Control
        Me.lblMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.ForeColor = System.Drawing.Color.Red
        Me.lblMensaje.Location = New System.Drawing.Point(220, 27)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(180, 25)
        Me.lblMensaje.TabIndex = 127
        Me.lblMensaje.Text = "Seleccione factura :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 546)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Total :"
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(82, 549)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(113, 13)
        Me.lblCount.TabIndex = 114
        '
        'dvgLista
        '
        Me.dvgLista.AllowUserToAddRows = False
        Me.dvgLista.AllowUserToDeleteRows = False
        Me.dvgLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgLista.Location = New System.Drawing.Point(9, 63)
        Me.dvgLista.Name = "dvgLista"
        Me.dvgLista.ReadOnly = True
        Me.dvgLista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgLista.Size = New System.Drawing.Size(963, 454)
        Me.dvgLista.TabIndex = 113
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.Location = New System.Drawing.Point(862, 532)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(110, 40)
        Me.cmdSalir.TabIndex = 111
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Fecha :"
        '
        'cmdBuscarFacturas
        '
        Me.cmdBuscarFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFacturas.Image = CType(resources.GetObject("cmdBuscarFacturas.Image"), System.Drawing.Image)
        Me.cmdBuscarFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscarFacturas.Location = New System.Drawing.Point(839, 17)
        Me.cmdBuscarFacturas.Name = "cmdBuscarFacturas"
        Me.cmdBuscarFacturas.Size = New System.Drawing.Size(110, 40)
        Me.cmdBuscarFacturas.TabIndex = 109
        Me.cmdBuscarFacturas.Text = "FILTRAR"
        Me.cmdBuscarFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarFacturas.UseVisualStyleBackColor = True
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
        'datInicio
        '
        Me.datInicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datInicio.Location = New System.Drawing.Point(78, 27)
        Me.datInicio.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.datInicio.Name = "datInicio"
        Me.datInicio.Size = New System.Drawing.Size(115, 22)
        Me.datInicio.TabIndex = 106
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'frmListaXmlCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListaXmlCompra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista Xml Compra"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pictloading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvgLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents pictloading As PictureBox
    Friend WithEvents cmdCabys As Button
    Friend WithEvents rdbVerFecha As RadioButton
    Friend WithEvents rdbVerTodos As RadioButton
    Friend WithEvents btnEliminarXml As Button
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents cmdFacturar As Button
    Private WithEvents cmdVerXml As Button
    Friend WithEvents lblMensaje As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblCount As Label
    Friend WithEvents dvgLista As DataGridView
    Friend WithEvents cmdSalir As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdBuscarFacturas As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents datInicio As DateTimePicker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
End Class
