Imports System.IO
Imports System.Xml
Imports System.Net

Module FuncionesMD

    ''' <summary>
    ''' Set by VerificaLicencia: True only while today's date is before the expiry read from the
    ''' licence file.
    ''' </summary>
    Public Licencia As Boolean
    Public FechaActual As Date
    ''' <summary>
    ''' Expiry in dd-mm-yyyy form, built by VerificaLicencia from LogFecha for display.
    ''' </summary>
    Public FechaVence As String
    ''' <summary>
    ''' Parameter and Pass are Dencrypta's inputs (cipher text and key), and Resul receives its
    ''' output, so these globals carry data between LeerArchivoLicencia and Dencrypta.
    ''' </summary>
    Public Parameter As String
    ''' <summary>
    ''' Decrypted licence expiry, expected as an eight-digit yyyymmdd string; VerificaLicencia
    ''' compares it numerically with today's date.
    ''' </summary>
    Public LogFecha As String
    Public Resul As String
    Public Pass As String
    Public Dato1 As String

    ''' <summary>
    ''' Returns True only if a request to a public web address completes within one second. Any
    ''' failure returns False, including a timeout or an HTTP error status, which GetResponse raises
    ''' as an exception.
    ''' </summary>
    Public Function CompruebaConexionInternet() As Boolean
        Dim apeticion As WebRequest
        Dim aresultado As WebResponse, auri As New Uri("http://www.google.cl")
        Try
            'Crea la petición de comprobación de acceso a la URI
            apeticion = WebRequest.Create(auri)
            apeticion.Timeout = 1000
            'Obtiene la respuesta de la petición realizada
            aresultado = apeticion.GetResponse
            'Cierra la respuesta para no malgastar recursos
            aresultado.Close()
            'Limpia las variables para no malgastar recursos
            apeticion = Nothing
            'Devuelve que HAY acceso al recurso de Internet
            Return True
        Catch rsex As Exception
            'Limpia las variables para no malgastar recursos
            apeticion = Nothing
            'Devuelve que NO hay acceso al recurso de Internet
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reads the first three lines of Conf.txt beside the executable into Row(1) to Row(3), then
    ''' into the database path, folder and terminal globals. A missing file only shows a warning and
    ''' leaves those globals unchanged.
    ''' </summary>
    Public Sub LeerArchivoConfiguracion()
        Dim Lineas As Integer
        Dim Row() As String, Total As Integer
        If File.Exists(My.Application.Info.DirectoryPath & "\Conf.txt") Then
            Dim Text As TextReader = New StreamReader(My.Application.Info.DirectoryPath & "\Conf.txt")
            Lineas = 4
            Total = Lineas
            ReDim Row(Total - 1)
            For i As Integer = 1 To Lineas - 1
                Row(i) = Text.ReadLine()
                ' The globals are reassigned on every pass, so they hold their final values only
                ' after the third line has been read; that line must be numeric for CInt to
                ' succeed.
                PathBaseDatos = Row(1)
                Folder = Row(2)
                TerminalTXT = CInt(Row(3))
            Next
            Text.Close()
        Else
            MessageBox.Show("El archivo no existe!!", ":::E-STOCK:::", MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Makes Form1's timer tick once per second; it works on the default Form1 instance, the same
    ''' one the rest of this module writes messages to.
    ''' </summary>
    Public Sub ActivarTimer()
        Form1.Timer1.Interval = 1000
        Form1.Timer1.Start()
        Form1.Timer1.Enabled = True
    End Sub
    Public Sub DesactivarTimer()
        ' Disposes the timer component and then clears Enabled, so ticks stop and the component is
        ' released.
        Form1.Timer1.Dispose()
        Form1.Timer1.Enabled = False
    End Sub


    ''' <summary>
    ''' Reverses a character-by-character key cipher: each output code is the input code minus the
    ''' matching key code minus 64, wrapped into 0 to 255 by adding 256 when negative. It reads
    ''' Parameter and Pass, writes Resul and also returns it; an empty key returns the input
    ''' unchanged.
    ''' </summary>
    Public Function Dencrypta()
        Dim Contador_Text As Short, CAracterTEmpSimple As Short, Code As Short
        Dim CaracterTmepPass As Short
        Dencrypta = Parameter
        Resul = ""
        If Len(Pass) > 0 Then
            For Contador_Text = 1 To Len(Parameter)
                CAracterTEmpSimple = Asc(Mid(Parameter, Contador_Text, 1))
                ' Past the end of the key, the key index is position Mod key length plus one: with
                ' a five-character key, position 6 uses key character 2 and position 10 uses key
                ' character 1.
                If Contador_Text > Len(Pass) Then
                    CaracterTmepPass = Asc(Mid(Pass, Contador_Text Mod Len(Pass) + 1, 1))
                Else
                    CaracterTmepPass = Asc(Mid(Pass, Contador_Text, 1))
                End If
                ' Worked example: input code 100 with key code 80 gives 100 - 80 - 64 = -44, which
                ' the next line turns into 256 - 44 = 212.
                Code = (CAracterTEmpSimple - CaracterTmepPass) - 64
                If Math.Sign(Code) = -1 Then Code = 256 + Code
                Resul = Resul & Chr(Code)
            Next
        Else
            Resul = Parameter
        End If

        Dencrypta = Resul
    End Function
    ''' <summary>
    ''' Sets Licencia and FechaVence from LogFecha, so LeerArchivoLicencia must run first. Today is
    ''' encoded as a yyyymmdd integer, and the licence counts as valid only while that number is
    ''' below the decrypted expiry. Any exception, such as a non-numeric LogFecha, is shown on Form1
    ''' and leaves Licencia as it was.
    ''' </summary>
    Public Sub VerificaLicencia()

        Try
            FechaActual = System.DateTime.Now
            Dim d As String
            Dim m As String
            Dim y As String
            Dim FechaHoy As String = ""
            Dim lvLog As Integer
            Dim lvHoy As Integer
            d = CStr(FechaActual.Day)
            m = CStr(FechaActual.Month)
            y = CStr(FechaActual.Year)

            If d.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")
            End If
            If m.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")
            End If
            If y.Trim.Length > 4 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")
            End If
            ' Zero padding keeps the yyyymmdd layout fixed: day 7 and month 3 become 07 and 03, so
            ' numeric order matches date order.
            d = d.PadLeft(2, "0"c)
            m = m.PadLeft(2, "0"c)
            y = y.PadLeft(2, "0"c)
            FechaHoy = y + m + d
            lvHoy = Convert.ToInt32(FechaHoy)
            lvLog = Convert.ToInt32(LogFecha)

            ' Equality already counts as expired, so the licence is valid up to the day before the
            ' stored date.
            If lvHoy >= lvLog Then
                Licencia = False
            Else
                Licencia = True
            End If
            ' Reorders yyyymmdd into dd-mm-yyyy by taking characters 7-8, 5-6 and 1-4 of LogFecha.
            FechaVence = Mid(LogFecha, 7, 2) & "-" & Mid(LogFecha, 5, 2) & "-" & Mid(LogFecha, 1, 4)

        Catch ex As Exception
            Form1.lblMsgError.Text = ex.Message

        End Try

    End Sub
    ''' <summary>
    ''' Reads only the first line of Lic.txt into Parameter, decrypts it with the fixed key and
    ''' stores the result in LogFecha. Dencrypta's return value is ignored because the result is
    ''' taken from the shared Resul.
    ''' </summary>
    Public Sub LeerArchivoLicencia()
        Dim Lineas As Integer
        Dim Row() As String, Total As Integer
        If File.Exists(My.Application.Info.DirectoryPath & "\Lic.txt") Then
            Dim Text As TextReader = New StreamReader(My.Application.Info.DirectoryPath & "\Lic.txt")
            Lineas = 2
            Total = Lineas
            ReDim Row(Total - 1)
            For i As Integer = 1 To Lineas - 1
                Row(i) = Text.ReadLine()
                Parameter = Row(1)
            Next
            Pass = "KITTY"
            Dencrypta()
            LogFecha = Resul
            Text.Dispose()
            Text.Close()
        Else
            MessageBox.Show("El archivo no existe!!", "Aviso", MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Takes the Clave element from the signed XML in Respaldos. It then copies the signed XML, a
    ''' response file and the PDF into the Atv folder, renamed after that key and overwriting
    ''' existing copies. Outcomes and errors are reported only through Form1.lblMsgError.
    ''' </summary>
    Public Sub Copiar_Archivos()
        Dim clave As String

        ' Intentar leer la clave desde el archivo XML
        Dim archivoClave As String = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")

        Try
            If Not File.Exists(archivoClave) Then
                Form1.lblMsgError.Text = "El archivo XML no existe:  " & archivoClave
                Exit Sub
            End If

            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(archivoClave)
            ' If the document has no Clave element, the list indexer yields Nothing and reading
            ' InnerText throws into the handler below, so no copy is made.
            clave = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
        Catch ex As Exception
            Form1.lblMsgError.Text = "Error al leer el archivo XML:  " & ex.Message
            Exit Sub
        End Try

        Dim directorio As String = Path.Combine(Application.StartupPath, "Respaldos")

        ' Rutas de archivos originales
        Dim archivoFirmado As String = Path.Combine(directorio, Variables.xmlArchivo.Trim & "_02_Firmado.xml")

        Dim archivoRespuestaClave As String = ""
        ' The _07_RespuestaClave response takes priority over _05_RESP; when neither exists the
        ' path stays empty and that copy is skipped.
        If File.Exists(Path.Combine(directorio, Variables.xmlArchivo.Trim & "_07_RespuestaClave.xml")) Then
            archivoRespuestaClave = Path.Combine(directorio, Variables.xmlArchivo.Trim & "_07_RespuestaClave.xml")
        ElseIf File.Exists(Path.Combine(directorio, Variables.xmlArchivo.Trim & "_05_RESP.xml")) Then
            archivoRespuestaClave = Path.Combine(directorio, Variables.xmlArchivo.Trim & "_05_RESP.xml")
        End If

        Dim archivoPDF As String = Path.Combine(directorio, Variables.xmlArchivo.Trim & ".pdf")

        If Not File.Exists(archivoFirmado) Then
            Form1.lblMsgError.Text = "El archivo original 1 no existe: " & archivoFirmado
            Exit Sub
        End If

        Dim directorio1 As String = Path.Combine(Application.StartupPath, "Atv")

        ' Nuevos nombres de archivo
        Dim nuevoNombreFirmado As String = clave & ".xml"
        Dim nuevoNombreRespuestaClave As String = clave & "_respuesta.xml"
        Dim nuevoNombrePDF As String = clave & ".pdf"

        ' Rutas de destino
        Dim rutaFirmadoDestino As String = Path.Combine(directorio1, nuevoNombreFirmado)
        Dim rutaRespuestaClaveDestino As String = Path.Combine(directorio1, nuevoNombreRespuestaClave)
        Dim rutaPDFDestino As String = Path.Combine(directorio1, nuevoNombrePDF)

        ' Only the signed XML is required. The response and PDF are copied only when present, so a
        ' partial set still reports success.
        Try
            ' Crear el directorio de destino si no existe
            If Not Directory.Exists(directorio1) Then
                Directory.CreateDirectory(directorio1)
            End If

            ' Copiar y renombrar archivos a la siguiente ubicación
            If File.Exists(archivoFirmado) Then
                File.Copy(archivoFirmado, rutaFirmadoDestino, True)

            End If
            If Not String.IsNullOrEmpty(archivoRespuestaClave) AndAlso File.Exists(archivoRespuestaClave) Then
                File.Copy(archivoRespuestaClave, rutaRespuestaClaveDestino, True)
            End If
            If File.Exists(archivoPDF) Then
                File.Copy(archivoPDF, rutaPDFDestino, True)
            End If

            Form1.lblMsgError.Text = "Los archivos se copiaron y renombraron con éxito."
        Catch ex As Exception
            Form1.lblMsgError.Text = "Error: " & ex.Message
        End Try
    End Sub



    ''' <summary>
    ''' Performs the same copy into Atv as Copiar_Archivos, with different error reporting. A
    ''' missing signed XML exits without any message, XML read errors appear in a message box, and
    ''' I/O errors during copying are reported separately from other errors.
    ''' </summary>
    Public Sub Copiar_Archivos_gpt()
        Dim clave As String = ""

        ' Intentar leer la clave desde el archivo XML
        Try
            Dim archivoClave As String = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")
            If Not File.Exists(archivoClave) Then Exit Sub

            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(archivoClave)
            clave = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
        Catch ex As Exception
            MessageBox.Show("Error al leer el archivo XML: " & ex.Message)
            Exit Sub
        End Try

        Dim archivoFirmado As String = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")

        ' Determinar el nombre del archivo de respuesta clave
        Dim archivoRespuestaClave As String = ""
        Dim archivoPDF As String = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & ".pdf")

        If File.Exists(Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_07_RespuestaClave.xml")) Then
            archivoRespuestaClave = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_07_RespuestaClave.xml")
        ElseIf File.Exists(Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_05_RESP.xml")) Then
            archivoRespuestaClave = Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_05_RESP.xml")
        End If

        If Not File.Exists(archivoFirmado) Then Exit Sub

        Dim directorio As String = Path.Combine(Application.StartupPath, "Atv")

        ' Nombres de los archivos
        Dim nuevoNombreFirmado As String = clave & ".xml"
        Dim nuevoNombreRespuestaClave As String = clave & "_respuesta.xml"
        Dim nuevoNombrePDF As String = clave & ".pdf"

        ' Rutas de destino
        Dim rutaFirmadoDestino As String = Path.Combine(directorio, nuevoNombreFirmado)
        Dim rutaRespuestaClaveDestino As String = Path.Combine(directorio, nuevoNombreRespuestaClave)
        Dim rutaPDFDestino As String = Path.Combine(directorio, nuevoNombrePDF)

        Try
            ' Crear el directorio si no existe
            If Not Directory.Exists(directorio) Then
                Directory.CreateDirectory(directorio)
            End If

            ' Copiar y renombrar archivos si existen
            If File.Exists(archivoFirmado) Then
                File.Copy(archivoFirmado, rutaFirmadoDestino, True)
            End If

            If Not String.IsNullOrEmpty(archivoRespuestaClave) AndAlso File.Exists(archivoRespuestaClave) Then
                File.Copy(archivoRespuestaClave, rutaRespuestaClaveDestino, True)
            End If

            If File.Exists(archivoPDF) Then
                File.Copy(archivoPDF, rutaPDFDestino, True)
            End If

            Form1.lblMsgError.Text = "Los archivos se copiaron y renombraron con éxito."
        Catch ex As IOException
            Form1.lblMsgError.Text = "Error de archivo: " & ex.Message
        Catch ex As Exception
            Form1.lblMsgError.Text = "Error: " & ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Deletes every .txt file directly inside Respaldos, without descending into subfolders. A
    ''' missing folder or a locked file stops the work, and its error message replaces the success
    ''' text.
    ''' </summary>
    Public Sub Eliminar_Archivos()
        Dim rutaCarpeta As String = Application.StartupPath & "\Respaldos"

        Try
            Dim archivosTXT() As String = Directory.GetFiles(rutaCarpeta, "*.txt")

            For Each archivo As String In archivosTXT
                File.Delete(archivo)
            Next

            Form1.lblMsgError.Text = "Todos los archivos .txt han sido eliminados Éxito"
        Catch ex As Exception
            Form1.lblMsgError.Text = ex.Message
        End Try
    End Sub

End Module
