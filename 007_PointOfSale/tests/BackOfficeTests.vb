Imports MySql.Data.MySqlClient
Imports PointOfSale

' Pantallas de administración abiertas desde sus llamadoras, detrás del login (Pos.Preparar fija la sesión).
' Base de datos: `pos`; cada prueba usa códigos OFICINA y borra lo que inserta.
Public Class BackOfficeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so Cerrar runs once
    ''' after every test, including failed ones.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
    End Sub

    ''' <summary>
    ''' My.Forms hands out each form's default instance, the same object the application's buttons
    ''' open. That lets a test reach a form another form has just shown.
    ''' </summary>
    Private Shared Function Forms() As Global.PointOfSale.My.MyProject.MyForms
        Return Global.PointOfSale.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Show runs the form's Load; DoEvents then processes the messages queued by showing before the
    ''' test starts clicking. The same instance is returned so calls can be chained.
    ''' </summary>
    Private Shared Function Mostrar(Of T As Form)(f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Elige en una lista la fila cuya columna 0 vale id.
    Private Shared Sub Elegir(grid As DataGridView, id As Object)
        ' Values are compared as text, so an Integer id matches a cell holding a Long, an Int32 or
        ' a string code such as "OFICINA-AJ". Setting CurrentCell makes that row the grid's
        ' CurrentRow.
        For Each fila As DataGridViewRow In grid.Rows
            If Convert.ToString(fila.Cells(0).Value) = Convert.ToString(id) Then
                grid.CurrentCell = fila.Cells(0)
                Exit Sub
            End If
        Next
        ' A missing row fails the test with the id it looked for, so Elegir doubles as an
        ' assertion that the row is listed.
        Throw New Exception("No está en la lista: " & Convert.ToString(id))
    End Sub

    ''' <summary>
    ''' This upserts by Codigo: a new product gets Tarifa 13, Precio1 1000 and Estado 1, while an
    ''' existing one only has Detalle, Existencia, Costo and IdProveedor replaced. Its kardex rows
    ''' are then deleted, so movements counted later come only from the test.
    ''' </summary>
    Private Shared Sub Producto(codigo As String, detalle As String, existencia As Double, costo As Double, Optional idProveedor As Integer = 0)
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Existencia, Costo, Tarifa, Precio1, Estado, UnidadMedida, IdProveedor) VALUES (@p0, @p1, @p2, @p3, 13, 1000, 1, 'Unid', @p4) " &
                 "ON DUPLICATE KEY UPDATE Detalle = @p1, Existencia = @p2, Costo = @p3, IdProveedor = @p4", codigo, detalle, existencia, costo, idProveedor)
        Ejecutar("DELETE FROM kardex WHERE IdProducto = @p0", codigo)
    End Sub

    ' La vista previa dibuja las paginas; su boton de imprimir manda el mismo documento a la impresora.
    Private Shared Sub ImprimirTrasLaVistaPrevia(documento As Drawing.Printing.PrintDocument)
        documento.PrintController = New Drawing.Printing.PreviewPrintController
        documento.Print()
        ' The second Print reuses the document after the preview pass and sends it to the printer
        ' named "PDF"; the tests then look for its text with LibreriasTests.TextoImpreso.
        documento.PrintController = New Drawing.Printing.StandardPrintController
        documento.PrinterSettings.PrinterName = "PDF"
        documento.Print()
    End Sub

    ''' <summary>
    ''' The table name is the third space-separated word, cut at any "(": "INSERT INTO proveedores
    ''' (NombreComercial) ..." gives proveedores. MAX(Id) is the new row's Id only while ids grow
    ''' and nothing else inserts into that table in between.
    ''' </summary>
    Private Shared Function Insertar(sql As String, ParamArray valores() As Object) As Integer
        Ejecutar(sql, valores)
        Return CInt(Escalar("SELECT MAX(Id) FROM " & sql.Split(" "c)(2).Split("("c)(0)))
    End Function

    ''' <summary>
    ''' The screen is reached through the inventory menu's cmdFamilia. The six-character Guid suffix
    ''' makes the name unique for each run.
    ''' </summary>
    <Fact>
    Public Sub RegistroCategorias_DesdeMenuInventario_AgregaLaCategoria()
        Preparar("1")
        Dim nombre = "OFICINA CATEGORIA " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuInventario).cmdFamilia.PerformClick()
            Dim f As frmRegistroCategorias = Forms.frmRegistroCategorias
            Assert.True(f.Visible)
            f.btnNuevo.PerformClick()
            f.txtNombre.Text = nombre
            f.txtFoto.Text = "oficina.png"
            f.btnGuardar.PerformClick()
            ' An empty Textos means saving showed no message at all.
            Assert.Empty(d.Textos)
            Assert.Equal("oficina.png", Escalar("SELECT Foto FROM categorias WHERE Nombre = @p0", nombre))
            ' Setting Text raises TextChanged as typing would; the list must narrow to just this
            ' category, with the name in column 1.
            f.txtBuscar.Text = nombre
            Assert.Equal(1, f.dvgDatos.RowCount)
            Assert.Equal(nombre, f.dvgDatos.Item(1, 0).Value)
        End Using
        Ejecutar("DELETE FROM categorias WHERE Nombre = @p0", nombre)
    End Sub

    ''' <summary>
    ''' Two entries share the prefix marca, and searching marca &amp; " U" must list "UNO" but not
    ''' "DOS", with the description in column 2.
    ''' </summary>
    <Fact>
    Public Sub RegistroActividadEmisor_Buscar_ListaSoloLasQueEmpiezanAsi()
        Preparar("1")
        Dim marca = "OFICINA ACTIVIDAD " & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        Using d As New Dialogs
            Dim f = Mostrar(CType(Forms.frmRegistroActividadEmisor, frmRegistroActividadEmisor))
            For Each nombre In {marca & " UNO", marca & " DOS"}
                f.btnNuevo.PerformClick()
                f.txtCodigo.Text = "OFICINA"
                f.txtNombre.Text = nombre
                f.btnGuardar.PerformClick()
            Next
            f.txtBuscar.Text = marca & " U"
            Assert.Equal(1, f.dvgDatos.RowCount)
            Assert.Equal(marca & " UNO", f.dvgDatos.Item(2, 0).Value)
            Assert.Empty(d.Textos)
        End Using
        ' LIKE with marca & "%" removes both entries saved by the loop.
        Ejecutar("DELETE FROM actividadesemisor WHERE Descripcion LIKE @p0", marca & "%")
    End Sub

    ''' <summary>
    ''' This covers the whole chain: stock is 10 from Producto, the counted value is 7, and the
    ''' kardex then shows one "Ajuste" row. In that row column 4 is the 3 units removed (10 − 7),
    ''' column 3 is 0, and column 7 is 3 × the 500 cost = 1500.
    ''' </summary>
    <Fact>
    Public Sub AjusteInventario_ProductoDeLaLista_AjustaExistencia_YSeVeEnElKardex()
        Preparar("1")
        Producto("OFICINA-AJ", "OFICINA AJUSTE", 10, 500)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesInventario).btnAjusteInventario.PerformClick()
            Dim f As frmAjusteInventario = Forms.frmAjusteInventario
            ' cmdProducto opens the product list; filtering by detail and choosing by code loads
            ' that one product into the grid, with its current stock 10 in column 2.
            f.cmdProducto.PerformClick()
            Dim lista As frmListaProductos = Forms.frmListaProductos
            lista.txtFiltro.Text = "OFICINA AJUSTE"
            Elegir(lista.dvgDatos, "OFICINA-AJ")
            lista.btnAceptar.PerformClick()
            Assert.Equal(1, f.dvgDatos.RowCount)
            Assert.Equal(10.0, CDbl(f.dvgDatos.Item(2, 0).Value))

            ' Column 3 takes the counted quantity; saving sets Existencia to it and reports how
            ' many products were adjusted.
            f.dvgDatos.Item(3, 0).Value = "7"
            f.txtNota.Text = "Conteo OFICINA"
            f.btnGuardar.PerformClick()
            Assert.Contains("Ajuste guardado con éxito (1 productos)", d.Textos)
            Assert.Equal(7.0, CDbl(Escalar("SELECT Existencia FROM productos WHERE Codigo = 'OFICINA-AJ'")))

            Mostrar(Forms.frmMenuInventario).cmdKardex.PerformClick()
            Dim k As frmKardex = Forms.frmKardex
            k.txtCodigo.Text = "OFICINA-AJ"
            k.cmdBuscar.PerformClick()
            Assert.Equal("7.00", k.lblExistencia.Text)
            Assert.Equal(1, k.dgvDatos.RowCount)
            Assert.Equal("Ajuste", k.dgvDatos.Item(1, 0).Value)
            Assert.Equal(0.0, CDbl(k.dgvDatos.Item(3, 0).Value))
            Assert.Equal(3.0, CDbl(k.dgvDatos.Item(4, 0).Value))
            Assert.Equal(1500.0, CDbl(k.dgvDatos.Item(7, 0).Value))
            Assert.Equal("Conteo OFICINA", k.dgvDatos.Item(8, 0).Value)
        End Using
        Ejecutar("DELETE FROM kardex WHERE IdProducto = 'OFICINA-AJ'")
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-AJ'")
    End Sub

    ''' <summary>
    ''' The text "cinco" in the count column must be rejected with a message naming the product.
    ''' Stock stays 4, and there are no kardex rows, since Producto cleared them beforehand.
    ''' </summary>
    <Fact>
    Public Sub AjusteInventario_ConteoNoNumerico_NoAjustaNada()
        Preparar("1")
        Producto("OFICINA-AJ2", "OFICINA AJUSTE DOS", 4, 100)
        ' A new provider owns only this product, so choosing it through cmdBuscar loads exactly
        ' one row into the adjustment grid.
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR AJUSTE')")
        Ejecutar("UPDATE productos SET IdProveedor = @p0 WHERE Codigo = 'OFICINA-AJ2'", idProv)
        Using d As New Dialogs
            Dim f = Mostrar(CType(Forms.frmAjusteInventario, frmAjusteInventario))
            ' El proveedor elegido trae todos sus productos para el conteo.
            f.cmdBuscar.PerformClick()
            Dim lista As frmListaProveedores = Forms.frmListaProveedores
            Elegir(lista.dvgDatos, idProv)
            lista.btnAceptar.PerformClick()
            Assert.Equal(1, f.dvgDatos.RowCount)
            f.dvgDatos.Item(3, 0).Value = "cinco"
            f.btnGuardar.PerformClick()
            Assert.Contains("Conteo no valido para el producto OFICINA-AJ2", d.Textos)
        End Using
        Assert.Equal(4.0, CDbl(Escalar("SELECT Existencia FROM productos WHERE Codigo = 'OFICINA-AJ2'")))
        Assert.Equal(0L, CLng(Escalar("SELECT COUNT(*) FROM kardex WHERE IdProducto = 'OFICINA-AJ2'")))
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-AJ2'")
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    ''' <summary>
    ''' The provider's Plazo of 30 is copied to txtPlazo. Four units at cost 120 give 480, plus the
    ''' 13% tariff Producto set, for 542.40. Saving on credit raises stock from 5 to 9, takes 120 as
    ''' the new cost, marks the purchase Pendiente, and writes one compradetalle, kardex and
    ''' abonocompra row each.
    ''' </summary>
    <Fact>
    Public Sub CompraManual_ACredito_SubeExistencia_RegistraCompraKardexYAbono()
        Preparar("1")
        Producto("OFICINA-CM", "OFICINA COMPRA MANUAL", 5, 100)
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial, Plazo) VALUES ('OFICINA PROVEEDOR COMPRA', '30')")
        Dim idCompra As Integer
        Using d As New Dialogs
            Dim c = Mostrar(CType(Forms.frmCompraManual, frmCompraManual))
            c.cmdBuscar.PerformClick()
            Dim proveedores As frmListaProveedores = Forms.frmListaProveedores
            Elegir(proveedores.dvgDatos, idProv)
            proveedores.btnAceptar.PerformClick()
            Assert.Equal(CStr(idProv), c.lblCodigoProveedor.Text)
            Assert.Equal("30", c.txtPlazo.Text)

            c.cmdProducto.PerformClick()
            Dim productos As frmListaProductos = Forms.frmListaProductos
            productos.txtFiltro.Text = "OFICINA COMPRA"
            Elegir(productos.dvgDatos, "OFICINA-CM")
            productos.btnAceptar.PerformClick()
            Assert.Equal("OFICINA COMPRA MANUAL", c.lblDetalle.Text)
            c.txtCantidad.Text = "4"
            c.txtCosto.Text = "120"
            c.cmdAgregar.PerformClick()
            Assert.Equal("542.40", c.txtTotal.Text)
            ' Index 1 of cmbCondicion is the credit condition the assertions below expect.
            c.cmbCondicion.SelectedIndex = 1
            c.cmdGuardar.PerformClick()
            Assert.Contains("Compra guardada con éxito", d.Textos)
        End Using
        ' The form saved the purchase itself, so its Id comes from the newest compra of this
        ' provider.
        idCompra = CInt(Escalar("SELECT MAX(Id) FROM compra WHERE IdProveedor = @p0", idProv))
        Assert.Equal(9.0, CDbl(Escalar("SELECT Existencia FROM productos WHERE Codigo = 'OFICINA-CM'")))
        Assert.Equal(120.0, CDbl(Escalar("SELECT Costo FROM productos WHERE Codigo = 'OFICINA-CM'")))
        ' The last argument compares to 2 decimal places.
        Assert.Equal(542.4, CDbl(Escalar("SELECT Total FROM compra WHERE Id = @p0", idCompra)), 2)
        Assert.Equal("Pendiente", Escalar("SELECT Estado FROM compra WHERE Id = @p0", idCompra))
        Assert.Equal(4.0, CDbl(Escalar("SELECT Cantidad FROM compradetalle WHERE IdCompra = @p0 AND IdProducto = 'OFICINA-CM'", idCompra)))
        Assert.Equal(4.0, CDbl(Escalar("SELECT Cantidad FROM kardex WHERE IdFactura = @p0 AND Doc = 'Compra' AND IdTransaccion = 1 AND IdProducto = 'OFICINA-CM'", idCompra)))
        Assert.Equal(1L, CLng(Escalar("SELECT COUNT(*) FROM abonocompra WHERE IdCompra = @p0", idCompra)))

        ' La compra guardada se elige en la lista de compras de las etiquetas.
        Using d As New Dialogs
            ' The label screen must accept the purchase just saved from its own purchase list and
            ' show its number in txtNumeroFactura.
            Dim et = Mostrar(CType(Forms.frmEtiquetaXcompra, frmEtiquetaXcompra))
            et.cmdBuscar.PerformClick()
            Dim lc As frmListaCompras = Forms.frmListaCompras
            Elegir(lc.dvgDatos, idCompra)
            lc.btnAceptar.PerformClick()
            Assert.Equal(CStr(idCompra), et.txtNumeroFactura.Text)
        End Using
        ' Child rows (payments, lines, kardex) are removed before the compra and proveedores rows
        ' they refer to.
        Ejecutar("DELETE FROM abonocompra WHERE IdCompra = @p0", idCompra)
        Ejecutar("DELETE FROM compradetalle WHERE IdCompra = @p0", idCompra)
        Ejecutar("DELETE FROM compra WHERE Id = @p0", idCompra)
        Ejecutar("DELETE FROM kardex WHERE IdProducto = 'OFICINA-CM'")
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-CM'")
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    ''' <summary>
    ''' Saving without a provider shows a warning; the total compra count is compared, so the check
    ''' does not depend on existing data.
    ''' </summary>
    <Fact>
    Public Sub CompraManual_SinProveedor_NoGuarda()
        Preparar("1")
        Dim antes = CLng(Escalar("SELECT COUNT(*) FROM compra"))
        Using d As New Dialogs
            Dim c = Mostrar(CType(Forms.frmCompraManual, frmCompraManual))
            c.cmdGuardar.PerformClick()
            Assert.Contains("Seleccione proveedor...!!!", d.Textos)
        End Using
        Assert.Equal(antes, CLng(Escalar("SELECT COUNT(*) FROM compra")))
    End Sub

    ''' <summary>
    ''' The supplier-code screen receives the product code from frmRegistroProductos in
    ''' lblCodigoAlmacen and saves the mapping PRV-77 → OFICINA-RP. The plus-key screen receives the
    ''' detail, and its save stores the product form's photo in codigoplus. Only messages containing
    ''' "Error" fail this test.
    ''' </summary>
    <Fact>
    Public Sub RegistroProductos_CodigoProveedor_YTeclaPlus_SeGuardan()
        Preparar("1")
        Producto("OFICINA-RP", "OFICINA REGISTRO", 1, 1)
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR CODIGO')")
        Using d As New Dialogs
            Dim rp = Mostrar(CType(Forms.frmRegistroProductos, frmRegistroProductos))
            rp.txtCodigo.Text = "OFICINA-RP"
            rp.txtDetalle.Text = "OFICINA REGISTRO"
            rp.txtFoto.Text = "oficina.jpg"

            rp.btnCodigosProveedor.PerformClick()
            Dim cp As frmCodigoProveedor = Forms.frmCodigoProveedor
            Assert.Equal("OFICINA-RP", cp.lblCodigoAlmacen.Text)
            cp.cmdBuscar.PerformClick()
            Dim lista As frmListaProveedores = Forms.frmListaProveedores
            Elegir(lista.dvgDatos, idProv)
            lista.btnAceptar.PerformClick()
            cp.txtCodigoProveedor.Text = "PRV-77"
            cp.btnGuardar.PerformClick()
            Assert.Equal("OFICINA-RP", Escalar("SELECT CodigoAlmacen FROM codigoproveedor WHERE IdProveedor = @p0 AND CodigoProveedor = 'PRV-77'", idProv))
            Assert.Equal(1, cp.dvgDatos.RowCount)

            rp.btnPlus.PerformClick()
            Dim plus As frmRegistroPlus = Forms.frmRegistroPlus
            Assert.Equal("OFICINA REGISTRO", plus.txtDetalle.Text)
            plus.btnGuardar.PerformClick()
            Assert.Equal("oficina.jpg", Escalar("SELECT Foto FROM codigoplus WHERE Codigo = 'OFICINA-RP' AND Detalle = 'OFICINA REGISTRO'"))
            Assert.Empty(d.Textos.Where(Function(t) t.Contains("Error")))
        End Using
        Ejecutar("DELETE FROM codigoplus WHERE Codigo = 'OFICINA-RP'")
        Ejecutar("DELETE FROM codigoproveedor WHERE IdProveedor = @p0", idProv)
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-RP'")
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    <Fact>
    Public Sub RegistroProductos_CodigoNuevoSinVerificar_SeGuarda()
        Preparar("1")
        ' The code is deleted first so the Enter lookup below finds nothing.
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-NUEVO'")
        Using d As New Dialogs
            Dim rp = Mostrar(CType(Forms.frmRegistroProductos, frmRegistroProductos))
            rp.btnNuevo.PerformClick()
            rp.txtCodigo.Text = "OFICINA-NUEVO"
            ' Enter en el código: la búsqueda no halla el producto nuevo.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(rp.txtCodigo, {New KeyPressEventArgs(ChrW(13))})
            rp.chkVerificar.Checked = False
            rp.txtDetalle.Text = "OFICINA NUEVO"
            rp.txtCabys.Text = "2399999000000"
            rp.txtIdProveedor.Text = "1"
            rp.txtIdCategoria.Text = "1"
            rp.txtTarifa.Text = "13"
            rp.txtCosto.Text = "1000"
            rp.btnGuardar.PerformClick()
            Assert.DoesNotContain("Tarifa no coresponde al impuesto...", d.Textos)
        End Using
        ' Pvp is the cost plus the 13% tariff: 1000 × 1.13 = 1130.
        Assert.Equal(1130.0, CDbl(Escalar("SELECT Pvp FROM productos WHERE Codigo = 'OFICINA-NUEVO'")))
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-NUEVO'")
    End Sub

    <Fact>
    Public Sub RegistroProductos_ListaTarifas_DevuelveCodigoYTarifa()
        Preparar("1")
        Dim rp = Mostrar(CType(Forms.frmRegistroProductos, frmRegistroProductos))
        ' The tariff list's actions are handed to Responder before the click that opens it, unlike
        ' the lists above, which are driven after the click returns. Row "08" must come back as
        ' code "08" with tariff 13.
        Using Responder(Of frmListaTarifas)(Sub(t)
                                               Elegir(t.dvgDatos, "08")
                                               t.btnAceptar.PerformClick()
                                           End Sub)
            rp.btnCodigoTarifa.PerformClick()
        End Using
        Assert.Equal("08", rp.txtCodigoTarifa.Text)
        Assert.Equal(13.0, CDbl(rp.txtTarifa.Text))
    End Sub

    <Fact>
    Public Sub RegistroProductos_SecuenciaDeOchoDigitos_ReportaElHuecoConCeros()
        Preparar("1")
        ' Las demas pruebas no usan codigos numericos, asi que la secuencia es solo la de estos tres.
        For Each codigo In {"00009999", "00010000", "00010002"}
            Producto(codigo, "OFICINA SECUENCIA", 1, 1)
        Next
        ' The WinForms Timer ticks on the UI thread every 50 ms while the click below waits for
        ' the input box.
        Using d As New Dialogs, reloj As New Timer With {.Interval = 50}
            ' El InputBox de Mono es un Form simple con su caja de texto y el boton OK.
            AddHandler reloj.Tick, Sub()
                                       ' The input box is found as a visible form whose exact type
                                       ' is Form, so the application's own form classes never
                                       ' match. Stop comes first so the answer is given only once;
                                       ' Single needs exactly one TextBox.
                                       Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType() Is GetType(Form) AndAlso x.Visible)
                                       If f Is Nothing Then Return
                                       reloj.Stop()
                                       f.Controls.OfType(Of TextBox).Single().Text = "8"
                                       f.AcceptButton.PerformClick()
                                   End Sub
            reloj.Start()
            Mostrar(CType(Forms.frmRegistroProductos, frmRegistroProductos)).btnVerificarSecuencia.PerformClick()
            Assert.Contains("Se encontró un código faltante en la secuencia: 00010001", d.Textos)
        End Using
        Ejecutar("DELETE FROM productos WHERE Detalle = 'OFICINA SECUENCIA'")
    End Sub

    ''' <summary>
    ''' Two invoices of the new client total 100 + 250.5 = 350.5. A third invoice of client 1 made
    ''' at the same moment must not be counted.
    ''' </summary>
    <Fact>
    Public Sub ReporteVentasXcliente_DesdeListaClientes_ListaSoloSusFacturas()
        Preparar("1")
        Dim idCli = Insertar("INSERT INTO clientes (NombreComercial) VALUES ('OFICINA CLIENTE REPORTE')")
        Dim hoy = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Ejecutar("INSERT INTO factura (IdCliente, Fecha, MedioPago, Condicion, Total) VALUES (@p0, @p1, 'Efectivo', 'Contado', 100), (@p0, @p1, 'Tarjeta', 'Contado', 250.5), (1, @p1, 'Efectivo', 'Contado', 999)", idCli, hoy)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnVentasXcliente.PerformClick()
            Dim r As frmReporteVentasXcliente = Forms.frmReporteVentasXcliente
            r.cmdCliente.PerformClick()
            Dim lista As frmListaClientes = Forms.frmListaClientes
            Elegir(lista.dvgDatos, idCli)
            lista.btnAceptar.PerformClick()
            Assert.Equal("OFICINA CLIENTE REPORTE", r.txtNombreCliente.Text)
            r.cmdBuscar.PerformClick()
            Assert.Equal(2, r.dgvDatos.RowCount)
            Assert.Equal(350.5, CDbl(r.txtTotalCosto.Text))
            Assert.Empty(d.Textos)
        End Using
        ' The client 1 invoice is found by its total 999 and the same timestamp text used to
        ' insert it.
        Ejecutar("DELETE FROM factura WHERE IdCliente = @p0 OR (IdCliente = 1 AND Total = 999 AND Fecha = @p1)", idCli, hoy)
        Ejecutar("DELETE FROM clientes WHERE Id = @p0", idCli)
    End Sub

    <Fact>
    Public Sub ListaArqueos_DesdeMenuReportesVentas_MuestraElArqueoConCajaYCajero()
        Preparar("1")
        ' The count opens now with 14014 in cash, so frmlistaArqueos' default range (month start
        ' to the end of today) includes it. Column 4 is EfectivoInicio and column 2 is the
        ' cashier's name joined from cajeros.
        Dim id = Insertar("INSERT INTO arqueocajas (EstadoCaja, IdCaja, FechaInicio, IdCajero, EfectivoInicio) VALUES ('ABIERTA', 1, NOW(), 1, 14014)")
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnListaArqueos.PerformClick()
            Dim a As frmlistaArqueos = Forms.frmlistaArqueos
            Elegir(a.dgvDatos, id)
            Assert.Equal(14014.0, CDbl(a.dgvDatos.CurrentRow.Cells(4).Value))
            Assert.Equal("CAJERO 1", a.dgvDatos.CurrentRow.Cells(2).Value)
        End Using
        Ejecutar("DELETE FROM arqueocajas WHERE Id = @p0", id)
    End Sub

    <Fact>
    Public Sub Estimados_SeSuben_YSeBajanComoEstimadoNuevo()
        Preparar("1")
        ' The temporary folder is emptied first so nothing from an earlier run is read back.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "oficinanube")
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        ' Till 914 marks these rows: the header's total 226 matches its one line of 2 × 100 plus
        ' 13% tax, and the file name becomes Estimado_914_<id>.json.
        Dim id = Insertar("INSERT INTO estimado (IdCliente, Fecha, Hora, Estado, IdCaja, IdCajero, Total) VALUES (1, NOW(), '10:00:00', 'Pendiente', 914, 1, 226)")
        Ejecutar("INSERT INTO estimadodetalle (IdProducto, IdEstimado, Cantidad, Precio, Impuesto, TotalLinea) VALUES ('OFICINA-ES', @p0, 2, 100, 13, 226)", id)
        Using d As New Dialogs
            Dim menu = Mostrar(CType(Forms.frmMenuEstimados, frmMenuEstimados))
            menu.btnSubir.PerformClick()
            Dim u As frmUploadEstimados = Forms.frmUploadEstimados
            u.txtCarpeta.Text = carpeta
            ' The upload writes every estimate listed for today, not only this one, which is why
            ' the other files are deleted below.
            u.btnSubir.PerformClick()
            Dim archivo = Path.Combine(carpeta, "Estimado_914_" & id & ".json")
            Assert.True(File.Exists(archivo))
            ' Only this test's file is taken in.
            For Each otro In Directory.GetFiles(carpeta).Where(Function(a) a <> archivo)
                File.Delete(otro)
            Next

            menu.btnBajar.PerformClick()
            Dim b As frmDownloadEstimados = Forms.frmDownloadEstimados
            b.txtCarpeta.Text = carpeta
            b.cmdBuscar.PerformClick()
            Assert.Equal(1, b.dgvDatos.RowCount)
            b.btnBajar.PerformClick()
            Assert.Contains("Estimados bajados: 1", d.Textos)
            ' After the download the file must have moved into the Procesados subfolder, and a new
            ' estimate with a different Id must carry the same total and line.
            Assert.False(File.Exists(archivo))
            Assert.True(File.Exists(Path.Combine(carpeta, "Procesados", Path.GetFileName(archivo))))
        End Using
        Dim nuevo = CInt(Escalar("SELECT MAX(Id) FROM estimado WHERE IdCaja = 914"))
        Assert.NotEqual(id, nuevo)
        Assert.Equal(226.0, CDbl(Escalar("SELECT Total FROM estimado WHERE Id = @p0", nuevo)))
        Assert.Equal(2.0, CDbl(Escalar("SELECT Cantidad FROM estimadodetalle WHERE IdEstimado = @p0 AND IdProducto = 'OFICINA-ES'", nuevo)))
        ' Both the uploaded estimate and the one created by the download have IdCaja 914, so this
        ' removes their lines and then the headers.
        Ejecutar("DELETE estimadodetalle FROM estimadodetalle JOIN estimado ON estimado.Id = estimadodetalle.IdEstimado WHERE estimado.IdCaja = 914")
        Ejecutar("DELETE FROM estimado WHERE IdCaja = 914")
        Directory.Delete(carpeta, True)
    End Sub

    <Fact>
    Public Sub Estimados_Email_EnviaElEstimadoEnPdf()
        Preparar("1")
        ConsultasSQL.CargarDatosEmisor() ' la empresa, como la carga el login
        ' One line of 1000 at 13% gives SubTotal 1000, ImpVenta 130 and Total 1130 for the PDF.
        Dim id = Insertar("INSERT INTO estimado (IdCliente, Fecha, Hora, Estado, IdCaja, IdCajero, SubTotal, ImpVenta, Total) VALUES (1, NOW(), '10:00:00', 'Pendiente', 914, 1, 1000, 130, 1130)")
        Ejecutar("INSERT INTO estimadodetalle (IdProducto, IdEstimado, Cantidad, Precio, Impuesto, TotalLinea) VALUES ('VENTA-P1', @p0, 1, 1000, 13, 1130)", id)
        ' Lo que guarda el sustituto de smtp.gmail.com (stubs/servers/start-mail.sh).
        Dim enviados = Path.Combine(If(Environment.GetEnvironmentVariable("MAIL_ROOT"), "/var/mail-standin"), "sent")
        ' The sent folder is listed before sending so that only files added by this test are
        ' examined afterwards.
        Dim antes = Directory.GetFiles(enviados)
        ' The previous Estimado.pdf is removed so the attachment must come from this send.
        File.Delete(Path.Combine(Application.StartupPath, "Estimado.pdf"))
        Using d As New Dialogs
            Dim menu = Mostrar(CType(Forms.frmMenuEstimados, frmMenuEstimados))
            Elegir(menu.dvgDatos, id)
            menu.cmdEmail.PerformClick()
            Dim c As frmCorreosDocumentos = Forms.frmCorreosDocumentos
            c.txtUsuario.Text = "recepcion@gmail.com" ' la cuenta de stubs/servers/mail.conf
            c.txtPassword.Text = "clave-recepcion"
            c.txtDestinatario.Text = "estimado" & id & "@correo.cr"
            c.txtSubject.Text = "Estimado"
            c.txtBody.Text = "Adjunto el estimado."
            c.btnEnviar.PerformClick()
            ' Exactly one message is expected: the success text.
            Assert.Equal({"Correo enviado exitosamente."}, d.Textos)
        End Using
        ' The recipient address includes the estimate Id, which singles out this test's message
        ' among the new files.
        Dim correo = Directory.GetFiles(enviados).Except(antes).Select(Function(a) File.ReadAllText(a)).Single(Function(t) t.Contains("estimado" & id & "@correo.cr"))
        ' Quotes are stripped so both name=Estimado.pdf and name="Estimado.pdf" in the message
        ' headers match.
        Assert.Contains("name=Estimado.pdf", correo.Replace("""", ""))
        Ejecutar("DELETE FROM estimadodetalle WHERE IdEstimado = @p0", id)
        Ejecutar("DELETE FROM estimado WHERE Id = @p0", id)
    End Sub

    <Fact>
    Public Sub RespaldoDatos_CreaLaCopia_YLaRestaura()
        Preparar("1")
        Dim bd = "pos_respaldoprueba"
        Dim raiz = "server=localhost;user id=pos;password=pos;port=3306;"
        Using cn As New MySqlConnection(raiz)
            cn.Open()
            Call New MySqlCommand("DROP DATABASE IF EXISTS " & bd & "; CREATE DATABASE " & bd & " DEFAULT CHARACTER SET utf8mb4; USE " & bd & ";" &
                                  "CREATE TABLE clientes (Id INT PRIMARY KEY, Nombre VARCHAR(50), Saldo DOUBLE, Alta DATETIME NULL);" &
                                  "INSERT INTO clientes VALUES (1, 'José; O''Neil \\ x', 0.1, '2026-12-15 08:30:00'), (2, NULL, -3.25, NULL);", cn).ExecuteNonQuery()
        End Using
        Dim archivo = Path.Combine(Path.GetTempPath(), "respaldoprueba.sql")
        File.Delete(archivo)
        Try
            ConexionDB.CadenaConexion = raiz & "database=" & bd
            Using d As New Dialogs
                ' d.Archivo is set to the temporary .sql path that the test then checks was
                ' written.
                d.Archivo = archivo
                Dim f = Mostrar(CType(Forms.frmRespaldoDatos, frmRespaldoDatos))
                f.btnbackup.PerformClick()
                Assert.Contains("Copia de seguridad creada con exito", d.Textos)
                Assert.True(File.Exists(archivo))
                Using cn As New MySqlConnection(raiz & "database=" & bd)
                    cn.Open()
                    ' All rows are deleted between backup and restore, so the restore has to
                    ' recreate them from the file.
                    Call New MySqlCommand("DELETE FROM clientes", cn).ExecuteNonQuery()
                End Using
                f.btnrestore.PerformClick()
                Assert.Contains("Información restaurada con exito", d.Textos)
            End Using
        Finally
            ' The Finally puts back the normal connection string even if a click throws, so later
            ' tests reach the pos database.
            ConexionDB.CadenaConexion = Pos.Cadena
        End Try
        ' utf8mb4 is requested so "José" reads back with its accent.
        Using cn As New MySqlConnection(raiz & "database=" & bd & ";charset=utf8mb4")
            cn.Open()
            Assert.Equal("José; O'Neil \ x", New MySqlCommand("SELECT Nombre FROM clientes WHERE Id = 1", cn).ExecuteScalar())
            Assert.Equal(0.1, CDbl(New MySqlCommand("SELECT Saldo FROM clientes WHERE Id = 1", cn).ExecuteScalar()))
            Assert.Equal(New DateTime(2026, 12, 15, 8, 30, 0), New MySqlCommand("SELECT Alta FROM clientes WHERE Id = 1", cn).ExecuteScalar())
            ' A NULL must come back as DBNull, not as the text NULL.
            Assert.Equal(DBNull.Value, New MySqlCommand("SELECT Nombre FROM clientes WHERE Id = 2", cn).ExecuteScalar())
            Call New MySqlCommand("DROP DATABASE " & bd, cn).ExecuteNonQuery()
        End Using
    End Sub

    ' Filas (fecha, total) de la tabla en 2001, año que solo usan las pruebas de los gráficos; antes borra las que haya.
    Private Shared Sub Filas2001(tabla As String, ParamArray filas() As Object)
        Ejecutar("DELETE FROM " & tabla & " WHERE YEAR(Fecha) = 2001")
        For i = 0 To filas.Length - 1 Step 2
            Ejecutar("INSERT INTO " & tabla & " (Fecha, Total) VALUES (@p0, @p1)", filas(i), filas(i + 1))
        Next
    End Sub

    ' Del 30-01-2001 (martes) al 06-02-2001 elige Día, Semana y Mes, pulsa Filtrar y da las columnas de cada vista.
    Private Shared Function Columnas(f As Form, serie As String) As String()
        ' c returns Object, so .Value, .SelectedIndex and PerformClick below bind late, whatever
        ' the control's type.
        Dim c = Function(nombre As String) As Object
                    Return f.Controls.Find(nombre, True)(0)
                End Function
        c("dtpDesde").Value = #2001-01-30#
        c("dtpHasta").Value = #2001-02-06#
        ' For indexes 0, 1 and 2 (day, week, month) it filters once and renders the chart's points
        ' as "label=value" joined by spaces, giving one string per view.
        Return Enumerable.Range(0, 3).Select(Function(i)
                                                 c("cmbAgruparPor").SelectedIndex = i
                                                 c("btnFiltrar").PerformClick()
                                                 Dim grafico As DataVisualization.Charting.Chart = c("Chart" & serie)
                                                 Return String.Join(" ", grafico.Series(serie).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))
                                             End Function).ToArray()
    End Function

    ''' <summary>
    ''' Rows just before the start day (888) and on the day after the end (999) are left out; the
    ''' end day counts up to 23:00. By day: 100 + 100 = 200, 25 and 40. By week: 200 + 25 = 225 and
    ''' 40. By month: 200 and 25 + 40 = 65.
    ''' </summary>
    <Fact>
    Public Sub GraficoVentas_DesdeMenuReportesVentas_SumaFacturasYTiquetesPorDiaSemanaYMes()
        Preparar("1")
        Filas2001("factura", #2001-01-29 23:59:59#, 888, #2001-01-30 10:00#, 100, #2001-02-06 23:00#, 40, #2001-02-07#, 999)
        Filas2001("tiquete", #2001-01-30 10:00#, 100, #2001-02-01 12:00#, 25)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnGraficoVentas.PerformClick()
            Dim f As frmGraficoVentasXfecha = Forms.frmGraficoVentasXfecha
            Assert.Equal({"30-01-2001=200 01-02-2001=25 06-02-2001=40", "2001-W04=225 2001-W05=40", "2001-01=200 2001-02=65"},
                         Columnas(f, "Ventas"))
            Assert.Empty(d.Textos)
        End Using
        Filas2001("factura")
        Filas2001("tiquete")
    End Sub

    ''' <summary>
    ''' The 888 and 999 rows fall outside the range. By day: 300 + 200 = 500, 50 and 70 (at 23:30 on
    ''' the end day). By week: 500 + 50 = 550 and 70. By month: 500 and 50 + 70 = 120.
    ''' </summary>
    <Fact>
    Public Sub GraficoCompras_DesdeMenuReportesCompras_SumaComprasPorDiaSemanaYMes()
        Preparar("1")
        Filas2001("compra", #2001-01-29 23:00#, 888, #2001-01-30 09:00#, 300, #2001-01-30 15:00#, 200, #2001-02-01#, 50, #2001-02-06 23:30#, 70, #2001-02-07#, 999)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesCompras).btnGraficoCompras.PerformClick()
            Dim f As frmGraficoComprasXfecha = Forms.frmGraficoComprasXfecha
            Assert.Equal({"30-01-2001=500 01-02-2001=50 06-02-2001=70", "2001-W04=550 2001-W05=70", "2001-01=500 2001-02=120"},
                         Columnas(f, "Compras"))
            Assert.Empty(d.Textos)
        End Using
        Filas2001("compra")
    End Sub

    ''' <summary>
    ''' Both providers are opened through the list and deleted in turn, so the messages must arrive
    ''' in that order: a refusal for the one with a purchase, then a confirmation.
    ''' </summary>
    <Fact>
    Public Sub RegistroProveedores_Borrar_RechazaAlProveedorConCompras_YBorraAlQueNoLasTiene()
        Preparar("1")
        Dim conCompra = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR CON COMPRA')")
        Dim sinCompra = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR SIN COMPRA')")
        Dim idCompra = Insertar("INSERT INTO compra (IdProveedor, Fecha, Total) VALUES (@p0, NOW(), 100)", conCompra)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuProveedores).cmdProductos.PerformClick()
            Dim f As frmRegistroProveedores = Forms.frmRegistroProveedores
            For Each id In {conCompra, sinCompra}
                f.btnLista.PerformClick()
                Dim lista As frmListaProveedores = Forms.frmListaProveedores
                Elegir(lista.dvgDatos, id)
                lista.btnAceptar.PerformClick()
                f.btnBorrar.PerformClick()
            Next
            Assert.Equal({"El id está registrada en facturas no se puede eliminar", "Proveedor Eliminado con éxito."}, d.Textos)
        End Using
        ' Only the provider with a purchase may remain, so the IN query returns its Id.
        Assert.Equal(conCompra, CInt(Escalar("SELECT Id FROM proveedores WHERE Id IN (@p0, @p1)", conCompra, sinCompra)))
        Ejecutar("DELETE FROM compra WHERE Id = @p0", idCompra)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", conCompra)
    End Sub

    ' Abre Ver XML de una factura, cuyo firmado es cuerpo, desde el reporte de facturas electrónicas; revisar mira la pantalla.
    Private Sub VerXmlDeFactura(codigo As String, cuerpo As String, revisar As Action(Of frmVerXmlVenta))
        Preparar("1")
        Dim id = Insertar("INSERT INTO factura (IdCliente, Fecha, Condicion, Total) VALUES (1, NOW(), 'Contado', 1130)")
        Ejecutar("INSERT INTO facturaelectronica (ConsecutivoInterno, TipoDocumento, IdCliente, ConsecutivoHacienda) VALUES (@p0, 1, 1, @p1)", id, codigo & id)
        Dim xml = Path.Combine(Application.StartupPath, "Respaldos", codigo & id & "_02_Firmado.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(xml))
        File.WriteAllText(xml, cuerpo)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnListaFacuraElectronica.PerformClick()
            Dim r As frmReporteFacturaElectronica = Forms.frmReporteFacturaElectronica
            r.RadioButton1.Checked = True
            r.btnBuscar.PerformClick()
            Elegir(r.dgvLista, id)
            ' Controls.Find searches nested containers for the button by name.
            CType(r.Controls.Find("cmdVerXml", True)(0), Button).PerformClick()
            revisar(Forms.frmVerXmlVenta)
        End Using
        File.Delete(xml)
        Ejecutar("DELETE FROM facturaelectronica WHERE ConsecutivoInterno = @p0 AND TipoDocumento = 1", id)
        Ejecutar("DELETE FROM factura WHERE Id = @p0", id)
    End Sub

    ''' <summary>
    ''' The receiver's NombreComercial fills the name label, and the line's Detalle appears in
    ''' column 2 of the lines grid.
    ''' </summary>
    <Fact>
    Public Sub ReporteFacturaElectronica_VerXmlDeUnaFactura_MuestraSusLineas()
        VerXmlDeFactura("XMLLINEAS", "<FacturaElectronica><Clave>CLAVELINEAS</Clave><Receptor><NombreComercial>RECEPTOR COMERCIAL</NombreComercial></Receptor>" &
            "<DetalleServicio><LineaDetalle><Codigo>LINEA-X</Codigo><CodigoCABYS>1</CodigoCABYS><Detalle>LINEA DEL XML</Detalle><Cantidad>1</Cantidad>" &
            "<UnidadMedida>Unid</UnidadMedida><PrecioUnitario>1000</PrecioUnitario><MontoTotal>1000</MontoTotal></LineaDetalle></DetalleServicio>" &
            "<ResumenFactura><TotalVenta>1000</TotalVenta><TotalGravado>1000</TotalGravado><TotalImpuesto>130</TotalImpuesto><TotalComprobante>1130</TotalComprobante></ResumenFactura></FacturaElectronica>",
            Sub(v)
                Assert.Equal("RECEPTOR COMERCIAL", v.lblNombreCliente.Text)
                Assert.Equal("LINEA DEL XML", v.dvgLista.Item(2, 0).Value)
            End Sub)
    End Sub

    ''' <summary>
    ''' Here the Receptor has only Nombre, which must fill the label instead; the total shown is
    ''' TotalComprobante, 1130.
    ''' </summary>
    <Fact>
    Public Sub ReporteFacturaElectronica_VerXmlConReceptorSinNombreComercial_MuestraSuNombreYTotal()
        VerXmlDeFactura("XMLNOMBRE", "<FacturaElectronica><Clave>CLAVENOMBRE</Clave><Receptor><Nombre>RECEPTOR SOLO NOMBRE</Nombre></Receptor><ResumenFactura><TotalVenta>1000</TotalVenta>" &
            "<TotalGravado>1000</TotalGravado><TotalImpuesto>130</TotalImpuesto><TotalComprobante>1130</TotalComprobante></ResumenFactura></FacturaElectronica>",
            Sub(v)
                Assert.Equal("RECEPTOR SOLO NOMBRE", v.lblNombreCliente.Text)
                Assert.Equal("1130", v.txtTotal.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' A purchase of 1000 with payments of 0 and 200 leaves a balance of 800 and 200 paid. The
    ''' regexes allow any run of spaces before the amounts.
    ''' </summary>
    <Fact>
    Public Sub ListaComprasCredito_Imprimir_SumaSaldoYPagado()
        Preparar("1")
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR CREDITO')")
        Dim idCompra = Insertar("INSERT INTO compra (IdProveedor, Fecha, Estado, Total) VALUES (@p0, NOW(), 'Pendiente', 1000)", idProv)
        Ejecutar("INSERT INTO abonocompra (IdCompra, Fecha, IdProveedor, Abono) VALUES (@p0, NOW(), @p1, 0), (@p0, NOW(), @p1, 200)", idCompra, idProv)
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            ' PasaCodigo carries the provider into the form, and CargarProveedor is then called
            ' directly to fill the ListView.
            Variables.PasaCodigo = idProv
            Dim lista = Mostrar(CType(Forms.frmListaComprasCredito, frmListaComprasCredito))
            lista.CargarProveedor()
            Assert.Equal("800.00", lista.ListView1.Items(0).SubItems(5).Text)
            lista.cmdImprimir.PerformClick()
            Assert.Empty(d.Textos)
        End Using
        Dim texto = LibreriasTests.TextoImpreso(antes, "PROVEEDOR CREDITO")
        Assert.Matches("TOTAL SALDO +800\.00", texto)
        Assert.Matches("TOTAL PAGADO +200\.00", texto)
        Ejecutar("DELETE FROM abonocompra WHERE IdCompra = @p0", idCompra)
        Ejecutar("DELETE FROM compra WHERE Id = @p0", idCompra)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    <Fact>
    Public Sub ReimprimirCompra_Ticket_ImprimeLaCompraEnLaImpresoraDeLaTerminal()
        Preparar("1")
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR TICKET')")
        Dim idCompra = Insertar("INSERT INTO compra (IdProveedor, Fecha, Total) VALUES (@p0, NOW(), 1130)", idProv)
        Ejecutar("INSERT INTO compradetalle (IdCompra, IdProducto, Cantidad, Precio, TotalLinea) VALUES (@p0, 'VENTA-P1', 1, 1000, 1130)", idCompra)
        ' The purchase to reprint is named through VariablesClases.Factura, with its Id as
        ' Consecutivo and TipoDocumento "01". The user's Compras flag is set before the main menu
        ' opens.
        VariablesClases.Factura = New clsFactura With {.Consecutivo = CStr(idCompra), .TipoDocumento = "01"}
        VariablesClases.Usuario.Compras = True
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            Mostrar(Forms.frmMenuPrincipal).btnReimprimirCompra.PerformClick()
            Dim r As frmImprimirDocumentoCompra = Forms.frmImprimirDocumentoCompra
            r.btnTicket.PerformClick()
            Assert.Empty(d.Textos)
        End Using
        Assert.NotNull(LibreriasTests.TextoImpreso(antes, "OFICINA PROVEEDOR TICKET"))
        Ejecutar("DELETE FROM compradetalle WHERE IdCompra = @p0", idCompra)
        Ejecutar("DELETE FROM compra WHERE Id = @p0", idCompra)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    ''' <summary>
    ''' The XML has three lines. PA and PC map to products through codigoproveedor, but PB maps to
    ''' nothing. The Emisor Numero matches the provider's Cedula. No compraxml row may be written,
    ''' and OFICINA-C, which comes after PB, keeps its stock of 5.
    ''' </summary>
    <Fact>
    Public Sub CompraXml_Version43_LineaSinProducto_NoGuardaLaCompraParcial()
        Preparar("1")
        Producto("OFICINA-A", "OFICINA A", 5, 100)
        Producto("OFICINA-C", "OFICINA C", 5, 100)
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial, Cedula) VALUES ('OFICINA PROVEEDOR XML', 'CEDULAXML')")
        Ejecutar("INSERT INTO codigoproveedor (IdProveedor, CodigoProveedor, CodigoAlmacen) VALUES (@p0, 'PA', 'OFICINA-A'), (@p0, 'PC', 'OFICINA-C')", idProv)
        Dim linea = Function(c As String) "<LineaDetalle><Codigo>1</Codigo><CodigoComercial><Tipo>01</Tipo><Codigo>" & c & "</Codigo></CodigoComercial>" &
            "<Cantidad>1</Cantidad><Detalle>OFICINA</Detalle><PrecioUnitario>100</PrecioUnitario><MontoTotal>100</MontoTotal></LineaDetalle>"
        Dim xml = Path.Combine(Application.StartupPath, "oficinacompra.xml")
        File.WriteAllText(xml, "<FacturaElectronica xmlns=""https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.3/facturaElectronica""><Clave>CLAVECOMPRA43</Clave>" &
            "<Emisor><Nombre>OFICINA</Nombre><Identificacion><Tipo>02</Tipo><Numero>CEDULAXML</Numero></Identificacion></Emisor><CondicionVenta>01</CondicionVenta><MedioPago>01</MedioPago>" &
            "<DetalleServicio>" & linea("PA") & linea("PB") & linea("PC") & "</DetalleServicio><ResumenFactura><TotalVenta>300</TotalVenta><TotalGravado>300</TotalGravado>" &
            "<TotalImpuesto>0</TotalImpuesto><TotalComprobante>300</TotalComprobante></ResumenFactura></FacturaElectronica>")
        Variables.rutaArchivoXml = xml
        Using d As New Dialogs
            Dim c = Mostrar(CType(Forms.frmCompraXml, frmCompraXml))
            c.CheckBox2.Checked = True ' Permitir ajuste: la suma de las lineas no se compara
            c.cmdGuardar.PerformClick()
        End Using
        ' La linea PB no tiene producto: no se guarda ninguna compra ni sube existencia.
        Assert.Null(Escalar("SELECT Id FROM compraxml WHERE ClaveCompra = 'CLAVECOMPRA43'"))
        Assert.Equal(5.0, CDbl(Escalar("SELECT Existencia FROM productos WHERE Codigo = 'OFICINA-C'")))
        Variables.rutaArchivoXml = ""
        File.Delete(xml)
        Ejecutar("DELETE FROM compraxml WHERE ClaveCompra = 'CLAVECOMPRA43'")
        ' Purchase rows, kardex rows and mappings of this provider are all deleted, whether or not
        ' the form wrote any.
        Ejecutar("DELETE FROM compradetalle WHERE IdCompra IN (SELECT Id FROM compra WHERE IdProveedor = @p0)", idProv)
        Ejecutar("DELETE FROM compra WHERE IdProveedor = @p0", idProv)
        Ejecutar("DELETE FROM kardex WHERE IdProducto IN ('OFICINA-A', 'OFICINA-C')")
        Ejecutar("DELETE FROM productos WHERE Codigo IN ('OFICINA-A', 'OFICINA-C')")
        Ejecutar("DELETE FROM codigoproveedor WHERE IdProveedor = @p0", idProv)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    <Fact>
    Public Sub VerXmlCompra_CodigoConEquivalencia_MuestraElCodigoDelAlmacen()
        Preparar("1")
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial, Cedula) VALUES ('OFICINA PROVEEDOR VER', 'CEDULAVERXML')")
        Ejecutar("INSERT INTO codigoproveedor (IdProveedor, CodigoProveedor, CodigoAlmacen) VALUES (@p0, 'PV', 'OFICINA-V')", idProv)
        Dim xml = Path.Combine(Application.StartupPath, "Email", "oficinaver.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(xml))
        ' The same file is rewritten for each schema: 4.3 with Codigo, 4.4 with CodigoCABYS. Each
        ' run must show the store code OFICINA-V in column 9, mapped from PV.
        For Each cabys In {"<Codigo>1</Codigo>", "<CodigoCABYS>1</CodigoCABYS>"} ' versiones 4.3 y 4.4
            File.WriteAllText(xml, "<FacturaElectronica xmlns=""https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v" & If(cabys.Contains("CABYS"), "4.4", "4.3") & "/facturaElectronica"">" &
                "<Clave>CLAVEVERXML</Clave><NumeroConsecutivo>1</NumeroConsecutivo><Emisor><Nombre>OFICINA</Nombre><Identificacion><Tipo>02</Tipo><Numero>CEDULAVERXML</Numero></Identificacion></Emisor>" &
                "<DetalleServicio><LineaDetalle>" & cabys & "<CodigoComercial><Tipo>01</Tipo><Codigo>PV</Codigo></CodigoComercial><Cantidad>1</Cantidad><UnidadMedida>Unid</UnidadMedida>" &
                "<Detalle>OFICINA</Detalle><PrecioUnitario>100</PrecioUnitario><MontoTotal>100</MontoTotal></LineaDetalle></DetalleServicio><ResumenFactura><TotalVenta>100</TotalVenta>" &
                "<TotalGravado>100</TotalGravado><TotalImpuesto>0</TotalImpuesto><TotalComprobante>100</TotalComprobante></ResumenFactura></FacturaElectronica>")
            Using d As New Dialogs
                Dim l = Mostrar(CType(Forms.frmListaXmlCompra, frmListaXmlCompra))
                l.rdbVerTodos.Checked = True
                l.cmdBuscarFacturas.PerformClick()
                ' Messages are pumped until cmdBuscarFacturas is enabled again, which the test
                ' takes as the end of the search.
                While Not l.cmdBuscarFacturas.Enabled
                    Application.DoEvents()
                End While
                Elegir(l.dvgLista, "CLAVEVERXML")
                CType(l.Controls.Find("cmdVerXml", True)(0), Button).PerformClick()
                Dim f As frmVerXmlCompra = Forms.frmVerXmlCompra
                Assert.Empty(d.Textos)
                Assert.Equal("OFICINA-V", f.dvgLista.Item(9, 0).Value)
                ' The viewer is closed so the next pass opens it again with the rewritten file.
                f.Close()
            End Using
        Next
        File.Delete(xml)
        Ejecutar("DELETE FROM codigoproveedor WHERE IdProveedor = @p0", idProv)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
    End Sub

    ''' <summary>
    ''' A record with a null RespuestaHacienda must still be listed; Elegir throws if the invoice is
    ''' missing.
    ''' </summary>
    <Fact>
    Public Sub ReporteFacturaElectronica_DocumentoSinRespuesta_SeLista()
        Preparar("1")
        Dim id = Insertar("INSERT INTO factura (IdCliente, Fecha, Condicion, Total) VALUES (1, NOW(), 'Contado', 1130)")
        Ejecutar("INSERT INTO facturaelectronica (ConsecutivoInterno, TipoDocumento, IdCliente, RespuestaHacienda) VALUES (@p0, 1, 1, NULL)", id)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnListaFacuraElectronica.PerformClick()
            Dim r As frmReporteFacturaElectronica = Forms.frmReporteFacturaElectronica
            r.RadioButton1.Checked = True
            r.btnBuscar.PerformClick()
            Elegir(r.dgvLista, id)
        End Using
        Ejecutar("DELETE FROM facturaelectronica WHERE ConsecutivoInterno = @p0 AND TipoDocumento = 1", id)
        Ejecutar("DELETE FROM factura WHERE Id = @p0", id)
    End Sub

    ''' <summary>
    ''' BorrarArchivos is called directly. .XML and .Pdf must survive, so extensions are matched
    ''' without regard to case, while .txt is deleted.
    ''' </summary>
    <Fact>
    Public Sub DescargaCorreos_LimpiezaDeAdjuntos_GuardaXmlYPdfConExtensionEnMayusculas()
        Preparar("1")
        Dim carpeta = Path.Combine(Application.StartupPath, "Email")
        Directory.CreateDirectory(carpeta)
        For Each nombre In {"ADJUNTO.XML", "ADJUNTO.Pdf", "ADJUNTO.txt"}
            File.WriteAllText(Path.Combine(carpeta, nombre), "ADJUNTO")
        Next
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesCompras).btnDEscargas.PerformClick()
            Dim f As frmDescargaCorreos = Forms.frmDescargaCorreos
            f.BorrarArchivos() ' lo que hace la descarga tras guardar los adjuntos
        End Using
        Assert.True(File.Exists(Path.Combine(carpeta, "ADJUNTO.XML")))
        Assert.True(File.Exists(Path.Combine(carpeta, "ADJUNTO.Pdf")))
        Assert.False(File.Exists(Path.Combine(carpeta, "ADJUNTO.txt")))
        File.Delete(Path.Combine(carpeta, "ADJUNTO.XML"))
        File.Delete(Path.Combine(carpeta, "ADJUNTO.Pdf"))
    End Sub

    ''' <summary>
    ''' One ticket at 00:30 and one at 10:00 on the same day must both fall inside a one-day range:
    ''' 300 + 150 = 450.
    ''' </summary>
    <Fact>
    Public Sub ReporteVentasXcaja_TiqueteDeMadrugada_EntraEnLaListaYElTotal()
        Preparar("1")
        Dim idCaja = Insertar("INSERT INTO terminales (Nombre) VALUES ('OFICINA CAJA MADRUGADA')")
        Dim dia As New Date(2014, 6, 5)
        Ejecutar("INSERT INTO tiquete (IdCliente, IdCaja, Fecha, MedioPago, Condicion, Total) VALUES (1, @p0, @p1, 'Efectivo', 'Contado', 300), (1, @p0, @p2, 'Efectivo', 'Contado', 150)", idCaja, dia.AddMinutes(30), dia.AddHours(10))
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnVentasXcaja.PerformClick()
            Dim r As frmReporteVentasXcaja = Forms.frmReporteVentasXcaja
            r.cmbCaja.SelectedValue = idCaja
            r.datInicio.Value = dia
            r.datFinal.Value = dia
            r.cmdFiltrar.PerformClick()
            Assert.Equal(2, r.dgvDatos.RowCount)
            Assert.Equal(450.0, CDbl(r.txtTotalCosto.Text))
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM tiquete WHERE IdCaja = @p0", idCaja)
        Ejecutar("DELETE FROM terminales WHERE Id = @p0", idCaja)
    End Sub

    <Fact>
    Public Sub ReporteVentasXfecha_ImprimirDesdeLaVistaPrevia_ImprimeLasVentas()
        Preparar("1")
        Dim idCliente = Insertar("INSERT INTO clientes (NombreComercial) VALUES ('OFICINA CLIENTE IMPRESO')")
        Dim dia As New Date(2014, 6, 7)
        Ejecutar("INSERT INTO tiquete (IdCliente, Fecha, MedioPago, Condicion, Total) VALUES (@p0, @p1, 'Efectivo', 'Contado', 300)", idCliente, dia.AddHours(10))
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnVentasXfecha.PerformClick()
            Dim r As frmReporteVentasXfecha = Forms.frmReporteVentasXfecha
            r.datInicio.Value = dia
            r.datFinal.Value = dia
            r.cmdBuscar.PerformClick()
            ImprimirTrasLaVistaPrevia(r.PrintReporte)
            Assert.Empty(d.Textos)
        End Using
        Assert.NotNull(LibreriasTests.TextoImpreso(antes, "OFICINA CLIENTE IMPRESO"))
        Ejecutar("DELETE FROM tiquete WHERE IdCliente = @p0", idCliente)
        Ejecutar("DELETE FROM clientes WHERE Id = @p0", idCliente)
    End Sub

    <Fact>
    Public Sub ReporteVentasXfecha_ConsultaFallida_MuestraElError()
        Preparar("1")
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesVentas).btnVentasXfecha.PerformClick()
            Dim r As frmReporteVentasXfecha = Forms.frmReporteVentasXfecha
            ' En una lambda: Mono inicia ConexionDB al compilar el metodo que lo nombra, antes de Preparar.
            Dim fijar As Action(Of String) = Sub(c) ConexionDB.CadenaConexion = c
            Try
                fijar(Pos.Cadena.Replace("Database=" & Pos.BaseDatos, "Database=pos_inexistente"))
                r.cmdBuscar.PerformClick()
            Finally
                ' The Finally restores the working string even if the click throws, so later tests
                ' can still connect.
                fijar(Pos.Cadena)
            End Try
            Assert.Contains(d.Textos, Function(t) t.StartsWith("ERROR: "))
        End Using
    End Sub

    ''' <summary>
    ''' A purchase at 00:30 of a product with CodigoTarifa "08" must add its 130 tax to lblIva08,
    ''' with a total of 1130.
    ''' </summary>
    <Fact>
    Public Sub ReporteComprasXiva_CompraDeMadrugada_SumaSuImpuesto()
        Preparar("1")
        Producto("OFICINA-IVA", "OFICINA COMPRA IVA", 0, 1000)
        Ejecutar("UPDATE productos SET CodigoTarifa = '08' WHERE Codigo = 'OFICINA-IVA'")
        Dim idProv = Insertar("INSERT INTO proveedores (NombreComercial) VALUES ('OFICINA PROVEEDOR IVA')")
        Dim dia As New Date(2014, 6, 6)
        Dim idCompra = Insertar("INSERT INTO compra (IdProveedor, Fecha, ImpVenta, SubTotal, Total) VALUES (@p0, @p1, 130, 1000, 1130)", idProv, dia.AddMinutes(30))
        Ejecutar("INSERT INTO compradetalle (IdCompra, IdProducto, Cantidad, Precio, Impuesto, TotalLinea) VALUES (@p0, 'OFICINA-IVA', 1, 1000, 13, 1000)", idCompra)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesCompras).btnComprasXiva.PerformClick()
            Dim r As frmReporteComprasXiva = Forms.frmReporteComprasXiva
            r.datInicio.Value = dia
            r.datFinal.Value = dia
            r.cmdBuscarFacturas.PerformClick()
            Assert.Equal(1, r.dgvDatos.RowCount)
            Assert.Equal(130.0, CDbl(r.lblIva08.Text))
            Assert.Equal(1130.0, CDbl(r.lblTotal.Text))
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM compradetalle WHERE IdCompra = @p0", idCompra)
        Ejecutar("DELETE FROM compra WHERE Id = @p0", idCompra)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", idProv)
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-IVA'")
    End Sub

    ''' <summary>
    ''' The inventory value report is printed through the preview path; the printed text must
    ''' include the product.
    ''' </summary>
    <Fact>
    Public Sub ReporteInventarioValor_ImprimirDesdeLaVistaPrevia_ImprimeLosProductos()
        Preparar("1")
        Producto("OFICINA-VAL", "OFICINA VALOR IMPRESO", 3, 250)
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesInventario).btnValorInventario.PerformClick()
            Dim r As frmReporteInventarioValor = Forms.frmReporteInventarioValor
            ImprimirTrasLaVistaPrevia(r.PrintReporte)
            Assert.Empty(d.Textos)
        End Using
        Assert.NotNull(LibreriasTests.TextoImpreso(antes, "OFICINA VALOR IMPRESO"))
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-VAL'")
    End Sub

    <Fact>
    Public Sub ReporteInventarioMaxyMin_TodosLosProductos_ListaSinElegirProveedor()
        Preparar("1")
        Producto("OFICINA-MIN", "OFICINA BAJO MINIMO", 1, 100)
        Using d As New Dialogs
            Mostrar(Forms.frmMenuReportesInventario).btnMaxYMin.PerformClick()
            Dim r As frmReporteInventarioMaxyMin = Forms.frmReporteInventarioMaxyMin
            ' RadioButton1, checked on opening, lists all products without choosing a provider;
            ' Elegir then checks that OFICINA-MIN is among them.
            Assert.True(r.RadioButton1.Checked)
            r.btnFiltrar.PerformClick()
            Elegir(r.dgvDatos, "OFICINA-MIN")
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM productos WHERE Codigo = 'OFICINA-MIN'")
    End Sub
End Class
