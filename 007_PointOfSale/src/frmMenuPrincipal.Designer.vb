<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuPrincipal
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblCajero = New System.Windows.Forms.Label()
        Me.lblTerminal = New System.Windows.Forms.Label()
        Me.flpMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnVentas = New System.Windows.Forms.Button()
        Me.btnAperturaCaja = New System.Windows.Forms.Button()
        Me.btnCierreCaja = New System.Windows.Forms.Button()
        Me.btnReimprimirVenta = New System.Windows.Forms.Button()
        Me.btnCorreosVentas = New System.Windows.Forms.Button()
        Me.btnCompras = New System.Windows.Forms.Button()
        Me.btnReimprimirCompra = New System.Windows.Forms.Button()
        Me.btnInventario = New System.Windows.Forms.Button()
        Me.btnExportarProductos = New System.Windows.Forms.Button()
        Me.btnImportarProductos = New System.Windows.Forms.Button()
        Me.btnReportesInventario = New System.Windows.Forms.Button()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnExportarClientes = New System.Windows.Forms.Button()
        Me.btnImportarClientes = New System.Windows.Forms.Button()
        Me.btnProveedores = New System.Windows.Forms.Button()
        Me.btnExportarProveedores = New System.Windows.Forms.Button()
        Me.btnEstimados = New System.Windows.Forms.Button()
        Me.btnCuentasXcobrar = New System.Windows.Forms.Button()
        Me.btnCuentasXpagar = New System.Windows.Forms.Button()
        Me.btnReportesCompras = New System.Windows.Forms.Button()
        Me.btnReportesVentas = New System.Windows.Forms.Button()
        Me.btnConfiguracion = New System.Windows.Forms.Button()
        Me.btnTerminales = New System.Windows.Forms.Button()
        Me.btnUsuarios = New System.Windows.Forms.Button()
        Me.btnRutas = New System.Windows.Forms.Button()
        Me.btnActividades = New System.Windows.Forms.Button()
        Me.btnRespaldo = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.flpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Controls.Add(Me.lblCajero)
        Me.Panel1.Controls.Add(Me.lblTerminal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(824, 40)
        Me.Panel1.TabIndex = 0
        '
        'lblUsuario
        '
        Me.lblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Location = New System.Drawing.Point(12, 10)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(260, 20)
        Me.lblUsuario.TabIndex = 0
        '
        'lblCajero
        '
        Me.lblCajero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCajero.Location = New System.Drawing.Point(280, 10)
        Me.lblCajero.Name = "lblCajero"
        Me.lblCajero.Size = New System.Drawing.Size(260, 20)
        Me.lblCajero.TabIndex = 1
        '
        'lblTerminal
        '
        Me.lblTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerminal.Location = New System.Drawing.Point(548, 10)
        Me.lblTerminal.Name = "lblTerminal"
        Me.lblTerminal.Size = New System.Drawing.Size(260, 20)
        Me.lblTerminal.TabIndex = 2
        '
        'flpMenu
        '
        Me.flpMenu.AutoScroll = True
        Me.flpMenu.Controls.Add(Me.btnVentas)
        Me.flpMenu.Controls.Add(Me.btnAperturaCaja)
        Me.flpMenu.Controls.Add(Me.btnCierreCaja)
        Me.flpMenu.Controls.Add(Me.btnReimprimirVenta)
        Me.flpMenu.Controls.Add(Me.btnCorreosVentas)
        Me.flpMenu.Controls.Add(Me.btnCompras)
        Me.flpMenu.Controls.Add(Me.btnReimprimirCompra)
        Me.flpMenu.Controls.Add(Me.btnInventario)
        Me.flpMenu.Controls.Add(Me.btnExportarProductos)
        Me.flpMenu.Controls.Add(Me.btnImportarProductos)
        Me.flpMenu.Controls.Add(Me.btnReportesInventario)
        Me.flpMenu.Controls.Add(Me.btnClientes)
        Me.flpMenu.Controls.Add(Me.btnExportarClientes)
        Me.flpMenu.Controls.Add(Me.btnImportarClientes)
        Me.flpMenu.Controls.Add(Me.btnProveedores)
        Me.flpMenu.Controls.Add(Me.btnExportarProveedores)
        Me.flpMenu.Controls.Add(Me.btnEstimados)
        Me.flpMenu.Controls.Add(Me.btnCuentasXcobrar)
        Me.flpMenu.Controls.Add(Me.btnCuentasXpagar)
        Me.flpMenu.Controls.Add(Me.btnReportesCompras)
        Me.flpMenu.Controls.Add(Me.btnReportesVentas)
        Me.flpMenu.Controls.Add(Me.btnConfiguracion)
        Me.flpMenu.Controls.Add(Me.btnTerminales)
        Me.flpMenu.Controls.Add(Me.btnUsuarios)
        Me.flpMenu.Controls.Add(Me.btnRutas)
        Me.flpMenu.Controls.Add(Me.btnActividades)
        Me.flpMenu.Controls.Add(Me.btnRespaldo)
        Me.flpMenu.Controls.Add(Me.btnSalir)
        Me.flpMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMenu.Location = New System.Drawing.Point(0, 40)
        Me.flpMenu.Name = "flpMenu"
        Me.flpMenu.Padding = New System.Windows.Forms.Padding(6)
        Me.flpMenu.Size = New System.Drawing.Size(824, 421)
        Me.flpMenu.TabIndex = 1
        '
        'btnVentas
        '
        Me.btnVentas.BackColor = System.Drawing.SystemColors.Menu
        Me.btnVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVentas.Name = "btnVentas"
        Me.btnVentas.Size = New System.Drawing.Size(150, 70)
        Me.btnVentas.TabIndex = 0
        Me.btnVentas.Text = "VENTAS"
        Me.btnVentas.UseVisualStyleBackColor = False
        '
        'btnAperturaCaja
        '
        Me.btnAperturaCaja.BackColor = System.Drawing.SystemColors.Menu
        Me.btnAperturaCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAperturaCaja.Name = "btnAperturaCaja"
        Me.btnAperturaCaja.Size = New System.Drawing.Size(150, 70)
        Me.btnAperturaCaja.TabIndex = 1
        Me.btnAperturaCaja.Text = "APERTURA CAJA"
        Me.btnAperturaCaja.UseVisualStyleBackColor = False
        '
        'btnCierreCaja
        '
        Me.btnCierreCaja.BackColor = System.Drawing.SystemColors.Menu
        Me.btnCierreCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCierreCaja.Name = "btnCierreCaja"
        Me.btnCierreCaja.Size = New System.Drawing.Size(150, 70)
        Me.btnCierreCaja.TabIndex = 2
        Me.btnCierreCaja.Text = "CIERRE CAJA"
        Me.btnCierreCaja.UseVisualStyleBackColor = False
        '
        'btnReimprimirVenta
        '
        Me.btnReimprimirVenta.BackColor = System.Drawing.SystemColors.Menu
        Me.btnReimprimirVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReimprimirVenta.Name = "btnReimprimirVenta"
        Me.btnReimprimirVenta.Size = New System.Drawing.Size(150, 70)
        Me.btnReimprimirVenta.TabIndex = 3
        Me.btnReimprimirVenta.Text = "REIMPRIMIR VENTA"
        Me.btnReimprimirVenta.UseVisualStyleBackColor = False
        '
        'btnCorreosVentas
        '
        Me.btnCorreosVentas.BackColor = System.Drawing.SystemColors.Menu
        Me.btnCorreosVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorreosVentas.Name = "btnCorreosVentas"
        Me.btnCorreosVentas.Size = New System.Drawing.Size(150, 70)
        Me.btnCorreosVentas.TabIndex = 4
        Me.btnCorreosVentas.Text = "CORREOS VENTAS"
        Me.btnCorreosVentas.UseVisualStyleBackColor = False
        '
        'btnCompras
        '
        Me.btnCompras.BackColor = System.Drawing.SystemColors.Menu
        Me.btnCompras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompras.Name = "btnCompras"
        Me.btnCompras.Size = New System.Drawing.Size(150, 70)
        Me.btnCompras.TabIndex = 5
        Me.btnCompras.Text = "COMPRAS"
        Me.btnCompras.UseVisualStyleBackColor = False
        '
        'btnReimprimirCompra
        '
        Me.btnReimprimirCompra.BackColor = System.Drawing.SystemColors.Menu
        Me.btnReimprimirCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReimprimirCompra.Name = "btnReimprimirCompra"
        Me.btnReimprimirCompra.Size = New System.Drawing.Size(150, 70)
        Me.btnReimprimirCompra.TabIndex = 6
        Me.btnReimprimirCompra.Text = "REIMPRIMIR COMPRA"
        Me.btnReimprimirCompra.UseVisualStyleBackColor = False
        '
        'btnInventario
        '
        Me.btnInventario.BackColor = System.Drawing.SystemColors.Menu
        Me.btnInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInventario.Name = "btnInventario"
        Me.btnInventario.Size = New System.Drawing.Size(150, 70)
        Me.btnInventario.TabIndex = 7
        Me.btnInventario.Text = "INVENTARIO"
        Me.btnInventario.UseVisualStyleBackColor = False
        '
        'btnExportarProductos
        '
        Me.btnExportarProductos.BackColor = System.Drawing.SystemColors.Menu
        Me.btnExportarProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportarProductos.Name = "btnExportarProductos"
        Me.btnExportarProductos.Size = New System.Drawing.Size(150, 70)
        Me.btnExportarProductos.TabIndex = 8
        Me.btnExportarProductos.Text = "EXPORTAR PRODUCTOS"
        Me.btnExportarProductos.UseVisualStyleBackColor = False
        '
        'btnImportarProductos
        '
        Me.btnImportarProductos.BackColor = System.Drawing.SystemColors.Menu
        Me.btnImportarProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportarProductos.Name = "btnImportarProductos"
        Me.btnImportarProductos.Size = New System.Drawing.Size(150, 70)
        Me.btnImportarProductos.TabIndex = 9
        Me.btnImportarProductos.Text = "IMPORTAR PRODUCTOS"
        Me.btnImportarProductos.UseVisualStyleBackColor = False
        '
        'btnReportesInventario
        '
        Me.btnReportesInventario.BackColor = System.Drawing.SystemColors.Menu
        Me.btnReportesInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportesInventario.Name = "btnReportesInventario"
        Me.btnReportesInventario.Size = New System.Drawing.Size(150, 70)
        Me.btnReportesInventario.TabIndex = 10
        Me.btnReportesInventario.Text = "REPORTES INVENTARIO"
        Me.btnReportesInventario.UseVisualStyleBackColor = False
        '
        'btnClientes
        '
        Me.btnClientes.BackColor = System.Drawing.SystemColors.Menu
        Me.btnClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Size = New System.Drawing.Size(150, 70)
        Me.btnClientes.TabIndex = 11
        Me.btnClientes.Text = "CLIENTES"
        Me.btnClientes.UseVisualStyleBackColor = False
        '
        'btnExportarClientes
        '
        Me.btnExportarClientes.BackColor = System.Drawing.SystemColors.Menu
        Me.btnExportarClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportarClientes.Name = "btnExportarClientes"
        Me.btnExportarClientes.Size = New System.Drawing.Size(150, 70)
        Me.btnExportarClientes.TabIndex = 12
        Me.btnExportarClientes.Text = "EXPORTAR CLIENTES"
        Me.btnExportarClientes.UseVisualStyleBackColor = False
        '
        'btnImportarClientes
        '
        Me.btnImportarClientes.BackColor = System.Drawing.SystemColors.Menu
        Me.btnImportarClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportarClientes.Name = "btnImportarClientes"
        Me.btnImportarClientes.Size = New System.Drawing.Size(150, 70)
        Me.btnImportarClientes.TabIndex = 13
        Me.btnImportarClientes.Text = "IMPORTAR CLIENTES"
        Me.btnImportarClientes.UseVisualStyleBackColor = False
        '
        'btnProveedores
        '
        Me.btnProveedores.BackColor = System.Drawing.SystemColors.Menu
        Me.btnProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProveedores.Name = "btnProveedores"
        Me.btnProveedores.Size = New System.Drawing.Size(150, 70)
        Me.btnProveedores.TabIndex = 14
        Me.btnProveedores.Text = "PROVEEDORES"
        Me.btnProveedores.UseVisualStyleBackColor = False
        '
        'btnExportarProveedores
        '
        Me.btnExportarProveedores.BackColor = System.Drawing.SystemColors.Menu
        Me.btnExportarProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportarProveedores.Name = "btnExportarProveedores"
        Me.btnExportarProveedores.Size = New System.Drawing.Size(150, 70)
        Me.btnExportarProveedores.TabIndex = 15
        Me.btnExportarProveedores.Text = "EXPORTAR PROVEEDORES"
        Me.btnExportarProveedores.UseVisualStyleBackColor = False
        '
        'btnEstimados
        '
        Me.btnEstimados.BackColor = System.Drawing.SystemColors.Menu
        Me.btnEstimados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEstimados.Name = "btnEstimados"
        Me.btnEstimados.Size = New System.Drawing.Size(150, 70)
        Me.btnEstimados.TabIndex = 16
        Me.btnEstimados.Text = "ESTIMADOS"
        Me.btnEstimados.UseVisualStyleBackColor = False
        '
        'btnCuentasXcobrar
        '
        Me.btnCuentasXcobrar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnCuentasXcobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCuentasXcobrar.Name = "btnCuentasXcobrar"
        Me.btnCuentasXcobrar.Size = New System.Drawing.Size(150, 70)
        Me.btnCuentasXcobrar.TabIndex = 17
        Me.btnCuentasXcobrar.Text = "CUENTAS X COBRAR"
        Me.btnCuentasXcobrar.UseVisualStyleBackColor = False
        '
        'btnCuentasXpagar
        '
        Me.btnCuentasXpagar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnCuentasXpagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCuentasXpagar.Name = "btnCuentasXpagar"
        Me.btnCuentasXpagar.Size = New System.Drawing.Size(150, 70)
        Me.btnCuentasXpagar.TabIndex = 18
        Me.btnCuentasXpagar.Text = "CUENTAS X PAGAR"
        Me.btnCuentasXpagar.UseVisualStyleBackColor = False
        '
        'btnReportesCompras
        '
        Me.btnReportesCompras.BackColor = System.Drawing.SystemColors.Menu
        Me.btnReportesCompras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportesCompras.Name = "btnReportesCompras"
        Me.btnReportesCompras.Size = New System.Drawing.Size(150, 70)
        Me.btnReportesCompras.TabIndex = 19
        Me.btnReportesCompras.Text = "REPORTES COMPRAS"
        Me.btnReportesCompras.UseVisualStyleBackColor = False
        '
        'btnReportesVentas
        '
        Me.btnReportesVentas.BackColor = System.Drawing.SystemColors.Menu
        Me.btnReportesVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportesVentas.Name = "btnReportesVentas"
        Me.btnReportesVentas.Size = New System.Drawing.Size(150, 70)
        Me.btnReportesVentas.TabIndex = 20
        Me.btnReportesVentas.Text = "REPORTES VENTAS"
        Me.btnReportesVentas.UseVisualStyleBackColor = False
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.BackColor = System.Drawing.SystemColors.Menu
        Me.btnConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguracion.Name = "btnConfiguracion"
        Me.btnConfiguracion.Size = New System.Drawing.Size(150, 70)
        Me.btnConfiguracion.TabIndex = 21
        Me.btnConfiguracion.Text = "CONFIGURACION"
        Me.btnConfiguracion.UseVisualStyleBackColor = False
        '
        'btnTerminales
        '
        Me.btnTerminales.BackColor = System.Drawing.SystemColors.Menu
        Me.btnTerminales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerminales.Name = "btnTerminales"
        Me.btnTerminales.Size = New System.Drawing.Size(150, 70)
        Me.btnTerminales.TabIndex = 22
        Me.btnTerminales.Text = "TERMINALES"
        Me.btnTerminales.UseVisualStyleBackColor = False
        '
        'btnUsuarios
        '
        Me.btnUsuarios.BackColor = System.Drawing.SystemColors.Menu
        Me.btnUsuarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsuarios.Name = "btnUsuarios"
        Me.btnUsuarios.Size = New System.Drawing.Size(150, 70)
        Me.btnUsuarios.TabIndex = 23
        Me.btnUsuarios.Text = "USUARIOS"
        Me.btnUsuarios.UseVisualStyleBackColor = False
        '
        'btnRutas
        '
        Me.btnRutas.BackColor = System.Drawing.SystemColors.Menu
        Me.btnRutas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRutas.Name = "btnRutas"
        Me.btnRutas.Size = New System.Drawing.Size(150, 70)
        Me.btnRutas.TabIndex = 24
        Me.btnRutas.Text = "RUTAS"
        Me.btnRutas.UseVisualStyleBackColor = False
        '
        'btnActividades
        '
        Me.btnActividades.BackColor = System.Drawing.SystemColors.Menu
        Me.btnActividades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActividades.Name = "btnActividades"
        Me.btnActividades.Size = New System.Drawing.Size(150, 70)
        Me.btnActividades.TabIndex = 25
        Me.btnActividades.Text = "ACTIVIDADES EMISOR"
        Me.btnActividades.UseVisualStyleBackColor = False
        '
        'btnRespaldo
        '
        Me.btnRespaldo.BackColor = System.Drawing.SystemColors.Menu
        Me.btnRespaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRespaldo.Name = "btnRespaldo"
        Me.btnRespaldo.Size = New System.Drawing.Size(150, 70)
        Me.btnRespaldo.TabIndex = 26
        Me.btnRespaldo.Text = "RESPALDO DATOS"
        Me.btnRespaldo.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(150, 70)
        Me.btnSalir.TabIndex = 27
        Me.btnSalir.Text = "SALIR"
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'frmMenuPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 461)
        Me.Controls.Add(Me.flpMenu)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmMenuPrincipal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Principal"
        Me.Panel1.ResumeLayout(False)
        Me.flpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblUsuario As Label
    Friend WithEvents lblCajero As Label
    Friend WithEvents lblTerminal As Label
    Friend WithEvents flpMenu As FlowLayoutPanel
    Friend WithEvents btnVentas As Button
    Friend WithEvents btnAperturaCaja As Button
    Friend WithEvents btnCierreCaja As Button
    Friend WithEvents btnReimprimirVenta As Button
    Friend WithEvents btnCorreosVentas As Button
    Friend WithEvents btnCompras As Button
    Friend WithEvents btnReimprimirCompra As Button
    Friend WithEvents btnInventario As Button
    Friend WithEvents btnExportarProductos As Button
    Friend WithEvents btnImportarProductos As Button
    Friend WithEvents btnReportesInventario As Button
    Friend WithEvents btnClientes As Button
    Friend WithEvents btnExportarClientes As Button
    Friend WithEvents btnImportarClientes As Button
    Friend WithEvents btnProveedores As Button
    Friend WithEvents btnExportarProveedores As Button
    Friend WithEvents btnEstimados As Button
    Friend WithEvents btnCuentasXcobrar As Button
    Friend WithEvents btnCuentasXpagar As Button
    Friend WithEvents btnReportesCompras As Button
    Friend WithEvents btnReportesVentas As Button
    Friend WithEvents btnConfiguracion As Button
    Friend WithEvents btnTerminales As Button
    Friend WithEvents btnUsuarios As Button
    Friend WithEvents btnRutas As Button
    Friend WithEvents btnActividades As Button
    Friend WithEvents btnRespaldo As Button
    Friend WithEvents btnSalir As Button
End Class
