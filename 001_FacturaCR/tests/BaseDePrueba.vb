Imports System.Runtime.CompilerServices
Imports MySql.Data.MySqlClient

' Base de datos propia de las pruebas (pos_001_tests), creada desde db/schema.sql, con la empresa,
' la fila Hacienda, un cliente y un producto; cada prueba agrega sus documentos.
Public Module BaseDePrueba
    ''' <summary>
    ''' Preparar drops and recreates this database on its first call in each run, so the name must
    ''' only ever refer to a database meant for tests.
    ''' </summary>
    Public Const Nombre As String = "pos_001_tests"
    Public ReadOnly Cadena As String = "server=localhost;user id=pos;password=pos;database=" & Nombre & ";port=3306"
    ''' <summary>
    ''' Set only at the very end of Preparar. If any step throws, the next call rebuilds from
    ''' scratch; once it is set, later calls return at once.
    ''' </summary>
    Private creada As Boolean

    ''' <summary>
    ''' CallerFilePath fills archivo with this source file's path at compile time. Going up two
    ''' folders from tests/ reaches the folder that holds db/schema.sql, wherever the runner starts.
    ''' </summary>
    Public Function RaizRepo(<CallerFilePath> Optional archivo As String = "") As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(archivo), "..", ".."))
    End Function

    ''' <summary>
    ''' Builds the folder under the test runner's startup path if it is missing and returns it.
    ''' Respaldos, Atv, Email and RespEmail are all reached through here.
    ''' </summary>
    Public Function Carpeta(nombre As String) As String
        Dim ruta = Path.Combine(Application.StartupPath, nombre)
        Directory.CreateDirectory(ruta)
        Return ruta
    End Function

    ' Conf.txt, Lic.txt y DocXmls se leen junto a FacturaCR.exe (My.Application.Info.DirectoryPath); en las
    ' pruebas esa carpeta no es la de Application.StartupPath (la del ejecutor xunit), donde van Respaldos y Atv.
    Public Function CarpetaDelPrograma(nombre As String) As String
        Dim ruta = Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, nombre)
        Directory.CreateDirectory(ruta)
        Return ruta
    End Function

    Public Sub Preparar()
        If creada Then Return
        ' The connection names no database, so DROP and CREATE can run even when the test database
        ' does not exist yet.
        Using cn As New MySqlConnection("server=localhost;user id=pos;password=pos;port=3306")
            cn.Open()
            ' One command carries both statements. The database is created as utf8mb4, so accented
            ' values such as Cédula Física are stored intact.
            Call New MySqlCommand("DROP DATABASE IF EXISTS " & Nombre & "; CREATE DATABASE " & Nombre & " CHARACTER SET utf8mb4", cn).ExecuteNonQuery()
            cn.ChangeDatabase(Nombre)
            ' MySqlScript splits schema.sql into its statements and runs each one against the
            ' database just selected.
            Call New MySqlScript(cn, File.ReadAllText(Path.Combine(RaizRepo(), "db", "schema.sql"))).Execute()
        End Using
        ' Como Conf.txt: la cadena de conexión queda puesta antes del primer uso de ConexionBD.
        FacturaCR.Variables.PathBaseDatos = Cadena
        ' These are UPDATEs on Id=1, so schema.sql must already insert the empresa and hacienda
        ' rows; if a row is missing, the statement changes nothing and raises no error.
        Ejecutar("UPDATE empresa SET NombreComercial=@p0, Representante=@p1, Cedula=@p2, TipoCedula=@p3, CodigoProvincia=@p4, CodigoCanton=@p5, CodigoDistrito=@p6, Barrio=@p7, Direccion1=@p8, Telefono=@p9, CorreoElectronico=@p10, CodigoActividad=@p11, ProveedorSistemas=@p12 WHERE Id=1",
                 "COMERCIO PRUEBA", "ANA PRUEBA", "3101123456", "02", "1", "01", "01", "Carmen", "Avenida 1", "22223333", "ventas@comercio.cr", "523501", "3101123456")
        Ejecutar("UPDATE hacienda SET CorreoElectronicoRecepcion=@p0, ClaveCorreo=@p1, EnvioXml=1 WHERE Id=1", "recepcion@gmail.com", "clave-recepcion")
        ' Client Id 2 is the client that every NuevoDocumento row points at. A fixed Id is safe
        ' here only because the database was just rebuilt.
        Ejecutar("INSERT INTO clientes (Id, NombreComercial, Representante, Cedula, TipoCedula, Telefono, CorreoElectronico, Exoneracion) VALUES (2, @p0, @p1, @p2, @p3, @p4, @p5, 0)",
                 "CLIENTE PRUEBA", "JUAN CLIENTE", "101110111", "Cédula Física", "88887777", "cliente@correo.cr")
        ' P001 is the product behind the single detail line that NuevoDocumento adds.
        Ejecutar("INSERT INTO productos (Codigo, Detalle, Cabys, UnidadMedida, CodigoTarifa, CodigoImpuesto, CodigoPs) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                 "P001", "Producto prueba", "1234567890123", "Unid", "08", "01", "04")
        ' The empresa and hacienda rows are loaded into the program's shared state only after the
        ' UPDATEs above, so the program sees the test values.
        FacturaCR.ConsultasSQL.CargarDatosEmpresa()
        FacturaCR.ConsultasSQL.CargarDatosHacienda()
        creada = True
    End Sub

    ''' <summary>Borra los documentos de pruebas anteriores.</summary>
    Public Sub SinDocumentos()
        ' Preparar comes first, so the DELETEs never run against a database that does not exist
        ' yet.
        Preparar()
        ' Header, detail and electronic tables are all emptied, so each test starts with no
        ' documents of either kind, whether pending or sent.
        For Each tabla In {"facturaelectronica", "factura", "facturadetalle", "tiquete", "tiquetedetalle"}
            Ejecutar("DELETE FROM " & tabla)
        Next
    End Sub

    ''' <summary>Un documento como lo deja el punto de venta: tipo 1 factura, 4 tiquete; pendiente de enviar.</summary>
    Public Function NuevoDocumento(tipo As Integer) As Integer
        ' Any tipo other than 1 goes to tiquete, not only 4.
        Dim tabla = If(tipo = 1, "factura", "tiquete")
        ' The header totals match the detail line added below: 2 × 1000 = 2000, plus 13 % (260),
        ' gives 2260.
        Ejecutar("INSERT INTO " & tabla & " (IdCliente, MedioPago, Fecha, Condicion, Estado, SubTotal, Gravado, ImpVenta, Total, CodigoMoneda, ActividadEmisor, ActividadReceptor) VALUES (2, @p0, NOW(), @p1, @p2, 2000, 2000, 260, 2260, @p3, @p4, @p5)",
                 "Efectivo", "Contado", "Pagada", "CRC", "523501", "")
        ' MAX(Id) returns the row just inserted only because nothing else writes to this database
        ' during the test.
        Dim id = CInt(Valor("SELECT MAX(Id) FROM " & tabla))
        ' The detail table name is built by appending "detalle" to the header table name, and the
        ' foreign-key column is chosen by tipo.
        Ejecutar("INSERT INTO " & tabla & "detalle (" & If(tipo = 1, "IdFactura", "IdTiquete") & ", IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES (@p0, @p1, 2, 1000, 13, 0, 0, 2260)", id, "P001")
        ' ConsecutivoInterno stores the document Id. @p2 fills both EnviadoHacienda and
        ' EstadoEnvio with Pendiente, and EnvioCorreo starts at 1.
        Ejecutar("INSERT INTO facturaelectronica (ConsecutivoInterno, TipoDocumento, IdCliente, EnviadoHacienda, EstadoEnvio, EnvioCorreo, FechaRegistro) VALUES (@p0, @p1, 2, @p2, @p2, 1, NOW())", id, tipo, "Pendiente")
        Return id
    End Function

    Public Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cn As New MySqlConnection(Cadena), cmd As New MySqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same binding as Ejecutar. ExecuteScalar returns the first column of the first row:
    ''' Nothing when there is no row, DBNull when the value is NULL.
    ''' </summary>
    Public Function Valor(sql As String, ParamArray valores() As Object) As Object
        Using cn As New MySqlConnection(Cadena), cmd As New MySqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
