Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports PointOfSale

' Formas de venta probadas por sus pantallas llamadoras. Base de datos: `pos` (POS_TEST_DB cambia el nombre).
Public Module Pos
    ''' <summary>
    ''' Same rule as in ServiciosWebTests: "pos" unless POS_TEST_DB is set.
    ''' </summary>
    Public ReadOnly BaseDatos As String = If(Environment.GetEnvironmentVariable("POS_TEST_DB"), "pos")
    ' "Server=...;Database" para que Funciones.ExtraerServidor halle el servidor al que hace ping el cobro.
    Public ReadOnly Cadena As String = $"Server=localhost;Database={BaseDatos};user id=pos;password=pos;port=3306;"

    Public Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Parameters bind as in Ejecutar. ExecuteScalar gives Nothing when there is no row and DBNull
    ''' for a NULL column. For that reason, MAX(Id) is wrapped in IFNULL wherever the table may be
    ''' empty before CInt.
    ''' </summary>
    Public Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Contesta una vez la ventana modal de tipo T que abra el código de la pantalla.</summary>
    Public Function Responder(Of T As Form)(accion As Action(Of T)) As Timer
        ' This is a WinForms timer, so its ticks run on the UI thread. They fire while a modal
        ' dialog opened by the code under test is pumping messages, and that is how the callback
        ' can answer a dialog that blocks the caller.
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   ' The first open form of type T is taken, but only once it is
                                   ' Visible. This avoids acting on an instance that exists but
                                   ' has not been shown yet.
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If f IsNot Nothing AndAlso f.Visible Then
                                       ' The timer is stopped before the action, so the action
                                       ' runs once even if the dialog takes a while to close.
                                       reloj.Stop()
                                       accion(f)
                                   End If
                               End Sub
        reloj.Start()
        ' The timer is returned so callers can hold it in a Using. Disposing it ends the polling
        ' even if the dialog never appeared.
        Return reloj
    End Function

    ''' <summary>Sesión detrás del login: terminal, cajero, empresa y un producto de 1000 con 13 %.</summary>
    Public Sub Preparar(modo As String)
        ' Mono puede correr el inicializador de ConexionDB (String.Format(PathBaseDatos)) al compilar el
        ' método que lo nombra, así que la cadena se fija antes, en otro método.
        Variables.PathBaseDatos = Cadena
        ' This comes after PathBaseDatos is set, which keeps the order the comment above requires.
        FijarConexion()
        Variables.FolderSalida = Application.StartupPath & "/"
        ' ModoUso is set before Form1 opens and again just after. That way the mode under test is
        ' in effect whatever Form1's load does with it.
        Variables.ModoUso = modo
        Variables.ImpPapel = "80MM"
        Variables.RespuestaH = ""
        ' Both the terminal printer and, further down, the kitchen printer are "PDF".
        VariablesClases.Terminal = New clsTerminales With {.Id = 1, .Nombre = "CAJA 1", .ImpPtoVenta = "PDF"}
        VariablesClases.Cajero = New clsCajeros With {.Id = 1, .Nombre = "CAJERO 1"}
        VariablesClases.Empresa = New clsEmpresa With {.CodigoActividad = "523501", .Cedula = "3101123456", .CodigoPais = "506", .Terminal = "00001", .CasaMatriz = "001", .NombreComercial = "MI TIENDA"}
        VariablesClases.Ticket = New clsTicket With {.Medida = "80MM", .Encabezado1 = "MI TIENDA"}
        VariablesClases.Usuario = New clsUsuario With {.Nombre = "VENTAADMIN", .Tipo = "1"}
        AbrirForm1()
        Variables.ModoUso = modo
        Variables.ImpresoraCocina = "PDF"
        ' Product VENTA-P1 costs 1000 with a 13 % tariff, so one unit totals 1130 and two total
        ' 2260. ON DUPLICATE KEY resets price, tariff, stock and state on reruns, so each test
        ' starts from these values.
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Precio1, Precio2, Precio3, Pvp, Tarifa, Existencia, Estado, UnidadMedida) VALUES ('VENTA-P1', 'CAFE VENTA', 1000, 1000, 1000, 1130, 13, 100, 1, 'Unid') ON DUPLICATE KEY UPDATE Precio1 = 1000, Tarifa = 13, Existencia = 100, Estado = 1")
    End Sub

    ' Las pantallas se abren como hijas MDI de Form1, que debe estar a la vista para que carguen.
    Private Sub AbrirForm1()
        ' CrearJson escribe en Application.StartupPath\Json (en el programa, la misma carpeta).
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Json"))
        ' The current Conf.txt is saved, or Nothing if there is none, so Cerrar can restore the
        ' file or delete it.
        ConfPrevio = If(File.Exists(ConfTxt()), File.ReadAllText(ConfTxt()), Nothing)
        ' The file uses the same three-line layout as in ServiciosWebTests, but the output folder
        ' is StartupPath while the file itself lives in the program's folder.
        File.WriteAllText(ConfTxt(), Cadena & vbLf & Application.StartupPath & "/" & vbLf & "1" & vbLf)
        ' Messages from Form1's startup land in a Dialogs scope of their own, so they do not reach
        ' any test's Textos.
        Using New Dialogs
            Global.PointOfSale.My.MyProject.Forms.Form1.Show()
            Application.DoEvents()
        End Using
    End Sub

    ' Conf.txt de la carpeta del programa tal como estaba antes de la prueba; Cerrar lo repone.
    Private ConfPrevio As String

    ''' <summary>
    ''' Conf.txt is resolved against the program's folder from My.Application, not
    ''' Application.StartupPath.
    ''' </summary>
    Private Function ConfTxt() As String
        Return Path.Combine(Global.PointOfSale.My.MyProject.Application.Info.DirectoryPath, "Conf.txt")
    End Function

    ''' <summary>
    ''' This sets the same connection string that Preparar has already put in PathBaseDatos.
    ''' </summary>
    Private Sub FijarConexion()
        ConexionDB.CadenaConexion = Cadena
    End Sub

    Public Sub Cerrar()
        ' ToList takes a copy because disposing a form removes it from OpenForms during the loop.
        ' Only forms from the PointOfSale assembly are disposed.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Assembly Is GetType(Form1).Assembly Then f.Dispose()
        Next
        ' The My.Forms default instances are reset to Nothing, so the next access builds a new
        ' form instead of returning one left by an earlier test.
        Global.PointOfSale.My.MyProject.Forms.frmGestionTactil = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmRestaurante = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmCobroTactil = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmCambio = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmFactura = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmCobro = Nothing
        Global.PointOfSale.My.MyProject.Forms.Form1 = Nothing
        ' If there was no Conf.txt before the test, the one written by AbrirForm1 is deleted.
        ' Otherwise, the saved text is restored.
        If ConfPrevio Is Nothing Then File.Delete(ConfTxt()) Else File.WriteAllText(ConfTxt(), ConfPrevio)
    End Sub
End Module

''' <summary>
''' xUnit calls Dispose after every test, so Cerrar restores forms and Conf.txt even when an
''' assertion fails. Each test calls Preparar itself: mode "3" with the touch screen, "2" with the
''' restaurant screen and "1" with frmFactura.
''' </summary>
Public Class VentaTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
    End Sub

    ''' <summary>
    ''' The default instance is shown and the message loop is pumped once so its Load code runs
    ''' before the test uses the grid.
    ''' </summary>
    Private Shared Function Tactil() As frmGestionTactil
        Dim f = Global.PointOfSale.My.MyProject.Forms.frmGestionTactil
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' CargarProducto takes the product code and quantity from Variables, so both are set before
    ''' the call.
    ''' </summary>
    Private Shared Sub AgregarLinea(cantidad As Double)
        Variables.PasaCodigo = "VENTA-P1"
        Variables.PasaCantidad = cantidad
        Global.PointOfSale.My.MyProject.Forms.frmGestionTactil.CargarProducto()
    End Sub

    <Fact>
    Public Sub GestionTactil_CantidadPorInputBox_CobroTactil_GuardaTiquetePendiente_YMuestraCambio()
        Preparar("3")
        ' The codigoplus row is deleted first so the insert cannot leave a duplicate from an
        ' earlier run.
        Ejecutar("DELETE FROM codigoplus WHERE Codigo = 'VENTA-P1'")
        Ejecutar("INSERT INTO codigoplus (Codigo, Detalle, Foto) VALUES ('VENTA-P1', 'CAFE VENTA', '')")
        ' antes is the highest tiquete Id before the sale, or 0 on an empty table. It is used
        ' later to prove a new row was added.
        Dim antes = CInt(Escalar("SELECT IFNULL(MAX(Id), 0) FROM tiquete"))
        Using d As New Dialogs
            Dim f = Tactil()
            ' El botón del producto abre frmInputBox; su cantidad entra a la línea.
            Dim boton As New Button With {.Tag = "VENTA-P1"}
            ' The responder must be running before the handler is invoked, because frmInputBox is
            ' modal and the Invoke call does not return until it closes.
            Using Responder(Of frmInputBox)(Sub(i)
                                                i.txtCantidad.Text = "2"
                                                i.btnAceptar.PerformClick()
                                            End Sub)
                f.GetType().GetMethod("btn_done_clicked2", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {boton, EventArgs.Empty})
            End Using
            Assert.Equal(1, f.dgvDatos.RowCount)
            Assert.Equal(2.0, CDbl(f.dgvDatos.Item(2, 0).Value))

            f.btnCobro.PerformClick()
            Dim c = Global.PointOfSale.My.MyProject.Forms.frmCobroTactil
            ' 2 × 1000 = 2000, plus 13 % = 2260, shown with a thousands separator and two
            ' decimals.
            Assert.Equal("2,260.00", c.lblTotal.Text)
            Assert.Equal("Tiquete electrónico", c.lblOperacion.Text)
            ' Paying 3000 against 2260 leaves 740, which frmCambio must show.
            c.txtPago.Text = "3000"
            c.cmdGuardar.PerformClick()
            Application.DoEvents()
            Assert.Empty(d.Textos)

            Dim id = CInt(Escalar("SELECT MAX(Id) FROM tiquete"))
            Assert.True(id > antes)
            Assert.Equal(2260.0, CDbl(Escalar("SELECT Total FROM tiquete WHERE Id = @p0", id)))
            Assert.Equal(2.0, CDbl(Escalar("SELECT Cantidad FROM tiquetedetalle WHERE IdTiquete = @p0 AND IdProducto = 'VENTA-P1'", id)))
            ' The facturaelectronica row is looked up by tiquete Id with TipoDocumento 4. Its
            ' EstadoEnvio is still "Pendiente" right after the sale.
            Assert.Equal("Pendiente", Escalar("SELECT EstadoEnvio FROM facturaelectronica WHERE ConsecutivoInterno = @p0 AND TipoDocumento = 4", id))

            Dim cambio = Global.PointOfSale.My.MyProject.Forms.frmCambio
            Assert.True(cambio.Visible)
            Assert.Equal("740.00", cambio.lblVuelto.Text)
            Assert.Equal("Tiquete electrónico", cambio.lblOperacion.Text)
            cambio.btnAceptar.PerformClick()
            ' Accepting the change screen empties the sale grid.
            Assert.Equal(0, f.dgvDatos.RowCount)
        End Using
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("abc")>
    Public Sub CobroTactil_PagoVacioONoNumerico_SeRechaza(pago As String)
        Preparar("3")
        Dim antes = CInt(Escalar("SELECT COUNT(*) FROM tiquete"))
        Using d As New Dialogs
            ' The form is created directly rather than through a caller screen, so the caller's
            ' name and the total label are filled by hand.
            Variables.NombreForm = "GestionTactil"
            Dim c As New frmCobroTactil
            c.lblTotal.Text = "1,130.00"
            c.Show()
            c.txtPago.Text = pago
            c.cmdGuardar.PerformClick()
            Application.DoEvents()
            Assert.Contains("Monto no es valido...!!!", d.Textos)
            Assert.False(c.IsDisposed)
            Assert.True(c.cmdGuardar.Enabled)
            c.Dispose()
        End Using
        Assert.Equal(antes, CInt(Escalar("SELECT COUNT(*) FROM tiquete")))
    End Sub

    <Fact>
    Public Sub CobroTactil_PagoInsuficiente_NoGuarda()
        Preparar("3")
        Dim antes = CInt(Escalar("SELECT COUNT(*) FROM tiquete"))
        Using d As New Dialogs
            Variables.NombreForm = "GestionTactil"
            Dim c As New frmCobroTactil
            c.lblTotal.Text = "1,130.00"
            c.Show()
            ' The keypad enters 100, which is below the 1130 total, so printing is refused before
            ' anything is saved.
            c.btn1.PerformClick()
            c.btn0.PerformClick()
            c.btn0.PerformClick()
            c.cmdImprimir.PerformClick()
            Assert.Contains("El valor del pago es Insuficiente...!!!", d.Textos)
            Assert.False(c.IsDisposed)
            c.Dispose()
        End Using
        Assert.Equal(antes, CInt(Escalar("SELECT COUNT(*) FROM tiquete")))
    End Sub

    <Fact>
    Public Sub EditarLineaVenta_DevuelveLaLineaCalculada_YSalirLaDejaIgual()
        Preparar("3")
        Using d As New Dialogs
            Dim f = Tactil()
            AgregarLinea(1)
            ' The double-click handler is private and is reached through reflection. CurrentCell
            ' is set to cell (0, 0) to match the event args.
            Dim editar = f.GetType().GetMethod("dgvDatos_CellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
            f.dgvDatos.CurrentCell = f.dgvDatos.Item(0, 0)
            Using Responder(Of frmEditarLineaVenta)(Sub(x)
                                                        x.txtCantidad.Text = "3"
                                                        x.txtDescuento.Text = "10"
                                                        x.btnAceptar.PerformClick()
                                                    End Sub)
                editar.Invoke(f, {f.dgvDatos, New DataGridViewCellEventArgs(0, 0)})
            End Using
            ' Columns 2 to 7 of the edited line read quantity 3, price 1000, 10 % discount, tariff
            ' 13, discount 300 (10 % of 3 × 1000) and 3000 before discount.
            Assert.Equal({"3.00", "1000.00", "10.00", "13.00", "300.00", "3000.00"},
                         Enumerable.Range(2, 6).Select(Function(i) CStr(f.dgvDatos.Item(i, 0).Value)))
            ' (3000 - 300) + 13 % = 3051.
            Assert.Equal(3051.0, CDbl(f.GetType().GetField("txtTotal", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f)))

            ' Salir must drop the typed 9, so the line keeps quantity 3.
            Using Responder(Of frmEditarLineaVenta)(Sub(x)
                                                        x.txtCantidad.Text = "9"
                                                        x.btnSalir.PerformClick()
                                                    End Sub)
                editar.Invoke(f, {f.dgvDatos, New DataGridViewCellEventArgs(0, 0)})
            End Using
            Assert.Equal("3.00", CStr(f.dgvDatos.Item(2, 0).Value))
            Assert.Empty(d.Textos)
            ' The line is removed from the grid before the Dialogs scope ends.
            f.dgvDatos.Rows.Clear()
        End Using
    End Sub

    <Fact>
    Public Sub ListaActividadEmisor_TrasClaveDeAdministrador_CambiaLaActividadDeLaVenta()
        Preparar("3")
        ' The admin user is recreated with a known password. The login is then given the password
        ' in uppercase and still leads to the list.
        Ejecutar("DELETE FROM usuarios WHERE Nombre = 'VENTAADMIN'")
        Ejecutar("INSERT INTO usuarios (Nombre, Clave, Tipo) VALUES ('VENTAADMIN', 'claveventa', 1)")
        Ejecutar("DELETE FROM actividadesemisor WHERE Codigo = 'EMI001'")
        Ejecutar("INSERT INTO actividadesemisor (Codigo, Descripcion) VALUES ('EMI001', 'ACTIVIDAD VENTA')")
        Using d As New Dialogs
            Dim f = Tactil()
            f.btnActividadEmisor.PerformClick()
            Dim login = Global.PointOfSale.My.MyProject.Forms.frmLoginAdministracion
            login.txtClave.Text = "CLAVEVENTA"
            login.btnAceptar.PerformClick()
            Dim lista = Global.PointOfSale.My.MyProject.Forms.frmListaActividadEmisor
            Assert.True(lista.Visible)
            ' Single throws if EMI001 is missing or appears twice, which is why the row is deleted
            ' before it is inserted.
            Dim fila = lista.dvgDatos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "EMI001")
            lista.dvgDatos.CurrentCell = fila.Cells(0)
            lista.btnAceptar.PerformClick()
            Assert.Equal("EMI001", f.lblActividadEmisor.Text)
            Assert.Empty(d.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub ListaActividadReceptor_MuestraSoloLasDelCliente_YPasaLaElegida()
        Preparar("3")
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio) VALUES ('CLIENTE VENTA', 'Contado', 'Precio 1')")
        Dim idCliente = CInt(Escalar("SELECT MAX(Id) FROM clientes"))
        ' @p0 is used twice, so both REC001 and REC002 belong to the new client. REC999 belongs to
        ' client 1 and must be filtered out of the list.
        Ejecutar("INSERT INTO actividadesreceptor (IdCliente, Codigo, Descripcion) VALUES (@p0, 'REC001', 'UNA'), (@p0, 'REC002', 'DOS'), (1, 'REC999', 'OTRO CLIENTE')", idCliente)
        Using d As New Dialogs
            Dim f = Tactil()
            ' The list filters by VariablesClases.Cliente.Id, so the client is set before the
            ' button is pressed.
            VariablesClases.Cliente.Id = idCliente
            f.btnActividadReceptor.PerformClick()
            Dim lista = Global.PointOfSale.My.MyProject.Forms.frmListaActividadReceptor
            Assert.Equal({"REC001", "REC002"}, lista.dvgDatos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
            lista.dvgDatos.CurrentCell = lista.dvgDatos.Item(0, 1)
            lista.btnAceptar.PerformClick()
            Assert.Equal("REC002", f.lblActividadReceptor.Text)
            Assert.Empty(d.Textos)
        End Using
        ' LIKE 'REC%' removes all three rows inserted above.
        Ejecutar("DELETE FROM actividadesreceptor WHERE Codigo LIKE 'REC%'")
    End Sub

    <Fact>
    Public Sub MessageBox_MuestraElErrorDeConsecutivo()
        Preparar("1")
        ' An empty Consecutivo is what leads VerificarConsecutivo to show the communication error
        ' in frmMessageBox.
        VariablesClases.Factura = New clsFactura With {.Consecutivo = ""}
        Dim mostrado As String = Nothing
        Using d As New Dialogs
            ' The message text is captured inside the timer callback, before the dialog is closed,
            ' and compared once the call has returned.
            Using Responder(Of frmMessageBox)(Sub(m)
                                                  mostrado = m.lblMensaje.Text
                                                  m.btnAceptar.PerformClick()
                                              End Sub)
                Funciones.VerificarConsecutivo()
            End Using
        End Using
        Assert.Equal(Variables.msjError, mostrado)
        Assert.StartsWith("Se detecto un error de comunicación", mostrado)
    End Sub

    <Fact>
    Public Sub Restaurante_ImprimirComanda_GuardaLaOrdenDeLaMesa_YLaImprimeEnCocina()
        Preparar("2")
        Variables.ImpresoraCocina = "PDF"
        ' A new free table (Estado 0) in zone 1 is created. Sending the order must change its
        ' Estado to 1.
        Ejecutar("INSERT INTO mesas (Nombre, Estado, IdZona) VALUES ('MESA VENTA', 0, 1)")
        Dim mesa = CInt(Escalar("SELECT MAX(Id) FROM mesas"))
        Using d As New Dialogs
            Dim r = Global.PointOfSale.My.MyProject.Forms.frmRestaurante
            r.Show()
            Application.DoEvents()
            ' These labels are filled by hand with the values that choosing a table would leave.
            r.lblCodigoZona.Text = "1"
            r.lblCodigoMesa.Text = mesa.ToString()
            r.lblCodigoMesero.Text = "1"
            r.txtImpServ.Text = "0"
            Variables.PasaCodigo = "VENTA-P1"
            Variables.PasaCantidad = 2
            r.CargarProducto()
            Assert.Equal(1, r.dgvDatos.RowCount)
            r.btnComanda.PerformClick()
            Dim c = Global.PointOfSale.My.MyProject.Forms.frmImprimirComanda
            Assert.True(c.Visible)
            c.txtNota.Text = "SIN AZUCAR"
            c.btnImprimir.PerformClick()
            ' Exactly one message must appear. It has two spaces before the colon.
            Assert.Equal({"Nueva orden creada Mesa  : " & mesa}, d.Textos)
            Assert.Equal(0, r.dgvDatos.RowCount)
        End Using
        ' The order is found by table, Estado 1 and the note typed on frmImprimirComanda. Its
        ' detail row must carry the 2 units.
        Dim orden = CInt(Escalar("SELECT Id FROM temp WHERE IdMesa = @p0 AND Estado = 1 AND Nota = 'SIN AZUCAR'", mesa))
        Assert.Equal(2.0, CDbl(Escalar("SELECT Cantidad FROM tempdetalle WHERE IdTemp = @p0 AND IdProducto = 'VENTA-P1'", orden)))
        Assert.Equal(1, CInt(Escalar("SELECT Estado FROM mesas WHERE Id = @p0", mesa)))
    End Sub
    <Fact>
    Public Sub Factura_CobroGuarda_YCambioMuestraElVuelto_YLimpiaLaVenta()
        Preparar("1")
        Dim antes = CInt(Escalar("SELECT IFNULL(MAX(Id), 0) FROM tiquete"))
        Using d As New Dialogs
            Dim f = Global.PointOfSale.My.MyProject.Forms.frmFactura
            f.Show()
            Variables.PasaCodigo = "VENTA-P1"
            f.CargarProducto()
            f.txtCantidad.Text = "1"
            f.AgregarLineaDetalle()
            f.btnCobro.PerformClick()
            Dim c = Global.PointOfSale.My.MyProject.Forms.frmCobro
            c.txtPago.Text = "2000"
            ' The handler is private, so an Enter keypress is sent to it through reflection before
            ' saving. The payment is 2000 against 1130, which leaves 870.
            c.GetType().GetMethod("txtPago_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {c.txtPago, New KeyPressEventArgs(ChrW(13))})
            c.cmdGuardar.PerformClick()
            Dim cambio = Global.PointOfSale.My.MyProject.Forms.frmCambio
            Assert.True(cambio.Visible)
            Assert.Equal("Tiquete electrónico", cambio.lblOperacion.Text)
            Assert.Equal("1,130.00", cambio.lblTotal.Text)
            Assert.Equal("870.00", cambio.lblVuelto.Text)
            cambio.btnAceptar.PerformClick()
            Assert.Equal(0, f.dgvDatos.RowCount)
            Assert.Empty(d.Textos)
        End Using
        Dim id = CInt(Escalar("SELECT MAX(Id) FROM tiquete"))
        Assert.True(id > antes)
        Assert.Equal("Pendiente", Escalar("SELECT EstadoEnvio FROM facturaelectronica WHERE ConsecutivoInterno = @p0 AND TipoDocumento = 4", id))
    End Sub

    <Fact>
    Public Sub Restaurante_CobroTactilImprime_GuardaElTiquete()
        Preparar("2")
        Ejecutar("INSERT INTO mesas (Nombre, Estado, IdZona) VALUES ('MESA VENTA', 0, 1)")
        Dim mesa = CInt(Escalar("SELECT MAX(Id) FROM mesas"))
        Dim antes = CInt(Escalar("SELECT IFNULL(MAX(Id), 0) FROM tiquete"))
        Using d As New Dialogs
            Dim r = Global.PointOfSale.My.MyProject.Forms.frmRestaurante
            r.Show()
            Application.DoEvents()
            ' Lo que deja frmSaleccionarMesa al elegir la mesa.
            r.lblCodigoZona.Text = "1"
            r.lblCodigoMesa.Text = mesa.ToString()
            r.lblCodigoMesero.Text = "1"
            r.txtImpServ.Text = "0"
            Variables.PasaCodigo = "VENTA-P1"
            Variables.PasaCantidad = 1
            r.CargarProducto()
            r.btnCobro.PerformClick()
            Dim c = Global.PointOfSale.My.MyProject.Forms.frmCobroTactil
            c.txtPago.Text = "2000"
            c.cmdImprimir.PerformClick()
            Application.DoEvents()
            Assert.Empty(d.Textos)
            Assert.True(Global.PointOfSale.My.MyProject.Forms.frmCambio.Visible)
        End Using
        Dim id = CInt(Escalar("SELECT MAX(Id) FROM tiquete"))
        Assert.True(id > antes)
        Assert.Equal(1130.0, CDbl(Escalar("SELECT Total FROM tiquete WHERE Id = @p0", id)))
    End Sub

    ' Vende en frmFactura una factura electrónica de un VENTA-P1 al cliente y acepta el cambio; devuelve su Id.
    Private Shared Function VenderFactura(idCliente As Integer) As Integer
        ' PasaCodigo first carries the client Id for CargarCliente and then the product code for
        ' CargarProducto, so the order of these steps matters.
        Dim f = Global.PointOfSale.My.MyProject.Forms.frmFactura
        f.Show()
        Variables.PasaCodigo = idCliente
        f.CargarCliente()
        f.cmbDocumento.SelectedIndex = 0
        Variables.PasaCodigo = "VENTA-P1"
        f.CargarProducto()
        f.txtCantidad.Text = "1"
        f.AgregarLineaDetalle()
        f.btnCobro.PerformClick()
        Global.PointOfSale.My.MyProject.Forms.frmCobro.cmdGuardar.PerformClick()
        Global.PointOfSale.My.MyProject.Forms.frmCambio.btnAceptar.PerformClick()
        ' The sale's Id is the highest factura Id for this client, so the client must be new to
        ' the test.
        Return CInt(Escalar("SELECT MAX(Id) FROM factura WHERE IdCliente = @p0", idCliente))
    End Function

    <Fact>
    Public Sub Factura_ACredito_SaleEnLaListaDeFacturasDeCredito()
        Preparar("1")
        ' This is a credit client with a 30-day term and a limit of 100000, so the sale stays
        ' "Pendiente" and shows up as a credit invoice.
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio, Plazo, CreditoMaximo) VALUES ('CLIENTE VENTA CREDITO', 'Crédito', 'Precio 1', '30', 100000)")
        Dim idCliente = CInt(Escalar("SELECT MAX(Id) FROM clientes"))
        Using d As New Dialogs
            Dim id = VenderFactura(idCliente)
            Assert.Equal("Pendiente", Escalar("SELECT Estado FROM factura WHERE Id = @p0", id))
            Dim menu = Global.PointOfSale.My.MyProject.Forms.frmMenuCuentasXcobrar
            menu.Show()
            menu.cmdAbonos.PerformClick()
            ' Lo que hace frmListaClientes al elegir el cliente.
            Variables.PasaCodigo = idCliente
            Dim lista = Global.PointOfSale.My.MyProject.Forms.frmListaFacturasCredito
            lista.CargarCliente()
            Assert.Equal({CStr(id)}, lista.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' Sub-item 5 of the only row shows the invoice amount, 1,130.00.
            Assert.Equal("1,130.00", lista.ListView1.Items(0).SubItems(5).Text)
            Assert.Empty(d.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub FacturaPendienteSinAbonos_SaleEnLaLista_YSuSaldoEnElTotalImpreso()
        Preparar("1")
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio) VALUES ('CLIENTE VENTA SIN ABONOS', 'Crédito', 'Precio 1')")
        Dim idCliente = CInt(Escalar("SELECT MAX(Id) FROM clientes"))
        ' The invoice is inserted directly, with no payments on it, so its full 500 is the balance
        ' to print.
        Ejecutar("INSERT INTO factura (IdCliente, Fecha, MedioPago, Condicion, Estado, Total) VALUES (@p0, NOW(), 'Efectivo', 'Crédito', 'Pendiente', 500)", idCliente)
        Dim id = CInt(Escalar("SELECT MAX(Id) FROM factura WHERE IdCliente = @p0", idCliente))
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            Variables.PasaCodigo = idCliente
            Dim lista = Global.PointOfSale.My.MyProject.Forms.frmListaFacturasCredito
            lista.Show()
            lista.CargarCliente()
            Assert.Equal({CStr(id)}, lista.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            lista.cmdImprimir.PerformClick()
            Assert.Empty(d.Textos)
        End Using
        ' The regex allows any number of spaces between the label and 500.00.
        Assert.Matches("TOTAL SALDO +500\.00", LibreriasTests.TextoImpreso(antes, "CLIENTE VENTA SIN ABONOS"))
        Ejecutar("DELETE FROM factura WHERE Id = @p0", id)
    End Sub

    <Fact>
    Public Sub AbonoFactura_SinMonto_AvisaYNoGuarda()
        Preparar("1")
        ' The count is read as a Long before and after, and the two must be equal.
        Dim antes = CLng(Escalar("SELECT COUNT(*) FROM abonoventa"))
        Using d As New Dialogs
            Dim f As New frmAbonoFactura
            f.lblNumero.Text = "1"
            f.lblCodigoCliente.Text = "1"
            f.lblTotal.Text = "100.00"
            f.Show()
            f.txtAbono.Text = ""
            f.cmdAbonos.PerformClick()
            ' With an empty amount, the whole message is the prefix and its trailing space, with
            ' nothing after it.
            Assert.Contains("ABONO NO VALIDO: ", d.Textos)
            f.Dispose()
        End Using
        Assert.Equal(antes, CLng(Escalar("SELECT COUNT(*) FROM abonoventa")))
    End Sub

    <Fact>
    Public Sub ReimprimirVenta_NombraAlClienteDelDocumento()
        Preparar("1")
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio) VALUES ('CLIENTE VENTA REIMPRIMIR', 'Contado', 'Precio 1')")
        ' The user's Facturacion flag is set to True before the main menu opens.
        VariablesClases.Usuario.Facturacion = True
        Using d As New Dialogs
            VenderFactura(CInt(Escalar("SELECT MAX(Id) FROM clientes")))
            Dim menu = Global.PointOfSale.My.MyProject.Forms.frmMenuPrincipal
            menu.Show()
            menu.btnReimprimirVenta.PerformClick()
            Assert.Equal("CLIENTE VENTA REIMPRIMIR", Global.PointOfSale.My.MyProject.Forms.frmImprimirDocumentoVenta.txtNombreCliente.Text)
            Assert.Empty(d.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub Factura_ClienteExoneradoPorEncimaDeLaTarifa_NoCobraImpuesto()
        Preparar("1")
        ' VENTA-P2 has a 2 % tariff. The client is exonerated at 4, which is above that tariff, so
        ' the tax is 0 and the total is 1000 instead of 1020.
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Precio1, Precio2, Precio3, Pvp, Tarifa, Existencia, Estado, UnidadMedida) VALUES ('VENTA-P2', 'MEDICINA VENTA', 1000, 1000, 1000, 1020, 2, 100, 1, 'Unid') ON DUPLICATE KEY UPDATE Precio1 = 1000, Tarifa = 2, Existencia = 100, Estado = 1")
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio, Exoneracion, TarifaExonerada) VALUES ('CLIENTE VENTA EXONERADO', 'Contado', 'Precio 1', 1, '4')")
        Using d As New Dialogs
            Dim f = Global.PointOfSale.My.MyProject.Forms.frmFactura
            f.Show()
            Variables.PasaCodigo = CInt(Escalar("SELECT MAX(Id) FROM clientes"))
            f.CargarCliente()
            Variables.PasaCodigo = "VENTA-P2"
            f.CargarProducto()
            f.txtCantidad.Text = "1"
            f.AgregarLineaDetalle()
            Assert.Equal("0.00", f.txtImpuesto.Text)
            Assert.Equal("1,000.00", f.txtTotal.Text)
            Assert.Empty(d.Textos)
            f.dgvDatos.Rows.Clear()
        End Using
    End Sub

    <Fact>
    Public Sub GestionTactil_CantidadFraccionariaConComaDecimal_NoVendeLaUnidadPorFraccion()
        Preparar("3")
        ' The culture is saved and restored in Finally, so es-CR does not stay on the thread for
        ' later tests if AgregarLinea throws.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Using d As New Dialogs
            Dim f = Tactil()
            ' es-CR uses a comma as its decimal separator, which is the case this test covers with
            ' a quantity of 1.5.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-CR")
            Try
                AgregarLinea(1.5)
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = cultura
            End Try
            ' VENTA-P1 is sold by "Unid", so 1.5 is refused with this message and no line is
            ' added.
            Assert.Contains("Este Artículo no se puede vender por fracción...!!!", d.Textos)
            Assert.Equal(0, f.dgvDatos.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub GraficoVentas_PorSemana_UneLaSemanaQueCruzaElAnio()
        Preparar("1")
        ' Rows for 2031 and 2032 are deleted before and after the test, so reruns see only the two
        ' invoices inserted here.
        Ejecutar("DELETE FROM factura WHERE YEAR(Fecha) IN (2031, 2032)")
        Ejecutar("INSERT INTO factura (Fecha, Total) VALUES ('2031-12-31 10:00', 100), ('2032-01-01 10:00', 50)")
        Using d As New Dialogs
            Dim f = Global.PointOfSale.My.MyProject.Forms.frmGraficoVentasXfecha
            f.Show()
            f.dtpDesde.Value = #2031-12-29#
            f.dtpHasta.Value = #2032-01-03#
            ' Index 1 groups the chart by week. Both invoices must fall into one point labelled
            ' 2031-W52 with 100 + 50 = 150, not into two points split by the year.
            f.cmbAgruparPor.SelectedIndex = 1
            Assert.Equal({"2031-W52=150"}, f.ChartVentas.Series("Ventas").Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))
            Assert.Empty(d.Textos)
            f.Close()
        End Using
        Ejecutar("DELETE FROM factura WHERE YEAR(Fecha) IN (2031, 2032)")
    End Sub

    <Fact>
    Public Sub ReimprimirVenta_ImprimirTrasLaVistaPrevia_LlevaLasLineas()
        Preparar("1")
        Ejecutar("INSERT INTO clientes (NombreComercial, Condicion, Precio) VALUES ('CLIENTE VENTA VISTA', 'Contado', 'Precio 1')")
        ' A paid tiquete is built by hand with one line and a TipoDocumento 4 electronic record,
        ' so the reprint screen has a complete document to load.
        Ejecutar("INSERT INTO tiquete (IdCliente, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, CodigoMoneda, CodigoPago, Plazo) VALUES (@p0, 'Efectivo', NOW(), '10:00:00', 'Contado', 'Cancelado', 1, 1, 1000, 0, 0, 1000, 130, 1130, '', '', 'CRC', '01', '0')", CInt(Escalar("SELECT MAX(Id) FROM clientes")))
        Dim id = CInt(Escalar("SELECT MAX(Id) FROM tiquete"))
        Ejecutar("INSERT INTO tiquetedetalle (IdTiquete, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES (@p0, 'VENTA-P1', 1, 1000, 13, 0, 0, 1130)", id)
        Ejecutar("INSERT INTO facturaelectronica (ConsecutivoInterno, TipoDocumento, ConsecutivoHacienda, ClaveHacienda) VALUES (@p0, 4, '00100001040000000001', '')", id)
        ' The document Id and type 4 go in through PasaCodigo and PasaTipoDocumento before the
        ' form opens.
        Variables.PasaCodigo = CStr(id)
        Variables.PasaTipoDocumento = "4"
        Dim antes = LibreriasTests.PdfsAntes()
        Using d As New Dialogs
            Dim f = Global.PointOfSale.My.MyProject.Forms.frmImprimirDocumentoVenta
            f.Show()
            ' btnFactura opens a modal print preview and blocks. The responder pumps messages once
            ' so the preview can render, then closes it.
            Using Responder(Of PrintPreviewDialog)(Sub(p)
                                                       Application.DoEvents()
                                                       p.Close()
                                                   End Sub)
                f.btnFactura.PerformClick()
            End Using
            ' Lo que hace el botón imprimir de la vista previa: mandar el documento a la impresora.
            f.printFactura.PrintController = New System.Drawing.Printing.StandardPrintController()
            f.printFactura.Print()
            Assert.Empty(d.Textos)
        End Using
        ' The printed document must contain the product name from the hand-built line.
        Assert.Contains("CAFE VENTA", LibreriasTests.TextoImpreso(antes, "CLIENTE VENTA VISTA"))
    End Sub
End Class
