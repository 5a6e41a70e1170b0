''' <summary>
''' Builds the main menu of a logged-in session. On load it shows the user, cashier and terminal
''' names and shows each button only when Usuario's matching permission flag is set. Every button
''' opens its screen through Abrir as an MDI child of Form1, so all of them share that parent
''' window. The sales, cash opening and cash closing buttons first call
''' ConsultasSQL.CargarUltimoArqueo and compare Arqueo.EstadoCaja with "ABIERTA": sales and closing
''' need an open cash box, and opening needs a closed one. The reprint and mail buttons go through
''' CargarUltimoDocumento, which fills the shared PasaCodigo, PasaTipoDocumento and NombreCliente
''' before the target form opens.
''' </summary>
Public Class frmMenuPrincipal

    Private Sub frmMenuPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Usuario is read without a Nothing check, so this form has to open after frmLogin has
        ' filled it. Cajero and Terminal are checked, and their labels keep their designer text
        ' when those objects are missing.
        lblUsuario.Text = "Usuario : " & Usuario.Nombre
        If Cajero IsNot Nothing Then lblCajero.Text = "Cajero : " & Cajero.Nombre
        If Terminal IsNot Nothing Then lblTerminal.Text = "Terminal : " & Terminal.Nombre

        ' Cada área se muestra solo al usuario que tiene su permiso.
        btnVentas.Visible = Usuario.Facturacion
        ' Facturacion alone controls all five sales buttons: sales, cash opening and closing,
        ' reprint and mail.
        btnAperturaCaja.Visible = Usuario.Facturacion
        btnCierreCaja.Visible = Usuario.Facturacion
        btnReimprimirVenta.Visible = Usuario.Facturacion
        btnCorreosVentas.Visible = Usuario.Facturacion

        btnCompras.Visible = Usuario.Compras
        btnReimprimirCompra.Visible = Usuario.Compras

        btnInventario.Visible = Usuario.Inventario
        btnExportarProductos.Visible = Usuario.Inventario
        btnImportarProductos.Visible = Usuario.Inventario
        ' Inventory reports follow ReportesInventario rather than Inventario, so a user can have
        ' either one without the other.
        btnReportesInventario.Visible = Usuario.ReportesInventario

        btnClientes.Visible = Usuario.Clientes
        btnExportarClientes.Visible = Usuario.Clientes
        btnImportarClientes.Visible = Usuario.Clientes

        btnProveedores.Visible = Usuario.Proveedores
        btnExportarProveedores.Visible = Usuario.Proveedores

        btnEstimados.Visible = Usuario.Estimados
        btnCuentasXcobrar.Visible = Usuario.CuentasXcobrar
        btnCuentasXpagar.Visible = Usuario.CuentasXpagar
        btnReportesCompras.Visible = Usuario.ReportesCompras
        btnReportesVentas.Visible = Usuario.ReportesVentas

        ' Parametros controls the six administration buttons in this block.
        btnConfiguracion.Visible = Usuario.Parametros
        btnTerminales.Visible = Usuario.Parametros
        btnUsuarios.Visible = Usuario.Parametros
        btnRutas.Visible = Usuario.Parametros
        btnActividades.Visible = Usuario.Parametros
        btnRespaldo.Visible = Usuario.Parametros

    End Sub

    Private Sub Abrir(ByVal Formulario As Form)
        ' Setting MdiParent before Show makes the screen open inside Form1. BringToFront raises it
        ' above the other children, which matters when the default instance was already open
        ' behind them.
        Formulario.MdiParent = Form1
        Formulario.Show()
        Formulario.BringToFront()
    End Sub

    ''' <summary>
    ''' Deja en PasaCodigo y PasaTipoDocumento el último documento guardado en esta sesión
    ''' (VariablesClases.Factura), que leen las pantallas de reimpresión y de correo.
    ''' </summary>
    Private Function CargarUltimoDocumento() As Boolean
        ' OrElse stops before Factura.Consecutivo is read when no document exists in this session.
        ' A blank or whitespace-only number also counts as no document.
        If Factura Is Nothing OrElse String.IsNullOrWhiteSpace(Factura.Consecutivo) Then
            MessageBox.Show("No hay documento para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Return False
        End If
        PasaCodigo = Factura.Consecutivo
        ' Val reads the leading number of TipoDocumento and ToString writes it back without
        ' padding. So "04" becomes "4", and text that does not start with a number becomes "0".
        PasaTipoDocumento = Val(Factura.TipoDocumento).ToString()
        Conectar()
        ' @0 is bound to Factura.IdCliente. Convert.ToString turns a Nothing or DBNull result into
        ' an empty string, so NombreCliente is never Nothing.
        NombreCliente = Convert.ToString(valor("Clientes", "NombreComercial", "WHERE Id = @0", Factura.IdCliente))
        Desconectar()
        Return True
    End Function

    Private Sub btnVentas_Click(sender As Object, e As EventArgs) Handles btnVentas.Click
        ' Solo se vende con la caja de esta terminal abierta.
        ConsultasSQL.CargarUltimoArqueo()
        ' Any value other than exactly "ABIERTA" counts as a closed box.
        If Arqueo.EstadoCaja <> "ABIERTA" Then
            MessageBox.Show("La caja está cerrada, realice la apertura de caja...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Val turns ModoUso into a number, so "1" and " 1" both open frmFactura, 2 opens
        ' frmRestaurante and 3 opens frmGestionTactil. A blank or unknown value gives 0 or another
        ' number and falls to Case Else.
        Select Case Val(ModoUso)
            Case 1
                Abrir(frmFactura)
            Case 2
                Abrir(frmRestaurante)
            Case 3
                Abrir(frmGestionTactil)
            Case Else
                MessageBox.Show("Modo de uso no disponible...!!!", "Atención", MessageBoxButtons.OK)
        End Select
    End Sub

    Private Sub btnAperturaCaja_Click(sender As Object, e As EventArgs) Handles btnAperturaCaja.Click
        ConsultasSQL.CargarUltimoArqueo()
        ' This is the reverse of the sales check: only a box that the last arqueo shows as not
        ' open can be opened.
        If Arqueo.EstadoCaja = "ABIERTA" Then
            MessageBox.Show("La caja ya está abierta...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Abrir(frmAperturaDeCaja)
    End Sub

    Private Sub btnCierreCaja_Click(sender As Object, e As EventArgs) Handles btnCierreCaja.Click
        ConsultasSQL.CargarUltimoArqueo()
        If Arqueo.EstadoCaja <> "ABIERTA" Then
            MessageBox.Show("La caja está cerrada...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Abrir(frmCierreDeCaja)
    End Sub

    Private Sub btnReimprimirVenta_Click(sender As Object, e As EventArgs) Handles btnReimprimirVenta.Click
        ' Reprint and mail only work on the last document saved in this session, not on one picked
        ' from a list.
        If CargarUltimoDocumento() Then Abrir(frmImprimirDocumentoVenta)
    End Sub

    Private Sub btnCorreosVentas_Click(sender As Object, e As EventArgs) Handles btnCorreosVentas.Click
        If CargarUltimoDocumento() Then Abrir(frmCorreosVentas)
    End Sub

    Private Sub btnCompras_Click(sender As Object, e As EventArgs) Handles btnCompras.Click
        Abrir(frmCompraManual)
    End Sub

    Private Sub btnReimprimirCompra_Click(sender As Object, e As EventArgs) Handles btnReimprimirCompra.Click
        ' The purchase reprint relies on the same Factura object and the same checks as the sales
        ' reprint.
        If CargarUltimoDocumento() Then Abrir(frmImprimirDocumentoCompra)
    End Sub

    Private Sub btnInventario_Click(sender As Object, e As EventArgs) Handles btnInventario.Click
        Abrir(frmMenuInventario)
    End Sub

    Private Sub btnExportarProductos_Click(sender As Object, e As EventArgs) Handles btnExportarProductos.Click
        Abrir(frmExportarProductos)
    End Sub

    Private Sub btnImportarProductos_Click(sender As Object, e As EventArgs) Handles btnImportarProductos.Click
        Abrir(frmImportarProductos)
    End Sub

    Private Sub btnReportesInventario_Click(sender As Object, e As EventArgs) Handles btnReportesInventario.Click
        Abrir(frmMenuReportesInventario)
    End Sub

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        Abrir(frmMenuClientes)
    End Sub

    Private Sub btnExportarClientes_Click(sender As Object, e As EventArgs) Handles btnExportarClientes.Click
        Abrir(frmExportarClientes)
    End Sub

    Private Sub btnImportarClientes_Click(sender As Object, e As EventArgs) Handles btnImportarClientes.Click
        Abrir(frmImportarClientes)
    End Sub

    Private Sub btnProveedores_Click(sender As Object, e As EventArgs) Handles btnProveedores.Click
        Abrir(frmMenuProveedores)
    End Sub

    Private Sub btnExportarProveedores_Click(sender As Object, e As EventArgs) Handles btnExportarProveedores.Click
        Abrir(frmExportarProveedores)
    End Sub

    Private Sub btnEstimados_Click(sender As Object, e As EventArgs) Handles btnEstimados.Click
        Abrir(frmMenuEstimados)
    End Sub

    Private Sub btnCuentasXcobrar_Click(sender As Object, e As EventArgs) Handles btnCuentasXcobrar.Click
        Abrir(frmMenuCuentasXcobrar)
    End Sub

    Private Sub btnCuentasXpagar_Click(sender As Object, e As EventArgs) Handles btnCuentasXpagar.Click
        Abrir(frmMenuCuentasXpagar)
    End Sub

    Private Sub btnReportesCompras_Click(sender As Object, e As EventArgs) Handles btnReportesCompras.Click
        Abrir(frmMenuReportesCompras)
    End Sub

    Private Sub btnReportesVentas_Click(sender As Object, e As EventArgs) Handles btnReportesVentas.Click
        Abrir(frmMenuReportesVentas)
    End Sub

    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click
        Abrir(frmConfiguracionTpv)
    End Sub

    Private Sub btnTerminales_Click(sender As Object, e As EventArgs) Handles btnTerminales.Click
        Abrir(frmRegistroTerminales)
    End Sub

    Private Sub btnUsuarios_Click(sender As Object, e As EventArgs) Handles btnUsuarios.Click
        Abrir(frmRegistroUsuarios)
    End Sub

    Private Sub btnRutas_Click(sender As Object, e As EventArgs) Handles btnRutas.Click
        Abrir(frmRegistroRutas)
    End Sub

    Private Sub btnActividades_Click(sender As Object, e As EventArgs) Handles btnActividades.Click
        Abrir(frmRegistroActividadEmisor)
    End Sub

    Private Sub btnRespaldo_Click(sender As Object, e As EventArgs) Handles btnRespaldo.Click
        Abrir(frmRespaldoDatos)
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Cierra la sección: Form1 vuelve a permitir el login.
        Variables.Seccion = 0
        Me.Close()
    End Sub
End Class
