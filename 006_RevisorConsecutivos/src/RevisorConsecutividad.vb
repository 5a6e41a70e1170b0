' Rebuilds missing database records from JSON files. For each of four document types it lists
' every header Id, skips those that already have detail rows or an electronic record, and for the
' rest looks in the Json folder for a file whose name carries the same timestamp, total and
' document name. A matching file is deserialized into Factura and written back as detail rows, an
' electronic-record row, stock changes and, for pending invoices, a balance row. All steps share
' state through module-level fields, so the table, column, name and type fields must be set before
' each RevisarDocumentos call, and the current-file fields must be filled before
' ProcesarDocumentoFaltante reads them. Progress and errors go to a text box on Form1, and the
' application exits five seconds after the last type.
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.IO
Imports System.Reflection
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.Data.SqlTypes

Module RevisorConsecutividad
    ''' <summary>
    ''' Fecha and Total of the header row now being checked, with its Id; LeerArchivosJson compares
    ''' file names against the first two, and ProcesarDocumentoFaltante writes the Id and date into
    ''' the rebuilt rows.
    ''' </summary>
    Public IdGlobal As Integer
    Public FechaGlobal As Date
    Public TotalGlobal As Decimal

    ''' <summary>
    ''' IdFactura is the string copy of IdGlobal used as the foreign key in every insert; TipoDoc (1
    ''' to 4) selects the document type in the electronic-record lookup, the insert and the stock
    ''' sign.
    ''' </summary>
    Public IdFactura As String
    Public TipoDoc As Integer
    Public FechaDeFactura As String

    ''' <summary>
    ''' Filled from the JSON file name being examined; ProcesarDocumentoFaltante rebuilds the file
    ''' path from NombreArchivoActual, so it must not change between the match and that call.
    ''' </summary>
    Public NombreArchivoActual As String
    Public TipoDocumentoActual As String
    Public FechaDocumentoActual As Date
    Public TotalDocumentoActual As Decimal
    ' Variables globales que cambian dependiendo del tipo de documento
    Public TablaDetalle, TablaPrincipal As String
    ''' <summary>
    ''' Name of the foreign-key column in the detail table, concatenated into SQL text because
    ''' column names cannot be passed as parameters.
    ''' </summary>
    Public Parametro As String
    ''' <summary>
    ''' Prefix that the document-type part of a file name must start with for the file to be
    ''' accepted.
    ''' </summary>
    Public NombreDocumento As String

    ''' <summary>
    ''' Appends one line to the log box and scrolls so the newest line stays visible.
    ''' </summary>
    Public Sub WriteLine(ByVal text As String)
        Form1.TextBox1.AppendText(text & Environment.NewLine)
        Form1.TextBox1.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Runs the four document types in turn, factura, notadebito, notacredito and tiquete, with
    ''' TipoDoc 1 to 4. Each block must set all five shared fields before calling RevisarDocumentos,
    ''' because that method and every helper read them rather than taking arguments.
    ''' </summary>
    Public Sub EjecutaRevisarDocumentos()
        LeerConfiguracion()
        WriteLine("Por favor, espera. Iniciando tareas...")
        WriteLine("--------------------------------------------------------------------------------")
        TablaPrincipal = "factura"
        TablaDetalle = "facturadetalle"
        NombreDocumento = "Factura electrónica"
        Parametro = "IdFactura"
        TipoDoc = 1
        RevisarDocumentos()
        '----------------------------------------------
        TablaPrincipal = "notadebito"
        TablaDetalle = "notadebitodetalle"
        NombreDocumento = "Nota de débito electrónica"
        Parametro = "IdNotaDebito"
        TipoDoc = 2
        RevisarDocumentos()
        '----------------------------------------------
        TablaPrincipal = "notacredito"
        TablaDetalle = "notacreditodetalle"
        NombreDocumento = "Nota de crédito electrónica"
        Parametro = "IdNotaCredito"
        TipoDoc = 3
        RevisarDocumentos()
        '----------------------------------------------
        TablaPrincipal = "tiquete"
        TablaDetalle = "tiquetedetalle"
        NombreDocumento = "Tiquete electrónico"
        Parametro = "IdTiquete"
        TipoDoc = 4
        RevisarDocumentos()
        WriteLine("--------------------------------------------------------------------------------")
        WriteLine("Programa de tareas terminado....")
        ' CerrarApplication is Async and is not awaited, so this method returns at once and the
        ' exit happens after the delay.
        CerrarApplication()
    End Sub

    ''' <summary>
    ''' Checks every Id of the current header table and, for each one with no detail rows and no
    ''' electronic record, loads its date and total and searches the JSON files for a match.
    ''' </summary>
    Public Sub RevisarDocumentos()
        Try
            ' Lista para almacenar Id documentos.
            Dim Ids As New List(Of Integer)()
            Conectar()
            ' All Ids are read into a list and the connection is closed before any per-Id work, so
            ' the per-Id queries do not run while this reader is still open on the same
            ' connection.
            Using cmd As New MySqlCommand("SELECT Id FROM " & TablaPrincipal, Conexion)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Ids.Add(reader.GetInt32("Id"))
                    End While
                End Using
            End Using
            Desconectar()

            ' Procesar cada documento encontrado 
            For Each idTiquete In Ids
                ' Each Id has its own Try, so a failing document is logged and the loop goes on to
                ' the next Id; Finally closes the connection opened for that Id.
                Try
                    Conectar()
                    ' verificamos si el documento ya existe en la tabla de detalle
                    Dim existeEnTiquete As Boolean = ExisteEnTiqueteDetalle(idTiquete)
                    ' verificamos si el documento ya existe en la tabla facturaelectronica
                    Dim existeEnFacturaElectronica As Boolean = ExisteEnFacturaElectronicaTI(idTiquete)
                    ' Si no existe en ninguna de las dos continuamos con el proceso
                    If Not existeEnTiquete AndAlso Not existeEnFacturaElectronica Then
                        'obtenemos la fecha y total del documento
                        Dim query As String = "SELECT Fecha, Total FROM " & TablaPrincipal & " WHERE Id = @Id"
                        Using cmd As New MySqlCommand(query, Conexion)
                            cmd.Parameters.AddWithValue("@Id", idTiquete)
                            Using reader As MySqlDataReader = cmd.ExecuteReader()
                                ' If the Id has no row, FechaGlobal and TotalGlobal are not
                                ' updated here and still hold their earlier values.
                                If reader.Read() Then
                                    FechaGlobal = reader.GetDateTime("Fecha")
                                    TotalGlobal = reader.GetDecimal("Total")
                                End If
                            End Using
                        End Using

                        ' IdGlobal must be set before LeerArchivosJson, because a match passes it
                        ' on as the new rows' foreign key.
                        IdGlobal = idTiquete
                        ' Buscar archivo Json para encontrar coincidencias y proceder con el programa de inserción
                        LeerArchivosJson()
                    End If

                Catch ex As Exception
                    WriteLine("Error al procesar documento Id " & idTiquete & ex.Message)
                Finally
                    Desconectar()
                End Try

            Next

            WriteLine("El proceso de revisión de documentos ha finalizado. " & NombreDocumento)

        Catch ex As Exception
            WriteLine("Error general al revisar tiquetes: " & ex.Message)
        Finally
            Desconectar()
        End Try


    End Sub

    ''' <summary>
    ''' Returns true when at least one detail row already points to the document. The table and
    ''' column come from the shared fields, and only the Id is a parameter; COUNT(*) always returns
    ''' one row, so the result is never empty.
    ''' </summary>
    Private Function ExisteEnTiqueteDetalle(ByVal idDocumento As Integer) As Boolean
        Dim query As String = "SELECT COUNT(*) FROM " & TablaDetalle & " WHERE " & Parametro & " = @Id"
        Dim checkCmd As New MySqlCommand(query, Conexion)
        checkCmd.Parameters.AddWithValue("@Id", idDocumento)
        Dim result = checkCmd.ExecuteScalar()
        Return Convert.ToInt32(result) > 0
    End Function

    ''' <summary>
    ''' A document counts as registered only when both ConsecutivoInterno and TipoDocumento match,
    ''' so the same number under another document type does not block it.
    ''' </summary>
    Private Function ExisteEnFacturaElectronicaTI(ByVal idDocumento As Integer) As Boolean
        Dim query As String = "SELECT COUNT(*) FROM facturaelectronica WHERE ConsecutivoInterno = @Id AND TipoDocumento = @TipoDoc"
        Dim checkCmd As New MySqlCommand(query, Conexion)
        checkCmd.Parameters.AddWithValue("@Id", idDocumento)
        checkCmd.Parameters.AddWithValue("@TipoDoc", TipoDoc)
        Dim result = checkCmd.ExecuteScalar()
        Return Convert.ToInt32(result) > 0
    End Function

    ''' <summary>
    ''' Scans every .json file in the Json folder next to the executable and runs
    ''' ProcesarDocumentoFaltante for each one whose name matches the current document's date, total
    ''' and type. The loop does not stop at the first match, so every matching file is processed.
    ''' </summary>
    Public Sub LeerArchivosJson()
        ' --- 1. Obtener la carpeta ---
        Dim folderPath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Json")

        If Not Directory.Exists(folderPath) Then
            WriteLine("La carpeta 'Json' no existe.  Error")
            Return
        End If

        ' Only the top folder is searched; subfolders are ignored.
        Dim jsonFiles As String() = Directory.GetFiles(folderPath, "*.json")

        If jsonFiles.Length = 0 Then
            WriteLine("No se encontraron archivos JSON en la carpeta.  Información")
            Return
        End If

        ' Each file has its own Try, so a malformed name or an unparsable number logs a generic
        ' message and the scan goes on with the next file.
        For Each filePath As String In jsonFiles
            Try
                ' --- 2. Extracción y Parseo del Nombre del Archivo ---
                Dim fileName As String = Path.GetFileNameWithoutExtension(filePath)

                ' *** VARIABLE GLOBAL: Guardar el nombre real del archivo que se está procesando ***
                NombreArchivoActual = fileName
                '  estructura: "TipoDocumento Fecha Total"
                Dim parts As String() = fileName.Split(New String() {" Total "}, StringSplitOptions.None)

                If parts.Length = 2 Then
                    ' Extracción y Limpieza
                    Dim tipoYFecha As String = parts(0).Trim() ' "Nota de crédito electrónica Numero 8 2025-11-20 11-00-06"
                    Dim totalStr As String = parts(1).Trim()   ' "6100.924"

                    ' --- 3. Conversión de TOTAL ---
                    Dim archivoTotal As Decimal = Decimal.Parse(totalStr, CultureInfo.InvariantCulture)
                    TotalDocumentoActual = archivoTotal

                    ' --- 4. Extracción de TIPO y FECHA ---
                    Dim fechaMatch As Match = Regex.Match(tipoYFecha, "(\d{4}-\d{2}-\d{2} \d{2}-\d{2}-\d{2})$")
                    Dim tipoDocumento As String
                    Dim archivoFechaHora As Date

                    If fechaMatch.Success Then
                        Dim fechaStr As String = fechaMatch.Groups(1).Value
                        Dim dateParts As String() = fechaStr.Split(" "c)

                        Dim datePart As String = dateParts(0) ' "2025-11-20"
                        ' Hyphens are used in the time because ":" cannot appear in Windows file
                        ' names; replacing them gives "11:00:06" so ParseExact can read the
                        ' standard pattern.
                        Dim timePart As String = dateParts(1).Replace("-", ":") ' "11:00:06" 

                        Dim fullDateString As String = datePart & " " & timePart

                        'convertimos la fecha y hora del archivo Json a Date
                        archivoFechaHora = Date.ParseExact(fullDateString, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                        FechaDocumentoActual = archivoFechaHora

                        ' Removing the timestamp text leaves the type and number part, for example
                        ' "Nota de crédito electrónica Numero 8", which is later tested against
                        ' NombreDocumento.
                        tipoDocumento = tipoYFecha.Replace(fechaMatch.Groups(1).Value, "").Trim()
                        TipoDocumentoActual = tipoDocumento ' Guardar el tipo de documento que se está procesando
                    Else
                        ' Si no se encuentra la fecha, se asume que el string completo es el tipo de documento.
                        tipoDocumento = tipoYFecha
                        TipoDocumentoActual = tipoDocumento
                        ' With no timestamp the file gets Date.MinValue, so it can only match when
                        ' FechaGlobal also holds Date.MinValue.
                        archivoFechaHora = Date.MinValue
                        FechaDocumentoActual = archivoFechaHora
                    End If

                    ' --- 5. Comparación ---
                    Dim fechasCoinciden As Boolean = (FechaGlobal = archivoFechaHora)
                    ' Decimal equality compares values, not scale, so a file total of 6100.924
                    ' matches a stored 6100.9240.
                    Dim totalesCoinciden As Boolean = (TotalGlobal = archivoTotal)

                    ' StartsWith lets the file name carry more text after the document name, such
                    ' as the number, and keeps a credit-note file from matching an invoice with
                    ' the same date and total.
                    If fechasCoinciden AndAlso totalesCoinciden AndAlso tipoDocumento.StartsWith(NombreDocumento) Then
                        ProcesarDocumentoFaltante()
                    End If

                Else
                    WriteLine("Nombre de archivo no válido:  Formato Incorrecto")
                End If

            Catch ex As Exception
                WriteLine("Error al procesar el archivo:  Error")
            End Try
        Next


    End Sub
    ' ===========================================================
    ' Procesar documentos faltantes y reemplazo. 
    ' ===========================================================
    Private Sub ProcesarDocumentoFaltante()
        ' IdGlobal is converted to text here; every later insert uses IdFactura, never IdGlobal.
        IdFactura = IdGlobal
        ' Leer Json
        Dim jsonPath As String = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Json", NombreArchivoActual.Trim & ".json")
        Try
            ' MsgBox is modal, so a missing file halts the whole run until the dialog is
            ' dismissed.
            If Not File.Exists(jsonPath) Then
                MsgBox("El archivo JSON no existe.")
                Exit Sub
            End If
            WriteLine("Procesando factura. : " & Convert.ToString(IdGlobal))
            ' Leer el contenido del archivo JSON
            Dim jsonContent As String = File.ReadAllText(jsonPath)

            ' Deserializar
            Dim factura As Factura = JsonConvert.DeserializeObject(Of Factura)(jsonContent)

            ' Variables calculadas
            Dim idCliente As Integer = factura.IdCliente
            Dim EmailCliente As String = factura.Email
            Dim idCaja As Integer = factura.IdCaja
            Dim idcajero As Integer = factura.IdCajero
            Dim MedioPagoFac As String = factura.MedioPago
            Dim total As Double = factura.Total
            Dim abono As Double = 0.0


            ' The rebuilt rows take their date from the database header (FechaGlobal), which by
            ' the match equals the time in the file name, formatted as text for the insert.
            FechaDeFactura = FechaGlobal.ToString("yyyy-MM-dd HH:mm:ss")

            ' Insertar detalles
            ' Details, the electronic record, the stock and the balance are each written on their
            ' own connection, inside one transaction. If a later step fails, the earlier inserts
            ' are rolled back, so the next run finds the document still missing.
            Using Transaccion As New Transactions.TransactionScope()
            ConexionDB.Conectar()
            For Each detalleRegistro In factura.DetalleServicio
                ' One INSERT per entry of DetalleServicio; the dictionary keys are ignored and
                ' only each value's fields are written, all under the same header Id.
                Dim cmdDetalle As New MySqlCommand($"
                INSERT INTO {TablaDetalle} 
                ({Parametro}, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea)
                VALUES (@IdFactura, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)
            ", ConexionDB.Conexion)

                With detalleRegistro.Value
                    cmdDetalle.Parameters.AddWithValue("@IdFactura", IdFactura)
                    cmdDetalle.Parameters.AddWithValue("@IdProducto", detalleRegistro.Value.IdProducto)
                    cmdDetalle.Parameters.AddWithValue("@Cantidad", detalleRegistro.Value.Cantidad)
                    cmdDetalle.Parameters.AddWithValue("@Precio", detalleRegistro.Value.Precio)
                    cmdDetalle.Parameters.AddWithValue("@Impuesto", detalleRegistro.Value.Impuesto)
                    cmdDetalle.Parameters.AddWithValue("@Descuento", detalleRegistro.Value.Descuento)
                    cmdDetalle.Parameters.AddWithValue("@MontoDescuento", detalleRegistro.Value.MontoDescuento)
                    cmdDetalle.Parameters.AddWithValue("@TotalLinea", detalleRegistro.Value.TotalLinea)
                End With

                cmdDetalle.ExecuteNonQuery()
            Next
            Desconectar()

            ' --------------------------------------------------
            ' Insertar documento electrónico, Envia correo.    |
            ' --------------------------------------------------

            ' Enviar correo solo si hay email y no es consumidor final
            Dim envioCorreo As String = If(idCliente <> 1 AndAlso Not String.IsNullOrWhiteSpace(EmailCliente), "1", "0")

            ' The new electronic record starts as pending with empty key, reply and consecutive,
            ' so it can be picked up later as an unsent document.
            Dim estadoEnvio As String = "Pendiente"
            Dim enviadoHacienda As String = "Pendiente"
            Dim respuestaHacienda As String = ""
            Dim claveHacienda As String = ""
            Dim consecutivoHacienda As String = ""
            ' The send and reply dates are the time this tool runs, not the document's date; the
            ' registration date below uses FechaDeFactura.
            Dim fechaEnvio As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
            Dim fechaRespuesta As String = fechaEnvio

            ConexionDB.Conectar()
            ' Insertar documento electrónico
            Dim cmdElectronica As New MySqlCommand("
            INSERT INTO facturaelectronica (
                ConsecutivoInterno, TipoDocumento, IdCliente, ConsecutivoHacienda, 
                FechaRegistro, EnviadoHacienda, EstadoEnvio, FechaEnvio, 
                ClaveHacienda, RespuestaHacienda, FechaRespuesta, EnvioCorreo
            ) VALUES (
                @ConsecutivoInterno, @TipoDocumento, @IdCliente, @ConsecutivoHacienda, 
                @FechaRegistro, @EnviadoHacienda, @EstadoEnvio, @FechaEnvio, 
                @ClaveHacienda, @RespuestaHacienda, @FechaRespuesta, @EnvioCorreo
            )", ConexionDB.Conexion)
            With cmdElectronica.Parameters
                .AddWithValue("@ConsecutivoInterno", IdFactura)
                .AddWithValue("@TipoDocumento", TipoDoc)
                .AddWithValue("@IdCliente", idCliente)
                .AddWithValue("@ConsecutivoHacienda", consecutivoHacienda)
                .AddWithValue("@FechaRegistro", FechaDeFactura)
                .AddWithValue("@EnviadoHacienda", enviadoHacienda)
                .AddWithValue("@EstadoEnvio", estadoEnvio)
                .AddWithValue("@FechaEnvio", fechaEnvio)
                .AddWithValue("@ClaveHacienda", claveHacienda)
                .AddWithValue("@RespuestaHacienda", respuestaHacienda)
                .AddWithValue("@FechaRespuesta", fechaRespuesta)
                .AddWithValue("@EnvioCorreo", envioCorreo)
            End With

            cmdElectronica.ExecuteNonQuery()
            Desconectar()

            ConexionDB.Conectar()
            ' Actualizar existencias de productos
            For Each detalleRegistro In factura.DetalleServicio
                Dim cmdUpdateStock As New MySqlCommand("
                UPDATE productos 
                SET Existencia = Existencia - @Cantidad 
                WHERE Codigo = @Codigo
            ", ConexionDB.Conexion)

                With detalleRegistro
                    ' The subtraction always runs, and only the sign of the quantity changes: with
                    ' Existencia 10 and Cantidad 2, a credit note (TipoDoc 3) gives 10 - (-2) =
                    ' 12, and every other type gives 8.
                    cmdUpdateStock.Parameters.AddWithValue("@Cantidad", If(TipoDoc = 3, -1, 1) * detalleRegistro.Value.Cantidad) ' la nota de crédito devuelve existencias
                    ' Products are matched by Codigo against the detail's IdProducto as text; a
                    ' code with no product row updates nothing and raises no error.
                    cmdUpdateStock.Parameters.AddWithValue("@Codigo", detalleRegistro.Value.IdProducto.ToString())
                End With
                cmdUpdateStock.ExecuteNonQuery()
            Next
            Desconectar()

            ' Insertar abono
            If TablaPrincipal = "factura" Then
                If factura.Estado = "Pendiente" Then
                    ConexionDB.Conectar()
                    ' Usar AbonoVenta para simplificar la consulta
                    Dim insertAbonoCommand As String = "INSERT INTO AbonoVenta (IdFactura, Fecha, TipoDocumento, IdCliente, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdFactura, @Fecha, @TipoDocumento, @IdCliente, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)"
                    Dim insertAbonoCmd As New MySqlCommand(insertAbonoCommand, ConexionDB.Conexion)
                    insertAbonoCmd.Parameters.AddWithValue("@IdFactura", IdFactura)
                    insertAbonoCmd.Parameters.AddWithValue("@Fecha", FechaDeFactura)
                    insertAbonoCmd.Parameters.AddWithValue("@TipoDocumento", TipoDoc)
                    insertAbonoCmd.Parameters.AddWithValue("@IdCliente", idCliente)
                    insertAbonoCmd.Parameters.AddWithValue("@IdCaja", idCaja)
                    insertAbonoCmd.Parameters.AddWithValue("@IdCajero", idcajero)
                    ' Nothing is paid yet, so the balance equals the whole total: a total of
                    ' 6100.924 is stored with Abono 0 and Saldo 6100.924.
                    insertAbonoCmd.Parameters.AddWithValue("@Abono", abono)
                    insertAbonoCmd.Parameters.AddWithValue("@Saldo", total)
                    insertAbonoCmd.Parameters.AddWithValue("@MedioPago", MedioPagoFac)
                    insertAbonoCmd.ExecuteNonQuery()
                    Desconectar()
                End If
            End If
            ' Complete is reached only when every insert and update above succeeded; an exception
            ' skips it and jumps to the Catch, so the scope ends without committing.
            Transaccion.Complete()
            End Using

        Catch ex As Exception
            WriteLine("Error al procesar el documento faltante: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Waits five seconds so the final log lines stay on screen, then closes the application.
    ''' </summary>
    Public Async Sub CerrarApplication()
        Await Task.Delay(5000)
        Application.Exit()
    End Sub

End Module

Module Invoice
    ''' <summary>
    ''' Shape of the JSON file; Json.NET fills these public fields by matching property names, and
    ''' ProcesarDocumentoFaltante reads IdCliente, Email, IdCaja, IdCajero, MedioPago, Total, Estado
    ''' and DetalleServicio.
    ''' </summary>
    Public Class Factura
        Public Id As String
        Public IdCliente As String
        Public NombreCliente As String
        Public Email As String
        Public MedioPago As String
        Public Fecha As String
        Public Hora As String
        Public Condicion As String
        Public Estado As String
        Public IdCaja As String
        Public IdCajero As String
        Public SubTotal As Double
        Public DescTotal As Double
        Public Exento As Double
        Public Gravado As Double
        Public ImpVenta As Double
        Public Total As Double
        Public CodigoReferencia As String
        Public ClaveReferencia As String
        Public CodigoMoneda As String
        Public CodigoPago As String
        Public Plazo As String
        Public ImpServ As Double
        ''' <summary>
        ''' Deserialized from a JSON object whose keys must parse as integers; each value becomes
        ''' one detail row and one stock change.
        ''' </summary>
        Public DetalleServicio As Dictionary(Of Integer, FacturaDetalle)
        Public Electronica As Electronica
    End Class

    ''' <summary>
    ''' One line of the document; IdProducto is written to the detail table and is also used as the
    ''' product Codigo when stock is adjusted.
    ''' </summary>
    Public Class FacturaDetalle
        Public IdProducto As String
        Public Detalle As String
        Public Cantidad As Double
        Public Precio As Double
        Public Impuesto As Double
        Public Descuento As Double
        Public MontoDescuento As Double
        Public TotalLinea As Double
    End Class

    Public Class Electronica
        Public IdInterno As String
        Public TipoDoc As String
    End Class
End Module
