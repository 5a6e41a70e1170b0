Imports PointOfSale

' Login detrás de la licencia, selección de cajero y menú principal.
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one: Seccion goes back
    ''' to 0, the LOGIN-prefixed user is replaced, and a new terminal is added whose Id becomes the
    ''' current terminal.
    ''' </summary>
    Public Sub New()
        Preparar("3")
        Variables.Seccion = 0
        ' The LIKE 'LOGIN%' delete stops repeated runs from piling up duplicate LOGINCAJA rows
        ' before the insert below.
        Ejecutar("DELETE FROM usuarios WHERE Nombre LIKE 'LOGIN%'")
        ' Tipo 2 with only Facturacion, Clientes and ReportesVentas granted; the session test
        ' later expects Tipo "2", Facturacion true and Parametros false from this exact row.
        Ejecutar("INSERT INTO usuarios (Nombre, Clave, Tipo, Facturacion, Clientes, ReportesVentas) VALUES ('LOGINCAJA', 'clavelogin', 2, 1, 1, 1)")
        Ejecutar("INSERT INTO terminales (Nombre, NombreEquipo, Impresora, IdBodega) VALUES ('CAJA LOGIN', 'EQUIPO LOGIN', 'PDF', 1)")
        ' MAX(Id) picks the terminal row just inserted; later tests compare
        ' VariablesClases.Terminal.Id and the arqueocajas IdCaja against this value.
        Variables.TerminalTXT = CInt(Escalar("SELECT MAX(Id) FROM terminales"))
    End Sub

    ''' <summary>
    ''' Setting the My.Forms default instances to Nothing makes the next access build fresh
    ''' frmMenuPrincipal and frmSelelecionarCajero forms instead of reusing ones a previous test
    ''' showed or disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
        Global.PointOfSale.My.MyProject.Forms.frmMenuPrincipal = Nothing
        Global.PointOfSale.My.MyProject.Forms.frmSelelecionarCajero = Nothing
        ' Seccion goes back to 0 so a successful login in one test does not leave the next test
        ' already logged in.
        Variables.Seccion = 0
    End Sub

    ''' <summary>
    ''' The form is shown before its fields are filled, so its load handling has already run and the
    ''' typed user and key are the last values set.
    ''' </summary>
    Private Shared Function Login(usuario As String, clave As String) As frmLogin
        Dim f As New frmLogin
        f.Show()
        f.txtUsuario.Text = usuario
        f.txtClave.Text = clave
        Return f
    End Function

    <Fact>
    Public Sub Login_SinLicenciaVigente_NadieEntra()
        ' Lic.txt is written in the application folder, and its empty content is a license that
        ' must be rejected.
        Dim lic = Path.Combine(Global.PointOfSale.My.MyProject.Application.Info.DirectoryPath, "Lic.txt")
        File.WriteAllText(lic, "")
        ' A fresh clsUsuario with no Nombre lets the assertion below show that the rejected login
        ' loaded no user.
        VariablesClases.Usuario = New clsUsuario
        Try
            Using d As New Dialogs
                Dim f = Login("LOGINCAJA", "clavelogin")
                ' Clicking Aceptar goes through the license check; the other login tests call
                ' IniciarSeccion directly and get no license message.
                f.btnAceptar.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.StartsWith("Licencia vencida o no válida"))
                Assert.False(Variables.Licencia)
                Assert.Equal(0, Variables.Seccion)
                Assert.Null(VariablesClases.Usuario.Nombre)
                ' After a rejection the login form stays open for another try, so the test
                ' disposes it itself.
                Assert.False(f.IsDisposed)
                f.Dispose()
            End Using
        Finally
            ' The Finally block removes the invalid license even when an assertion fails, so later
            ' tests do not inherit it.
            File.Delete(lic)
        End Try
    End Sub

    <Fact>
    Public Sub Login_ClaveIncorrecta_SeRechaza()
        Using d As New Dialogs
            Dim f = Login("LOGINCAJA", "otra")
            f.IniciarSeccion()
            Assert.Contains("Clave incorrecta!", d.Textos)
            Assert.Equal(0, Variables.Seccion)
            Assert.False(f.IsDisposed)
            ' A wrong key empties the key box while the form stays open for a retry.
            Assert.Equal("", f.txtClave.Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Login_ConClave_CargaLaSesion_EligeCajero_YAbreElMenu()
        Using d As New Dialogs
            ' The user name is given in lower case and the key in upper case, and the login still
            ' succeeds, so both comparisons ignore case.
            Dim f = Login("logincaja", "CLAVELOGIN")
            f.IniciarSeccion()
            Assert.Empty(d.Textos)
            ' A successful login disposes the login form, sets Seccion to 1 and loads the user,
            ' terminal and company into VariablesClases.
            Assert.True(f.IsDisposed)
            Assert.Equal(1, Variables.Seccion)
            Assert.Equal("LOGINCAJA", VariablesClases.Usuario.Nombre)
            Assert.Equal("2", VariablesClases.Usuario.Tipo)
            Assert.True(VariablesClases.Usuario.Facturacion)
            Assert.False(VariablesClases.Usuario.Parametros)
            ' The loaded terminal is the one the constructor stored in TerminalTXT, and its
            ' Impresora column arrives as ImpPtoVenta.
            Assert.Equal(Variables.TerminalTXT, VariablesClases.Terminal.Id)
            Assert.Equal("PDF", VariablesClases.Terminal.ImpPtoVenta)
            Assert.NotNull(VariablesClases.Empresa)

            Dim cajero = Global.PointOfSale.My.MyProject.Forms.frmSelelecionarCajero
            Assert.True(cajero.Visible)
            ' The combo is looked up by name with searchAllChildren set, so it is found even
            ' inside nested containers.
            CType(cajero.Controls.Find("cmbCajeros", True)(0), ComboBox).Text = "CAJERO 1"
            cajero.btnAceptar.PerformClick()
            Assert.Equal("CAJERO 1", VariablesClases.Cajero.Nombre)
            ' After a cashier is chosen, the main menu becomes visible and its label names that
            ' cashier.
            Dim menu = Global.PointOfSale.My.MyProject.Forms.frmMenuPrincipal
            Assert.True(menu.Visible)
            Assert.Equal("Cajero : CAJERO 1", menu.lblCajero.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Menu_MuestraSoloLasAreasDelUsuario()
        ' Only Facturacion and Clientes are granted; the expected list shows the buttons these two
        ' flags reveal, plus Salir.
        VariablesClases.Usuario = New clsUsuario With {.Nombre = "LOGINCAJA", .Facturacion = True, .Clientes = True}
        Using d As New Dialogs
            Dim m As New frmMenuPrincipal
            m.Show()
            ' Assert.Equal compares the sequences in order, so this also fixes the order of the
            ' visible buttons in flpMenu.
            Dim visibles = m.flpMenu.Controls.Cast(Of Control).Where(Function(c) c.Visible).Select(Function(c) c.Name)
            Assert.Equal({"btnVentas", "btnAperturaCaja", "btnCierreCaja", "btnReimprimirVenta", "btnCorreosVentas",
                          "btnClientes", "btnExportarClientes", "btnImportarClientes", "btnSalir"}, visibles)
            m.btnSalir.PerformClick()
            Assert.True(m.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Menu_Ventas_PideCajaAbierta_YAbreLaPantallaDelModoDeUso()
        ' The session terminal and user are set by hand, so this test does not depend on going
        ' through a real login.
        VariablesClases.Terminal = New clsTerminales With {.Id = Variables.TerminalTXT, .Nombre = "CAJA LOGIN", .ImpPtoVenta = "PDF"}
        VariablesClases.Usuario = New clsUsuario With {.Nombre = "LOGINCAJA", .Tipo = "2", .Facturacion = True}
        Using d As New Dialogs
            Dim m As New frmMenuPrincipal
            m.Show()
            ' While this terminal has no ABIERTA arqueocajas row, Ventas only shows the closed-box
            ' message and frmGestionTactil is not opened.
            m.btnVentas.PerformClick()
            Assert.Contains("La caja está cerrada, realice la apertura de caja...!!!", d.Textos)
            Assert.Null(Application.OpenForms("frmGestionTactil"))

            ' An ABIERTA row whose IdCaja is this terminal's Id is what the menu treats as an open
            ' box; @p0 is bound to TerminalTXT.
            Ejecutar("INSERT INTO arqueocajas (EstadoCaja, IdCaja, IdCajero, FechaInicio) VALUES ('ABIERTA', @p0, 1, NOW())", Variables.TerminalTXT)
            m.btnVentas.PerformClick()
            Assert.True(Global.PointOfSale.My.MyProject.Forms.frmGestionTactil.Visible)
            ' With the box open, Apertura refuses a second opening, while Cierre opens
            ' frmCierreDeCaja.
            m.btnAperturaCaja.PerformClick()
            Assert.Contains("La caja ya está abierta...!!!", d.Textos)
            m.btnCierreCaja.PerformClick()
            Assert.NotNull(Application.OpenForms("frmCierreDeCaja"))
            m.Dispose()
        End Using
        ' The row is marked CERRADA so later tests do not find an open box for this terminal.
        Ejecutar("UPDATE arqueocajas SET EstadoCaja = 'CERRADA' WHERE IdCaja = @p0", Variables.TerminalTXT)
    End Sub

    <Fact>
    Public Sub Menu_ConTodosLosPermisos_CadaBotonAbreSuPantalla()
        VariablesClases.Terminal = New clsTerminales With {.Id = Variables.TerminalTXT, .Nombre = "CAJA LOGIN", .ImpPtoVenta = "PDF"}
        ' Every Boolean property of clsUsuario is set to True through reflection, so permission
        ' flags added later are granted too.
        Dim u As New clsUsuario With {.Nombre = "LOGINCAJA", .Tipo = "1"}
        For Each prop In GetType(clsUsuario).GetProperties().Where(Function(x) x.PropertyType Is GetType(Boolean))
            prop.SetValue(u, True)
        Next
        VariablesClases.Usuario = u
        ' Maps each button name to the form name it must open; Application.OpenForms is looked up
        ' by the form's Name.
        Dim esperado As New Dictionary(Of String, String) From {
            {"btnAperturaCaja", "frmAperturaDeCaja"}, {"btnCompras", "frmCompraManual"}, {"btnInventario", "frmMenuInventario"},
            {"btnExportarProductos", "frmExportarProductos"}, {"btnImportarProductos", "frmImportarProductos"},
            {"btnReportesInventario", "frmMenuReportesInventario"}, {"btnClientes", "frmMenuClientes"},
            {"btnExportarClientes", "frmExportarClientes"}, {"btnImportarClientes", "frmImportarClientes"},
            {"btnProveedores", "frmMenuProveedores"}, {"btnExportarProveedores", "frmExportarProveedores"},
            {"btnEstimados", "frmMenuEstimados"}, {"btnCuentasXcobrar", "frmMenuCuentasXcobrar"}, {"btnCuentasXpagar", "frmMenuCuentasXpagar"},
            {"btnReportesCompras", "frmMenuReportesCompras"}, {"btnReportesVentas", "frmMenuReportesVentas"},
            {"btnConfiguracion", "frmConfiguracionTpv"}, {"btnTerminales", "frmRegistroTerminales"}, {"btnUsuarios", "frmRegistroUsuarios"},
            {"btnRutas", "frmRegistroRutas"}, {"btnActividades", "frmRegistroActividadEmisor"}, {"btnRespaldo", "frmRespaldoDatos"}}
        Using d As New Dialogs
            Dim m As New frmMenuPrincipal
            m.Show()
            Assert.True(m.flpMenu.Controls.Cast(Of Control).All(Function(c) c.Visible))
            For Each par In esperado
                CType(m.flpMenu.Controls(par.Key), Button).PerformClick()
                ' DoEvents lets the form opened by the click finish showing and appear in
                ' OpenForms before the lookup.
                Application.DoEvents()
                Assert.True(Application.OpenForms(par.Value) IsNot Nothing, par.Key & " -> " & par.Value)
            Next
            ' Reimprimir necesita un documento guardado en la sesión.
            VariablesClases.Factura = Nothing
            m.btnReimprimirVenta.PerformClick()
            Assert.Contains("No hay documento para procesar...!!!", d.Textos)
            ' TipoDocumento "04" reaches txtTipoDocumento as "4", so the leading zero is dropped
            ' on the way to the reprint form.
            VariablesClases.Factura = New clsFactura With {.Consecutivo = "7", .TipoDocumento = "04"}
            m.btnReimprimirVenta.PerformClick()
            Assert.Equal("4", Global.PointOfSale.My.MyProject.Forms.frmImprimirDocumentoVenta.txtTipoDocumento.Text)
            Assert.Equal("7", Global.PointOfSale.My.MyProject.Forms.frmImprimirDocumentoVenta.txtIdFactura.Text)
            m.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Menu_TerminalesYRutas_ConTablaVacia_AbrenYGuardanLaPrimeraFila()
        VariablesClases.Usuario = New clsUsuario With {.Nombre = "LOGINCAJA", .Parametros = True}
        ' Como en una base nueva: ambas tablas vacías; sus filas vuelven al final.
        Ejecutar("DROP TABLE IF EXISTS copiaterminales, copiarutas; CREATE TABLE copiaterminales SELECT * FROM terminales; CREATE TABLE copiarutas SELECT * FROM rutas; DELETE FROM terminales; DELETE FROM rutas")
        Try
            Using d As New Dialogs
                Dim m As New frmMenuPrincipal
                m.Show()
                m.btnTerminales.PerformClick()
                Dim t = Global.PointOfSale.My.MyProject.Forms.frmRegistroTerminales
                t.btnNuevo.PerformClick()
                t.txtNombre.Text = "CAJA NUEVA"
                t.txtDispositivo.Text = "EQUIPO NUEVO"
                t.txtImpresora.Text = "PDF"
                ' The bodega handler is not public, so it is invoked through reflection to act
                ' like a user committing a choice in cmbBodega; the later query expects IdBodega
                ' 1.
                t.GetType().GetMethod("cmbBodega_SelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(t, {t.cmbBodega, EventArgs.Empty})
                t.btnGuardar.PerformClick()
                ' After the first save into an empty table, the grid shows the new row and column
                ' 1 has the Nombre header.
                Assert.Equal("Nombre", t.dvgDatos.Columns(1).HeaderText)
                Assert.Equal("CAJA NUEVA", t.dvgDatos.Item(1, 0).Value)

                m.btnRutas.PerformClick()
                Dim r = Global.PointOfSale.My.MyProject.Forms.frmRegistroRutas
                r.txtNombre.Text = "RUTA NUEVA"
                r.btnGuardar.PerformClick()
                Assert.Equal("RUTA NUEVA", r.dvgDatos.Item(1, 0).Value)
                ' Exactly one dialog text appears during both registrations: the success message.
                Assert.Equal({"Registro con éxito. Cierre el programa y vuelva a abrirlo para que los cambios tengan efecto..!"}, d.Textos)
                m.Dispose()
            End Using
            ' The saved terminal keeps printer PDF and the IdBodega 1 chosen through the handler.
            Assert.Equal("PDF", Escalar("SELECT Impresora FROM terminales WHERE Nombre = 'CAJA NUEVA' AND IdBodega = 1"))
            Assert.Equal(1L, CLng(Escalar("SELECT COUNT(*) FROM rutas WHERE Nombre = 'RUTA NUEVA'")))
        Finally
            ' Puts back the original terminales and rutas rows from the copies and drops the
            ' copies, whether the test passed or failed.
            Ejecutar("DELETE FROM terminales; INSERT INTO terminales SELECT * FROM copiaterminales; DELETE FROM rutas; INSERT INTO rutas SELECT * FROM copiarutas; DROP TABLE copiaterminales, copiarutas")
        End Try
    End Sub
End Class
