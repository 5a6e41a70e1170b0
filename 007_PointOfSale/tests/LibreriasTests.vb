Imports System.Drawing
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports PointOfSale
Imports ZXing

' Los trabajos que pasan por las bibliotecas de fuera (stubs/): etiqueta con codigo de barras (Zen.Barcode),
' QR del tiquete (MessagingToolkit), boletas de apertura y cierre de caja (LibPrintTicket), exportaciones a
' Excel (hoja guardada como LibroN.csv junto al programa) e importacion de productos a MySQL.
' Base de datos: la compartida `pos` (POS_TEST_DB cambia el nombre). Impresora: la cola PDF de CUPS (cups-pdf,
' POS_TEST_IMPRESORA cambia el nombre; POS_TEST_PDF la carpeta donde deja los PDF).
Public Class LibreriasTests
    Implements IDisposable

    ''' <summary>
    ''' The database name comes from POS_TEST_DB when that variable is set. If(value, default) falls
    ''' back to "pos" only when the variable is missing, because GetEnvironmentVariable then returns
    ''' Nothing.
    ''' </summary>
    Private Shared ReadOnly BaseDatos As String = If(Environment.GetEnvironmentVariable("POS_TEST_DB"), "pos")
    ''' <summary>
    ''' The one connection string used everywhere in the tests: Ejecutar and Escalar open their own
    ''' connections with it, and the constructor copies it into Variables.PathBaseDatos and
    ''' ConexionDB.CadenaConexion.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = $"server=localhost;user id=pos;password=pos;database={BaseDatos};port=3306;"
    Private Shared ReadOnly Impresora As String = If(Environment.GetEnvironmentVariable("POS_TEST_IMPRESORA"), "PDF")
    ''' <summary>
    ''' PdfsAntes, PdfImpreso and LeerImpreso look for new PDFs here, so it must be the folder the
    ''' printer queue named by Impresora writes into.
    ''' </summary>
    Private Shared ReadOnly CarpetaPdf As String = If(Environment.GetEnvironmentVariable("POS_TEST_PDF"),
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
    ''' <summary>
    ''' valores.txt is written to this folder, while Exportar looks for the CSV files under
    ''' AppDomain.CurrentDomain.BaseDirectory.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = Global.PointOfSale.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' A per-instance tag such as "LIB" plus 8 uppercase hex digits (11 characters). xUnit creates
    ''' a new instance for each test, so each test inserts and later deletes its own rows by this
    ''' value without touching other data.
    ''' </summary>
    Private ReadOnly Marca As String = "LIB" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    ''' <summary>
    ''' Every form opened through Abrir, plus the frmFactura built by hand, is collected here so
    ''' Dispose can release it after the test.
    ''' </summary>
    Private ReadOnly Formas As New List(Of Form)

    ''' <summary>
    ''' Two calls in a set order: the path is assigned first, and only then is the connection that
    ''' touches ConexionDB set.
    ''' </summary>
    Public Sub New()
        FijarRuta()
        FijarConexion()
    End Sub

    ' Mono inicia el modulo ConexionDB al compilar el metodo que lo usa: la ruta se fija antes, en otro metodo.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarRuta()
        Variables.PathBaseDatos = Cadena
    End Sub

    ''' <summary>
    ''' This is kept non-inlined like FijarRuta. If its body were inlined into the constructor,
    ''' compiling the constructor would initialize ConexionDB before PathBaseDatos had been
    ''' assigned.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarConexion()
        ConexionDB.CadenaConexion = Cadena
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, so forms left open by one test do not stay alive into the
    ''' next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Formas
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The New constraint lets any form type be created here. Show followed by DoEvents lets the
    ''' form's Load handler and pending window messages run before the test fills in or reads its
    ''' controls.
    ''' </summary>
    Private Function Abrir(Of T As {Form, New})() As T
        Dim f As New T()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Ejecutar(sql As String, ParamArray valores() As Object)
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
    ''' This returns the first column of the first row. For "INSERT ...; SELECT LAST_INSERT_ID()"
    ''' the INSERT produces no result set, so the value is the new row's Id.
    ''' </summary>
    Private Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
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

    ''' <summary>
    ''' The cast requires the image to be a Bitmap. When nothing can be decoded, Decode returns
    ''' Nothing, and the ?. operator turns that into a Nothing result instead of an exception.
    ''' </summary>
    Private Shared Function Leer(imagen As Image) As String
        Dim lector As New BarcodeReader With {.AutoRotate = False}
        lector.Options.TryHarder = True
        Dim resultado = lector.Decode(CType(imagen, Bitmap))
        Return resultado?.Text
    End Function

    ' La tecla Enter en una caja de texto, por el evento KeyPress del control (lo que atiende el formulario).
    Private Shared Sub Enter(caja As TextBox)
        ' OnKeyPress is protected, so it is reached through reflection on Control. ChrW(13) is the
        ' carriage-return character that the KeyPress handlers receive.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(caja, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>
    ''' The output is read to its end before WaitForExit. Waiting first could block forever if the
    ''' child process filled the output pipe.
    ''' </summary>
    Private Shared Function Correr(programa As String, argumentos As String) As String
        Using p = Process.Start(New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim texto = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return texto
        End Using
    End Function

    ' El PDF nuevo que deja la cola de impresion (cups-pdf lo escribe al terminar el trabajo) con ese texto.
    Private Shared Function PdfImpreso(antes As HashSet(Of String), contiene As String, ByRef texto As String) As String
        ' This polls up to 100 times with 200 ms pauses, about 20 seconds in all, because the PDF
        ' appears only after the print job has finished. A file counts only if it was not in the
        ' snapshot taken before printing.
        For i = 1 To 100
            Threading.Thread.Sleep(200)
            ' While the folder does not exist, an empty array is used, so the loop simply keeps
            ' waiting instead of throwing.
            For Each nuevo In If(Directory.Exists(CarpetaPdf), Directory.GetFiles(CarpetaPdf, "*.pdf"), {}).Where(Function(a) Not antes.Contains(a))
                ' pdftotext with "-" as the output writes the page text to standard output.
                ' -layout keeps the columns aligned, which the "TOTAL =" checks rely on. When a
                ' match is found, texto holds the matching PDF's text.
                texto = Correr("pdftotext", $"-layout ""{nuevo}"" -")
                If texto.Contains(contiene) Then Return nuevo
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' This returns the text of the first new PDF that contains the search string, or Nothing if
    ''' none appeared within the polling time.
    ''' </summary>
    Friend Shared Function TextoImpreso(antes As HashSet(Of String), contiene As String) As String
        Dim texto As String = Nothing
        Return If(PdfImpreso(antes, contiene, texto) Is Nothing, Nothing, texto)
    End Function

    ' Lo que un lector saca de la pagina impresa, pasada a imagen a 300 ppp.
    Private Shared Function LeerImpreso(antes As HashSet(Of String), contiene As String) As String
        ' The text is not needed here; only the path of the matching PDF is used.
        Dim pdf = PdfImpreso(antes, contiene, Nothing)
        If pdf Is Nothing Then Return Nothing
        ' This is a temporary base name with no extension. pdftoppm -singlefile adds ".png" to it,
        ' which is why the next lines open png & ".png".
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Correr("pdftoppm", $"-r 300 -png -singlefile ""{pdf}"" ""{png}""")
        Using pagina As New Bitmap(png & ".png")
            Return Leer(pagina)
        End Using
    End Function

    ''' <summary>
    ''' Take this snapshot before anything is printed; PdfImpreso treats only files missing from it
    ''' as new.
    ''' </summary>
    Friend Shared Function PdfsAntes() As HashSet(Of String)
        Return New HashSet(Of String)(If(Directory.Exists(CarpetaPdf), Directory.GetFiles(CarpetaPdf, "*.pdf"), {}))
    End Function

    ' Las filas de la hoja que la exportacion deja como LibroN.csv junto al programa.
    Private Shared Function Exportar(boton As Button) As String()
        ' Files that already exist are remembered first. Single then requires exactly one new
        ' Libro*.csv after the click and throws on zero or several. The file is deleted after it
        ' is read.
        Dim antes = New HashSet(Of String)(Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "Libro*.csv"))
        boton.PerformClick()
        Dim nuevo = Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "Libro*.csv").Single(Function(a) Not antes.Contains(a))
        Dim filas = File.ReadAllLines(nuevo)
        File.Delete(nuevo)
        Return filas
    End Function

    <Fact>
    Public Sub EtiquetaXproducto_EnterEnElCodigo_DibujaCode128QueSeLeeDeVuelta()
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Pvp) VALUES (@p0, 'ARROZ 1KG', 1500)", Marca)
        ' WriteAllLines replaces any existing valores.txt in the program folder, and this happens
        ' before the form is created.
        File.WriteAllLines(Path.Combine(Carpeta, "valores.txt"), {"40", "10", "10", "250", "100", "5", "8", "1"})
        VariablesClases.Empresa = New clsEmpresa With {.NombreComercial = "MI TIENDA"}
        Dim antes = PdfsAntes()
        Using d As New Dialogs
            Dim f = Abrir(Of frmEtiquetaXproducto)()
            f.comImpresora.Text = Impresora
            f.CheckBox1.Checked = True
            f.txtCantidad.Text = "1"
            f.txtCodigo.Text = Marca
            Enter(f.txtCodigo)
            ' Pressing Enter is expected to look up the product by code: the detail comes from the
            ' row inserted above, and the barcode image is drawn with a height of 40.
            Assert.Equal("ARROZ 1KG", f.txtDetalle.Text)
            Assert.Equal(40, f.picCodBar.Image.Height)
            Assert.Equal(Marca, Leer(f.picCodBar.Image))
            ' No dialog text must have been recorded while the label was looked up, drawn and
            ' printed.
            Assert.Empty(d.Textos)
        End Using
        ' This runs after the Using block has closed the dialogs. The printed page is rendered at
        ' 300 dpi and must decode back to the same code.
        Assert.Equal(Marca, LeerImpreso(antes, Marca))
        Ejecutar("DELETE FROM productos WHERE Codigo = @p0", Marca)
    End Sub

    <Fact>
    Public Sub EtiquetaXproducto_AlturaNoNumerica_DibujaElCodigoConAlturaDe50()
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Pvp) VALUES (@p0, 'ARROZ 1KG', 1500)", Marca)
        File.WriteAllLines(Path.Combine(Carpeta, "valores.txt"), {"40", "10", "10", "250", "100", "5", "8", "1"})
        Using d As New Dialogs
            Dim f = Abrir(Of frmEtiquetaXproducto)()
            f.txtAlturaCodBar.Text = "abc"
            f.txtCantidad.Text = "0"
            f.txtCodigo.Text = Marca
            Enter(f.txtCodigo)
            Assert.Equal(50, f.picCodBar.Image.Height)
            Assert.Equal(Marca, Leer(f.picCodBar.Image))
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM productos WHERE Codigo = @p0", Marca)
    End Sub

    <Fact>
    Public Sub Factura_PrintTiquete_ImprimeElQrDeLaClave()
        Dim clave = "50614122600310112345600100001040000000123199999999"
        Variables.Clave = clave
        VariablesClases.Ticket = New clsTicket With {.Medida = "80MM"}
        VariablesClases.Terminal = New clsTerminales With {.ImpPtoVenta = Impresora}
        VariablesClases.Empresa = New clsEmpresa With {.NombreComercial = "MI TIENDA"}
        VariablesClases.Cliente = New clsCliente With {.NombreComercial = "CLIENTE CONTADO"}
        VariablesClases.Factura = New clsFactura With {.Fecha = "15/12/2026"}
        VariablesClases.Cajero = New clsCajeros With {.Nombre = "CAJERO 1"}
        Dim antes = PdfsAntes()
        Using d As New Dialogs
            ' The form is created but never shown. It is added to Formas by hand because Abrir
            ' would call Show.
            Dim f As New frmFactura
            Formas.Add(f)
            f.PrintTiquete()
            ' The QR drawn on the form must decode to exactly the same string as Variables.Clave.
            Assert.Equal(clave, Leer(f.picQRCode.Image))
            Assert.Empty(d.Textos)
        End Using
        Assert.Equal(clave, LeerImpreso(antes, clave))
    End Sub

    ''' <summary>
    ''' The boxes receive 1.00 to 13.00 in the current culture's N2 format. Their sum is 1+2+…+13 =
    ''' 13·14/2 = 91, which matches the "91.00" placed in the total box.
    ''' </summary>
    Private Shared Sub LlenarCaja(cajas As TextBox(), total As TextBox)
        For i = 0 To cajas.Length - 1
            cajas(i).Text = (i + 1).ToString("N2")
        Next
        total.Text = "91.00"
    End Sub

    <Fact>
    Public Sub AperturaDeCaja_Imprimir_SacaLaBoletaConCadaDenominacionYElTotal()
        ' A 'CAJA 1' row is inserted only when terminales is empty, so existing rows are kept.
        ' This row is not deleted afterwards.
        Ejecutar("INSERT INTO terminales (Nombre) SELECT 'CAJA 1' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM terminales)")
        VariablesClases.Terminal = New clsTerminales With {.ImpPtoVenta = Impresora}
        Dim antes = PdfsAntes()
        Using New Dialogs
            Dim f = Abrir(Of frmAperturaDeCaja)()
            LlenarCaja({f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6, f.TextBox7,
                        f.TextBox8, f.TextBox9, f.TextBox10, f.TextBox11, f.TextBox12, f.TextBox13}, f.txtTotal)
            f.btnImprimir.PerformClick()
        End Using
        Dim texto = TextoImpreso(antes, "SUMA PARA APERTURA CAJA")
        Assert.NotNull(texto)
        ' The text is split on LF, each line is trimmed, and blank lines are dropped, so lineas(0)
        ' is the first printed line.
        Dim lineas = texto.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).ToList()
        Assert.Equal("SUMA PARA APERTURA CAJA", lineas(0))
        Assert.Equal("Ticket # 1", lineas(1))
        ' The first box (1.00) is expected on the "5 =" line and the thirteenth box (13.00) on the
        ' "OTROS =" line.
        Assert.Contains(lineas, Function(l) l.StartsWith("5 =") AndAlso l.EndsWith(" 1.00"))
        Assert.Contains(lineas, Function(l) l.StartsWith("OTROS =") AndAlso l.EndsWith(" 13.00"))
        Assert.Contains(lineas, Function(l) l.StartsWith("TOTAL =") AndAlso l.EndsWith(" 91.00"))
    End Sub

    <Fact>
    Public Sub AperturaDeCaja_GuardarConOtraCaja_AvisaYDejaSumarDeNuevo()
        Ejecutar("INSERT INTO terminales (Nombre) SELECT 'CAJA 1' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM terminales)")
        ' A terminal Id of 0 is expected to be rejected on save with "Caja no corresponde...!!!",
        ' leaving Sumar enabled so the amounts can be summed again.
        VariablesClases.Terminal = New clsTerminales With {.Id = 0}
        Using d As New Dialogs
            Dim f = Abrir(Of frmAperturaDeCaja)()
            LlenarCaja({f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6, f.TextBox7,
                        f.TextBox8, f.TextBox9, f.TextBox10, f.TextBox11, f.TextBox12, f.TextBox13}, f.txtTotal)
            f.btnSumar.PerformClick()
            f.btnGuardar.PerformClick()
            Assert.Contains("Caja no corresponde...!!!", d.Textos)
            Assert.True(f.btnSumar.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CierreDeCaja_Imprimir_SacaLaBoletaDeCierre()
        Ejecutar("INSERT INTO terminales (Nombre) SELECT 'CAJA 1' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM terminales)")
        VariablesClases.Terminal = New clsTerminales With {.ImpPtoVenta = Impresora}
        Dim antes = PdfsAntes()
        Using New Dialogs
            Dim f = Abrir(Of frmCierreDeCaja)()
            LlenarCaja({f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6, f.TextBox7,
                        f.TextBox8, f.TextBox9, f.TextBox10, f.TextBox11, f.TextBox12, f.TextBox13}, f.txtTotal)
            f.btnImprimir.PerformClick()
        End Using
        Dim texto = TextoImpreso(antes, "SUMA PARA CIERRE CAJA")
        Assert.NotNull(texto)
        ' " +" allows one or more spaces between "TOTAL =" and 91.00, since -layout pads the
        ' columns.
        Assert.Matches("TOTAL = +91\.00", texto)
    End Sub

    <Fact>
    Public Sub CierreDeCaja_Guardar_EfectivoVentaSoloSumaLoCobradoEnEfectivo()
        ' A fresh terminal named with the tag keeps this test's arqueo, factura and tiquete rows
        ' apart from any others.
        Dim idCaja = CInt(Escalar("INSERT INTO terminales (Nombre) VALUES (@p0); SELECT LAST_INSERT_ID()", Marca))
        Ejecutar("INSERT INTO arqueocajas (EstadoCaja, IdCaja, IdCajero, FechaInicio) VALUES ('ABIERTA', @p0, 1, @p1)", idCaja, Date.Now.AddHours(-1))
        ' The sale rows are 100 paid by Efectivo in factura and 250 paid by Tarjeta in tiquete.
        ' Both are dated inside the arqueo that opened one hour ago.
        Ejecutar("INSERT INTO factura (IdCliente, IdCaja, Fecha, MedioPago, Condicion, Total) VALUES (1, @p0, @p1, 'Efectivo', 'Contado', 100)", idCaja, Date.Now.AddMinutes(-1))
        Ejecutar("INSERT INTO tiquete (IdCliente, IdCaja, Fecha, MedioPago, Condicion, Total) VALUES (1, @p0, @p1, 'Tarjeta', 'Contado', 250)", idCaja, Date.Now.AddMinutes(-1))
        VariablesClases.Terminal = New clsTerminales With {.Id = idCaja}
        Using d As New Dialogs
            Dim f = Abrir(Of frmCierreDeCaja)()
            LlenarCaja({f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6, f.TextBox7,
                        f.TextBox8, f.TextBox9, f.TextBox10, f.TextBox11, f.TextBox12, f.TextBox13}, f.txtTotal)
            ' The first save is tried with a negative amount. After that, the box is set back to
            ' 1.00, summed again and saved. The assertion below only checks that the success text
            ' appears somewhere in Textos.
            f.TextBox1.Text = "-100.00"
            f.btnSumar.PerformClick()
            f.btnGuardar.PerformClick()
            f.TextBox1.Text = "1.00"
            f.btnSumar.PerformClick()
            f.btnGuardar.PerformClick()
            Assert.Contains("Datos incluidos con éxito", d.Textos)
        End Using
        ' The expected 100 is only the cash factura. A result of 350 (100 + 250) would mean the
        ' card tiquete had also been counted.
        Assert.Equal(100.0, CDbl(Escalar("SELECT EfectivoVenta FROM arqueocajas WHERE IdCaja = @p0", idCaja)))
        ' Child rows are deleted before the terminal they point to.
        Ejecutar("DELETE FROM factura WHERE IdCaja = @p0", idCaja)
        Ejecutar("DELETE FROM tiquete WHERE IdCaja = @p0", idCaja)
        Ejecutar("DELETE FROM arqueocajas WHERE IdCaja = @p0", idCaja)
        Ejecutar("DELETE FROM terminales WHERE Id = @p0", idCaja)
    End Sub

    <Fact>
    Public Sub ExportarProductos_EscribeEncabezadosYFilas()
        ' A Detalle containing a comma checks CSV quoting: the row must start with the tag
        ' followed by "FRIJOL, ROJO" in double quotes.
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Pvp) VALUES (@p0, 'FRIJOL, ROJO', 2500)", Marca)
        Using d As New Dialogs
            Dim f = Abrir(Of frmExportarProductos)()
            Dim filas = Exportar(f.cmdEportar)
            Assert.StartsWith("Codigo,Detalle,Cabys,", filas(0))
            Assert.Contains(filas, Function(l) l.StartsWith(Marca & ",""FRIJOL, ROJO"","))
            ' The file has one header line plus one line per grid row.
            Assert.Equal(f.DGVReport.RowCount + 1, filas.Length)
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM productos WHERE Codigo = @p0", Marca)
    End Sub

    <Fact>
    Public Sub ExportarClientes_PorCreateObject_EscribeLasFilas()
        Ejecutar("INSERT INTO clientes (NombreComercial, Cedula) VALUES (@p0, '109990999')", Marca)
        Using d As New Dialogs
            Dim f = Abrir(Of frmExportarClientes)()
            Dim filas = Exportar(f.cmdEportar)
            Assert.StartsWith("Id,NombreComercial,Representante,Cedula,", filas(0))
            ' The two commas in a row stand for the empty Representante between NombreComercial
            ' and Cedula.
            Assert.Contains(filas, Function(l) l.Contains("," & Marca & ",,109990999,"))
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM clientes WHERE NombreComercial = @p0", Marca)
    End Sub

    <Fact>
    Public Sub ExportarProveedores_EscribeLasFilas()
        Ejecutar("INSERT INTO proveedores (NombreComercial) VALUES (@p0)", Marca)
        Using d As New Dialogs
            Dim f = Abrir(Of frmExportarProveedores)()
            Dim filas = Exportar(f.cmdEportar)
            Assert.Contains(filas, Function(l) l.Contains("," & Marca & ","))
            Assert.Empty(d.Textos)
        End Using
        Ejecutar("DELETE FROM proveedores WHERE NombreComercial = @p0", Marca)
    End Sub

    <Fact>
    Public Sub ReporteVentasXiva_Exportar_EscribeLosTiquetesDelPeriodo()
        Ejecutar("INSERT INTO clientes (NombreComercial) VALUES (@p0)", Marca)
        Dim cliente = CInt(Escalar("SELECT Id FROM clientes WHERE NombreComercial = @p0", Marca))
        ' The tiquete is dated today at 09:00, inside the Today–Today period chosen below. Total
        ' is 1000 + 130 = 1130.
        Ejecutar("INSERT INTO tiquete (IdCliente, Fecha, ImpVenta, SubTotal, Total) VALUES (@p0, @p1, 130, 1000, 1130)", cliente, Date.Today.AddHours(9))
        Using d As New Dialogs
            Dim f = Abrir(Of frmReporteVentasXiva)()
            f.datInicio.Value = Date.Today
            f.datFinal.Value = Date.Today
            f.cmdBuscarFacturas.PerformClick()
            Dim filas = Exportar(f.btnExportar)
            Assert.Equal(f.dgvDatos.RowCount + 1, filas.Length)
            Assert.Contains(filas, Function(l) l.Contains("," & Marca & ",") AndAlso l.Contains(",1130"))
        End Using
        Ejecutar("DELETE FROM tiquete WHERE IdCliente = @p0", cliente)
        Ejecutar("DELETE FROM clientes WHERE Id = @p0", cliente)
    End Sub

    <Fact>
    Public Sub ReporteComprasXiva_Exportar_EscribeLasComprasDelPeriodo()
        Ejecutar("INSERT INTO proveedores (NombreComercial) VALUES (@p0)", Marca)
        Dim proveedor = CInt(Escalar("SELECT Id FROM proveedores WHERE NombreComercial = @p0", Marca))
        ' The purchase is dated today at 09:00, with a total of 200 + 26 = 226.
        Ejecutar("INSERT INTO compra (IdProveedor, Fecha, ImpVenta, SubTotal, Total) VALUES (@p0, @p1, 26, 200, 226)", proveedor, Date.Today.AddHours(9))
        Using d As New Dialogs
            Dim f = Abrir(Of frmReporteComprasXiva)()
            f.datInicio.Value = Date.Today
            f.datFinal.Value = Date.Today
            f.cmdBuscarFacturas.PerformClick()
            Dim filas = Exportar(f.btnExportar)
            Assert.Contains(filas, Function(l) l.Contains("," & Marca & ",") AndAlso l.Contains(",226"))
        End Using
        Ejecutar("DELETE FROM compra WHERE IdProveedor = @p0", proveedor)
        Ejecutar("DELETE FROM proveedores WHERE Id = @p0", proveedor)
    End Sub

    <Fact>
    Public Sub ImportarProductos_Guardar_InsertaLasFilasEnMySql()
        ' The sheet has 28 columns, all of the default String type. The values in the row below
        ' are matched to them by position, so both lists must keep the same order and count.
        Dim hoja As New DataTable
        For Each columna In {"Codigo", "Detalle", "Cabys", "Costo", "Utilidad1", "Utilidad2", "Utilidad3", "Tarifa", "Precio1", "Precio2",
                             "Precio3", "Pvp", "Existencia", "Minimo", "Maximo", "Descuento", "Factsinexistencia", "Estado", "UnidadMedida",
                             "CodigoTarifa", "CodigoImpuesto", "CodigoPs", "IdProveedor", "IdCategoria", "Peso", "Foto", "RegistroMedicamento", "FormaFarmaceutica"}
            hoja.Columns.Add(columna)
        Next
        hoja.Rows.Add(Marca, "AZUCAR 2KG", "2111", "900", "10", "0", "0", "13", "1000", "0", "0", "1130", "5", "1", "20", "0", "0", "1",
                      "Unid", "08", "01", "", "0", "0", "0", "", "", "")
        Using d As New Dialogs
            Dim f = Abrir(Of frmImportarProductos)()
            f.DataGridView1.DataSource = hoja
            f.cmdGuardarAcess.PerformClick()
            ' Exactly one text must be recorded: the success message, with no error before or
            ' after it.
            Assert.Equal({"PRODUCTOS GUARDADOS CON EXITO"}, d.Textos)
        End Using
        Assert.Equal("AZUCAR 2KG", Escalar("SELECT Detalle FROM productos WHERE Codigo = @p0", Marca))
        ' Pvp comes from the twelfth value in the row ("1130") and is read back as a number.
        Assert.Equal(1130.0, CDbl(Escalar("SELECT Pvp FROM productos WHERE Codigo = @p0", Marca)))
        Ejecutar("DELETE FROM productos WHERE Codigo = @p0", Marca)
    End Sub

    <Fact>
    Public Sub ImportarProductos_CargarExcelCancelado_NoDiceQueSeCargo()
        ' A 50 ms Windows Forms timer ticks on the UI thread. It keeps firing while the modal file
        ' dialog is running its own message loop.
        Using d As New Dialogs, cancelar As New Timer With {.Interval = 50}
            Dim f = Abrir(Of frmImportarProductos)()
            ' Cierra el dialogo de archivo con Cancelar antes de que se elija uno.
            AddHandler cancelar.Tick, Sub()
                                          ' The file dialog appears in OpenForms as a form whose
                                          ' type is named DialogForm. ToList copies the matches
                                          ' first, because setting DialogResult closes the modal
                                          ' form while the loop is still running.
                                          For Each dialogo In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                              dialogo.DialogResult = DialogResult.Cancel
                                          Next
                                      End Sub
            cancelar.Start()
            f.cmdCargarExel.PerformClick()
            ' Canceling the file dialog must not produce the message saying the import was loaded.
            Assert.DoesNotContain("Se ha cargado la importacion correctamente", d.Textos)
        End Using
    End Sub
End Class
