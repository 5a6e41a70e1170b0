Imports MySql.Data.MySqlClient
Imports PointOfSale

' Arranque (Form1), tiquete de texto de frmCorreosVentas (clsImprimirRAW.CreaTicket) y pantalla tactil (frmGestionTactil).
' Base de datos: la compartida `pos` (POS_TEST_DB cambia el nombre).
Public Class PuntoVentaInicioTests
    Implements IDisposable

    ''' <summary>
    ''' The environment variable is used when it is set; otherwise the database name is pos.
    ''' </summary>
    Private Shared ReadOnly BaseDatos As String = If(Environment.GetEnvironmentVariable("POS_TEST_DB"), "pos")
    ''' <summary>
    ''' Both the application's settings and this class's own queries use this local MySQL connection
    ''' string.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = $"server=localhost;user id=pos;password=pos;database={BaseDatos};port=3306;"
    ' Form1 lee Conf.txt de la carpeta de PointOfSale y Logo\portada.PNG de la del programa que corre (aqui, el ejecutor de pruebas).
    Private Shared ReadOnly Carpeta As String = Global.PointOfSale.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' Forms opened through Abrir, all disposed together in Dispose.
    ''' </summary>
    Private ReadOnly Formas As New List(Of Form)
    ''' <summary>
    ''' The culture is captured at construction so Dispose can restore it if a form changes it.
    ''' </summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Application.CurrentCulture

    Public Sub New()
        ' Mono inicia el modulo ConexionDB (CadenaConexion = PathBaseDatos) al compilar el metodo que lo usa:
        ' la ruta se fija antes, en otro metodo.
        FijarRuta()
        FijarConexion()
    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarRuta()
        Variables.PathBaseDatos = Cadena
        ' FolderSalida gets the PointOfSale folder with a trailing slash, the same value
        ' EscribirConf writes as the second line of Conf.txt.
        Variables.FolderSalida = Carpeta & "/"
    End Sub

    ''' <summary>
    ''' NoInlining keeps this ConexionDB reference out of the constructor's compiled body, so the
    ''' module is set up only after FijarRuta has stored PathBaseDatos.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarConexion()
        ConexionDB.CadenaConexion = Cadena
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Formas
            f.Dispose()
        Next
        ' Deja Conf.txt, la ruta y la cultura como estaban para las demas pruebas.
        If File.Exists(Path.Combine(Carpeta, "Conf.txt")) Then EscribirConf(Cadena)
        FijarRuta()
        Application.CurrentCulture = Cultura
    End Sub

    ''' <summary>
    ''' The New() constraint lets any parameterless form be created; it is tracked for Dispose,
    ''' shown, and given one message-pump pass so its load work finishes before the test inspects
    ''' it.
    ''' </summary>
    Private Function Abrir(Of T As {Form, New})() As T
        Dim f As New T()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Devuelve el Id que genero el INSERT.
    Private Shared Function Ejecutar(sql As String, ParamArray valores() As Object) As Integer
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                cmd.ExecuteNonQuery()
                Return CInt(cmd.LastInsertedId)
            End Using
        End Using
    End Function

    Private Shared Sub EscribirConf(cadenaConexion As String)
        ' Conf.txt gets three LF-separated lines: the connection string, the output folder with a
        ' trailing slash, and "1".
        File.WriteAllText(Path.Combine(Carpeta, "Conf.txt"), cadenaConexion & vbLf & Carpeta & "/" & vbLf & "1" & vbLf)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Logo"))
        File.Copy(Path.Combine(Carpeta, "Logo", "portada.PNG"), Path.Combine(Application.StartupPath, "Logo", "portada.PNG"), True)
    End Sub

    <Fact>
    Public Sub Form1_Arranca_ConFondo_PruebaDeConexion_YMenuInicio()
        EscribirConf(Cadena)
        ' Ticket is cleared first, so the 80MM value below must come from Form1's startup and not
        ' from another test.
        VariablesClases.Ticket = Nothing
        Using d As New Dialogs
            Dim f = Abrir(Of Form1)()
            Assert.Empty(d.Textos)
            Assert.True(f.IsMdiContainer)
            Assert.NotNull(f.BackgroundImage)
            ' Con la conexion probada, el arranque carga el encabezado del tiquete y crea las carpetas de trabajo.
            Assert.Equal("80MM", VariablesClases.Ticket.Medida)
            Assert.True(Directory.Exists(Path.Combine(Carpeta, "Json")))
            ' Comparing the whole sequence also checks the order of the Inicio menu items.
            Assert.Equal({"Entrar", "Salir", "ConfDatos"}, f.InicioToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            f.ConfDatosToolStripMenuItem.PerformClick()
            Assert.Contains(f.MdiChildren, Function(c) TypeOf c Is frmConfiguracionBD)
        End Using
    End Sub

    <Fact>
    Public Sub Form1_SinBaseDeDatos_AvisaYNoDejaEntrar()
        ' Port 1 makes the connection fail while everything else matches the working string.
        EscribirConf("server=localhost;user id=pos;password=pos;database=" & BaseDatos & ";port=1;")
        Using d As New Dialogs
            Dim f = Abrir(Of Form1)()
            f.EntrarToolStripMenuItem.PerformClick()
            Application.DoEvents()
            ' Startup and the Entrar click together must produce exactly two no-connection
            ' messages, and no MDI child may open.
            Assert.Equal(2, d.Textos.Where(Function(t) t.Contains("No hay conexion a la base datos")).Count())
            Assert.Empty(f.MdiChildren)
        End Using
    End Sub

    ' Factura con una linea: 2 x 1000, 10% de descuento, 13% de impuesto = 2034.00.
    Private Shared Function CrearFactura(detalle As String) As Integer
        ' Hora is fixed so the ticket test can match " Hora: 10:20:30"; Fecha is sent as a
        ' DateTime parameter.
        Dim id = Ejecutar("INSERT INTO factura (IdCliente, Fecha, Hora) VALUES (1, @p0, '10:20:30')", New DateTime(2026, 12, 14, 10, 20, 30))
        ' The product code comes from the new invoice id, so each invoice has its own product; ON
        ' DUPLICATE KEY refreshes the detail if that code already exists.
        Ejecutar("INSERT INTO productos (Codigo, Detalle) VALUES (@p0, @p1) ON DUPLICATE KEY UPDATE Detalle = @p1", "INICIO-" & id, detalle)
        ' Worked totals: 2 x 1000 = 2000, less 10% (MontoDescuento 200) = 1800, plus 13% = 2034,
        ' stored as TotalLinea.
        Ejecutar("INSERT INTO facturadetalle (IdFactura, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES (@p0, @p1, 2, 1000, 13, 10, 200, 2034)", id, "INICIO-" & id)
        Return id
    End Function

    Private Shared Function TicketDeCorreo(id As Integer) As String()
        ' frmCorreosVentas reads the invoice number and document type from these shared variables,
        ' so they are set before the form is created.
        Variables.PasaCodigo = id.ToString()
        Variables.PasaTipoDocumento = "1"
        VariablesClases.Empresa = New clsEmpresa With {.NombreComercial = "MI TIENDA", .Cedula = "3101123456", .Telefono = "2222-2222", .Direccion1 = "San Jose"}
        VariablesClases.Cajero = New clsCajeros With {.Id = 1, .Nombre = "CAJERO 1"}
        VariablesClases.Ticket = New clsTicket With {.Pie1 = "Gracias", .Pie2 = "", .Pie3 = ""}
        Using New Dialogs
            Using f As New frmCorreosVentas
                f.Show()
                Application.DoEvents()
            End Using
        End Using
        ' Ticket.txt in the startup folder is read back after the form has been shown and
        ' disposed.
        Return File.ReadAllLines(Path.Combine(Application.StartupPath, "Ticket.txt"))
    End Function

    <Fact>
    Public Sub CorreosVentas_EscribeElTiqueteEnTicketTxt()
        Dim id = CrearFactura("CAFE MOLIDO PREMIUM 500G")
        Dim t = TicketDeCorreo(id)
        Assert.Equal("MI TIENDA", t(0).Trim())
        ' "MI TIENDA" has 9 characters, so centering puts (MaxCaracteres - 9) \ 2 spaces in front;
        ' a width of 40, for example, gives 15.
        Assert.True(t(0).StartsWith(Space((clsImprimirRAW.CreaTicket.MaxCaracteres - 9) \ 2) & "MI"))
        Assert.Contains("No Fac: " & id, t)
        Assert.Single(t, Function(l) l.StartsWith("Fecha: ") AndAlso l.EndsWith(" Hora: 10:20:30"))
        ' The product detail is cut to fit its column, so the item line is found by its first 14
        ' characters.
        Dim linea = t.Single(Function(l) l.StartsWith("CAFE MOLIDO PR"))
        Assert.EndsWith((2034.0).ToString("N2"), linea)
        ' The item line and the total line are both padded to exactly the ticket width.
        Assert.Equal(clsImprimirRAW.CreaTicket.MaxCaracteres, linea.Length)
        Dim total = t.Single(Function(l) l.StartsWith("Total"))
        Assert.Equal(clsImprimirRAW.CreaTicket.MaxCaracteres, total.Length)
        Assert.EndsWith((2034.0).ToString("N2"), total)
    End Sub

    <Fact>
    Public Sub CorreosVentas_TiqueteNuevo_NoArrastraLineasDelAnterior()
        Dim primero = CrearFactura("ARROZ")
        TicketDeCorreo(primero)
        Dim segundo = CrearFactura("FRIJOL")
        Dim t = TicketDeCorreo(segundo)
        Assert.DoesNotContain("No Fac: " & primero, t)
        Assert.Single(t, Function(l) l.StartsWith("No Fac: "))
        ' Only the second invoice number may appear, and three full-width dash lines means no
        ' separators were carried over from the first ticket.
        Assert.Equal(3, t.Count(Function(l) l = New String("-"c, clsImprimirRAW.CreaTicket.MaxCaracteres)))
    End Sub

    <Fact>
    Public Sub GestionTactil_MuestraCategoriasYAlTocarUnaSusProductos()
        ' Rows from earlier runs are removed so the Single lookups below find one category button
        ' and one product button.
        Ejecutar("DELETE FROM codigoplus WHERE Codigo LIKE 'INICIO-%'")
        Ejecutar("DELETE FROM categorias WHERE Nombre = 'INICIO BEBIDAS'")
        Dim cat = Ejecutar("INSERT INTO categorias (Nombre, Foto) VALUES ('INICIO BEBIDAS', '')")
        Ejecutar("INSERT INTO productos (Codigo, Detalle, IdCategoria) VALUES ('INICIO-CAFE', 'CAFE NEGRO', @p0) ON DUPLICATE KEY UPDATE IdCategoria = @p0", cat)
        ' The product button shows "CAFE NEGRO GRANDE ", the first 18 characters of this
        ' codigoplus detail, and its Tag holds the code.
        Ejecutar("INSERT INTO codigoplus (Codigo, Detalle, Foto) VALUES ('INICIO-CAFE', 'CAFE NEGRO GRANDE CON LECHE', '')")
        VariablesClases.Empresa = New clsEmpresa With {.CodigoActividad = "523501"}
        Using d As New Dialogs
            Dim f = Abrir(Of frmGestionTactil)()
            Assert.Empty(d.Textos)
            Assert.Equal("CLIENTE GENERICO", f.txtNombreCliente.Text)
            Assert.Equal("523501", f.lblActividadEmisor.Text)
            Dim boton = f.FlowLayoutPanel2.Controls.OfType(Of Button).Single(Function(b) b.Text = "INICIO BEBIDAS")
            boton.PerformClick()
            Dim producto = f.FlowLayoutPanel3.Controls.OfType(Of Button).Single()
            Assert.Equal("CAFE NEGRO GRANDE ", producto.Text)
            Assert.Equal("INICIO-CAFE", producto.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub GestionTactil_LosBotonesNoSeTapanEntreSiNiConLosProductos()
        ' The form is built but never shown, so this checks the layout as it stands after
        ' construction.
        Using f As New frmGestionTactil
            Dim zonas = f.Panel3.Controls.OfType(Of Control).Where(Function(c) TypeOf c Is Button OrElse c Is f.FlowLayoutPanel3).ToList()
            ' Ten buttons plus FlowLayoutPanel3 make the eleven zones inside Panel3.
            Assert.Equal(11, zonas.Count)
            For Each a In zonas
                ' Each zone must lie fully inside Panel3's client area and overlap no other zone;
                ' every pair is checked in both directions.
                Assert.True(f.Panel3.ClientRectangle.Contains(a.Bounds), a.Name)
                For Each b In zonas
                    If a IsNot b Then Assert.False(a.Bounds.IntersectsWith(b.Bounds), a.Name & " / " & b.Name)
                Next
            Next
        End Using
    End Sub
End Class

''' <summary>
''' Creates and disposes every concrete Form type in the application assembly, so a form whose
''' images or icons fail to load shows up as a constructor exception.
''' </summary>
Public Class RecursosFormulariosTests
    <Fact>
    Public Sub CadaFormulario_EncuentraSusImagenesEIconos()
        Dim fallas As New List(Of String)
        For Each tipo In GetType(Form1).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract)
            Try
                ' Activator wraps constructor exceptions in TargetInvocationException, so the base
                ' exception is checked and reported.
                CType(Activator.CreateInstance(tipo), Form).Dispose()
            Catch ex As Exception
                ' Mono no trae el control Chart de los dos graficos (NotImplementedException): ajeno a los recursos.
                If Not TypeOf ex.GetBaseException() Is NotImplementedException Then fallas.Add(tipo.Name & ": " & ex.GetBaseException().Message)
            End Try
        Next
        ' Failures are collected first, so a single run lists every form that failed rather than
        ' only the first one.
        Assert.Empty(fallas)
    End Sub
End Class
