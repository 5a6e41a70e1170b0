' Corren contra la base de Conf.txt: POS_TEST_CONEXION o, por defecto, la base pos de CI.
' Usan Ids 9006001/9006002, productos T006A/B/C y fechas de 2006, y borran lo que insertan.
Public Class Corrida
    Implements IDisposable

    ''' <summary>
    ''' If returns the environment variable when it is set and the local pos database otherwise. The
    ''' same string is written to Conf.txt and used by every Sql call, so the program and the checks
    ''' see one database.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = If(Environment.GetEnvironmentVariable("POS_TEST_CONEXION"),
        "server=localhost;user id=pos;password=pos;database=pos;port=3306")
    Private Shared ReadOnly Carpeta As String = Path.GetDirectoryName(GetType(RevisorConsecutivos.Form1).Assembly.Location)
    Private Shared ReadOnly CarpetaJson As String = Path.Combine(Carpeta, "Json")
    ''' <summary>
    ''' Paths of the Json files written by Documento, deleted in Dispose.
    ''' </summary>
    Private ReadOnly archivos As New List(Of String)

    Public ReadOnly Log As String
    Public ReadOnly Existencias As New Dictionary(Of String, Double)

    Public Sub New()
        ' Conf.txt gets three lines: the connection string, this folder, and 1. LeerConfiguracion
        ' takes the first line as PathBaseDatos.
        File.WriteAllText(Path.Combine(Carpeta, "Conf.txt"), Cadena & Environment.NewLine & Carpeta & Environment.NewLine & "1")
        Directory.CreateDirectory(CarpetaJson)
        ' Cleaning before inserting means rows left by an earlier run that never reached Dispose
        ' don't collide with the fixed Ids and codes.
        Limpiar()
        Sql("INSERT INTO productos (Codigo, Existencia) VALUES ('T006A', 10), ('T006B', 10), ('T006C', 10)")
        Dim fecha As New Date(2006, 6, 6, 6, 6, 6)
        ' The factura and the tiquete share Id 9006001 and the same timestamp but sit in different
        ' tables. The nota de crédito uses the next Id and a time one second later.
        Documento("factura", "Factura electrónica", 9006001, fecha, 1130D, "Pendiente", "T006A", 2)
        Documento("tiquete", "Tiquete electrónico", 9006001, fecha, 1130D, "Cancelado", "T006B", 3)
        Documento("notacredito", "Nota de crédito electrónica", 9006002, fecha.AddSeconds(1), 500D, "Cancelado", "T006C", 4)

        Log = Correr()
        ' Stock is read after the program finishes and is compared with the 10 units inserted
        ' above: T006A 10-2=8, T006B 10-3=7, T006C 10+4=14.
        For Each codigo In {"T006A", "T006B", "T006C"}
            Existencias(codigo) = Existencia(codigo)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Limpiar()
        For Each a In archivos
            File.Delete(a)
        Next
        File.Delete(Path.Combine(Carpeta, "Conf.txt"))
    End Sub

    ''' <summary>
    ''' Touches only rows keyed to the test Ids and product codes, so it does nothing when they are
    ''' absent. The detail, facturaelectronica and abonoventa rows are created by the program, not
    ''' by this fixture.
    ''' </summary>
    Private Sub Limpiar()
        For Each t In {"factura", "notacredito", "tiquete"}
            Sql("DELETE FROM " & t & " WHERE Id IN (9006001, 9006002)")
        Next
        Sql("DELETE FROM facturadetalle WHERE IdFactura IN (9006001, 9006002)")
        Sql("DELETE FROM tiquetedetalle WHERE IdTiquete IN (9006001, 9006002)")
        Sql("DELETE FROM notacreditodetalle WHERE IdNotaCredito IN (9006001, 9006002)")
        Sql("DELETE FROM facturaelectronica WHERE ConsecutivoInterno IN (9006001, 9006002)")
        Sql("DELETE FROM abonoventa WHERE IdFactura IN (9006001, 9006002)")
        Sql("DELETE FROM productos WHERE Codigo IN ('T006A', 'T006B', 'T006C')")
    End Sub

    Public Shared Function Sql(texto As String, ParamArray valores() As Object) As List(Of Object)
        Dim filas As New List(Of Object)
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Dim cmd As New MySqlCommand(texto, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@" & i, valores(i))
            Next
            Using lector = cmd.ExecuteReader()
                While lector.Read()
                    filas.Add(lector.GetValue(0))
                End While
            End Using
        End Using
        Return filas
    End Function

    ' Documento guardado sin detalle y el Json que PointOfSale escribió para él.
    Private Sub Documento(tabla As String, nombre As String, id As Integer, fecha As Date, total As Decimal, estado As String, codigo As String, cantidad As Double)
        Sql("INSERT INTO " & tabla & " (Id, Fecha, Total) VALUES (@0, @1, @2)", id, fecha, total)
        Dim doc = New With {.IdCliente = "1", .Email = "", .IdCaja = "1", .IdCajero = "1", .MedioPago = "01", .Total = total, .Estado = estado,
            .DetalleServicio = New Dictionary(Of String, Object) From {{"1", New With {.IdProducto = codigo, .Detalle = "x", .Cantidad = cantidad,
                .Precio = total / cantidad, .Impuesto = 0, .Descuento = 0, .MontoDescuento = 0, .TotalLinea = total}}}}
        ' For example: "Factura electrónica 2006-06-06 06-06-06 Total 1130.json". Invariant
        ' culture keeps the decimal separator fixed whatever the machine's locale.
        Dim archivo = Path.Combine(CarpetaJson, nombre & " " & fecha.ToString("yyyy-MM-dd HH-mm-ss") & " Total " & total.ToString(Globalization.CultureInfo.InvariantCulture) & ".json")
        File.WriteAllText(archivo, JsonConvert.SerializeObject(doc))
        archivos.Add(archivo)
    End Sub

    ' Arranca el programa como lo hace su Main (Form1 por defecto en su propio hilo) y espera a que se cierre solo.
    Private Shared Function Correr() As String
        Dim log As String = Nothing
        Dim hilo As New Threading.Thread(Sub()
                                             ' The default Form1 instance is taken before Main
                                             ' runs, so its TextBox1 can be read once Main
                                             ' returns.
                                             Dim f = RevisorConsecutivos.My.MyProject.Forms.Form1
                                             RevisorConsecutivos.Form1.Main()
                                             log = f.TextBox1.Text
                                         End Sub)
        ' Windows Forms needs an STA thread. As a background thread, it does not keep the test
        ' process alive if the 60-second join times out.
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.IsBackground = True
        hilo.Start()
        Assert.True(hilo.Join(TimeSpan.FromSeconds(60)), "El programa no se cerró solo")
        Return log
    End Function

    Private Shared Function Existencia(codigo As String) As Double
        ' Takes the first row. A missing product leaves the list empty, and indexing it throws.
        Return Convert.ToDouble(Sql("SELECT Existencia FROM productos WHERE Codigo = @0", codigo)(0))
    End Function
End Class

' El programa corre una sola vez por proceso (Main termina con Application.Exit), así que ambas pruebas leen la misma corrida.
Public Class RevisorConsecutivosTests
    Implements IClassFixture(Of Corrida)

    Private ReadOnly corrida As Corrida

    Public Sub New(c As Corrida)
        corrida = c
    End Sub

    <Fact>
    Public Sub EjecutaRevisarDocumentos_RestauraFacturaYTiqueteDesdeSuJson()
        Assert.Contains("Programa de tareas terminado", corrida.Log)
        Assert.Equal({"T006A"}, Corrida.Sql("SELECT IdProducto FROM facturadetalle WHERE IdFactura = 9006001").Select(AddressOf Convert.ToString))
        Assert.Equal({"T006B"}, Corrida.Sql("SELECT IdProducto FROM tiquetedetalle WHERE IdTiquete = 9006001").Select(AddressOf Convert.ToString))
        ' Id 9006001 is used by both the factura and the tiquete, so two electronic records are
        ' expected, with TipoDocumento 1 and 4.
        Assert.Equal({1, 4}, Corrida.Sql("SELECT TipoDocumento FROM facturaelectronica WHERE ConsecutivoInterno = 9006001 ORDER BY TipoDocumento").Select(AddressOf Convert.ToInt32))
        Assert.Single(Corrida.Sql("SELECT Id FROM abonoventa WHERE IdFactura = 9006001"))
        Assert.Equal(8.0, corrida.Existencias("T006A"))
        Assert.Equal(7.0, corrida.Existencias("T006B"))
    End Sub

    <Fact>
    Public Sub EjecutaRevisarDocumentos_NotaDeCreditoDevuelveExistencias()
        Assert.Single(Corrida.Sql("SELECT IdProducto FROM notacreditodetalle WHERE IdNotaCredito = 9006002"))
        Assert.Equal(14.0, corrida.Existencias("T006C"))
    End Sub
End Class
