Imports System.IO
Imports System.Windows.Forms
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Management
Imports LibPrintTicket
Imports System.Threading.Tasks
Imports System.Net.NetworkInformation

Module Funciones


    Public Sub LeerArchivoConfiguracion()
        If File.Exists(My.Application.Info.DirectoryPath & "\Conf.txt") Then
            Dim archivo As TextReader
            archivo = New StreamReader(My.Application.Info.DirectoryPath & "\Conf.txt")

            Dim Aux As Integer = 0
            Dim Campos(4 - 1) As String
            ' On an empty file, such as the one CrearDirectorios creates, ReadLine returns Nothing
            ' for every slot.
            For Aux = 1 To 4 - 1
                Campos(Aux) = archivo.ReadLine
                PathBaseDatos = Campos(1)
                FolderSalida = Campos(2)
                TerminalTXT = Campos(3)
            Next Aux
            archivo.Close()
        Else
            System.Windows.Forms.MessageBox.Show("El archivo no existe Conf..!!", ":::PointOfSale:::", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Stores the machine name and walks its resolved addresses, overwriting HostIP at each step
    ''' and stopping at the first IPv4 one. With no IPv4 address HostIP ends as the last address
    ''' listed, and with no addresses at all it keeps its old value.
    ''' </summary>
    Public Sub GettingIpaddress()
        Dim myHost As String = String.Empty
        myHost = System.Net.Dns.GetHostName

        Dim addresses() As System.Net.IPAddress
        addresses = System.Net.Dns.GetHostAddresses(myHost)
        Dim I As Integer = 0

        For I = 0 To addresses.Length - 1
            HostIP = addresses(I).ToString()
            If addresses(I).AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then Exit For
        Next I
        HostName = myHost
    End Sub

    ''' <summary>
    ''' Blanks only TextBoxes that are direct children of the form. Ones placed inside panels or
    ''' group boxes sit in nested Controls collections and are left unchanged.
    ''' </summary>
    Public Sub limpiarCampos(ByVal formulario As Windows.Forms.Form)

        For Each control As Object In formulario.Controls
            If TypeOf control Is TextBox Then
                Dim campo As TextBox = control
                campo.Text = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' Makes sure each working folder exists under the application directory and creates empty
    ''' Conf.txt, Documento.txt and Lic.txt files when they are missing, so the file readers find
    ''' them even before they are filled.
    ''' </summary>
    Public Sub CrearDirectorios()

        'Crear el directorio Certificado
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Certificado") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Certificado")
        End If

        'Crear el directorio DocXmls
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\DocXmls") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\DocXmls")
        End If

        'Crear el directorio Email
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Email") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Email")
        End If

        'Crear el directorio Respaldos
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Respaldos") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Respaldos")
        End If

        'Crear el directorio RespEmail
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\RespEmail") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\RespEmail")
        End If

        'Crear el directorio Respuesta
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Respuesta") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Respuesta")
        End If

        'Crear el directorio Backup
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Backup") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Backup")
        End If

        'Crear el directorio Fuentes
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Fuentes") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Fuentes")
        End If

        'Crear el directorio Fotos
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Fotos") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Fotos")
        End If

        'Crear el directorio Logo
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Logo") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Logo")
        End If

        'Crear el directorio Json
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Json") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Json")
        End If

        'Crear el directorio NubeXml
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\NubeXml") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\NubeXml")
        End If

        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Imagen") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Imagen")
        End If

        'Crear el directorio Imagenes
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Imagenes") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Imagenes")
        End If

        'Crear el directorio Atv
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Atv") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Atv")
        End If
        'Chequear la existencia del archivo
        If Not File.Exists(My.Application.Info.DirectoryPath & "\Conf.txt") Then
            ' Dispose closes the handle that File.Create opens, so later StreamReaders can open
            ' the file.
            File.Create(My.Application.Info.DirectoryPath & "\Conf.txt").Dispose()
        End If

        If Not File.Exists(My.Application.Info.DirectoryPath & "\Documento.txt") Then
            File.Create(My.Application.Info.DirectoryPath & "\Documento.txt").Dispose()
        End If

        If Not File.Exists(My.Application.Info.DirectoryPath & "\Lic.txt") Then
            File.Create(My.Application.Info.DirectoryPath & "\Lic.txt").Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Takes the first line of Lic.txt as Parameter, decodes it with Dencrypta and keeps the result
    ''' in LogFecha, which VerificaLicencia then parses as a yyyyMMdd number.
    ''' </summary>
    Public Sub LeerArchivoLicencia()
        If File.Exists(My.Application.Info.DirectoryPath & "\Lic.txt") Then
            Dim archivo As TextReader
            archivo = New StreamReader(My.Application.Info.DirectoryPath & "\Lic.txt")

            Dim Aux As Integer = 0
            Dim Campos(2 - 1) As String
            For Aux = 1 To 2 - 1
                Campos(Aux) = archivo.ReadLine()
                Parameter = Campos(1)
            Next Aux
            ' Dencrypta reads its input from the Parameter and Pass globals, so both are set
            ' before the call, and its output is read back from Resul.
            Pass = "KITTY"
            Call Dencrypta()
            LogFecha = Resul
            archivo.Dispose()
            archivo.Close()
        Else
            System.Windows.Forms.MessageBox.Show("El archivo no existe Lic.txt !!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Reverses a per-character shift: each result code is the input code minus the matching key
    ''' code minus 64, and 256 is added when that is negative. With codes 200 and 75 the result is
    ''' 61; with 100 and 75 it is -39, which becomes 217. An empty key returns the input unchanged,
    ''' and the result goes both to Resul and to the return value.
    ''' </summary>
    Public Function Dencrypta()
        Dim StrIn As Object
        Dim J As Short, n As Short, kn As Short, ks As Short
        StrIn = Parameter
        Resul = ""

        If Len(Pass) > 0 Then
            n = Len(StrIn)
            For J = 1 To n
                kn = Asc(Mid(StrIn, J, 1))
                ' Past the key's length the key index is J Mod Len(Pass) + 1, so with a
                ' five-character key J = 6 uses key character 2 and J = 7 uses character 3.
                If J > Len(Pass) Then
                    ks = Asc(Mid(Pass, J Mod Len(Pass) + 1, 1))
                Else
                    ks = Asc(Mid(Pass, J, 1))
                End If
                kn = kn - ks - 64
                If Math.Sign(kn) = -1 Then kn = 256 + kn
                Resul = Resul & Chr(kn)
            Next J
        Else
            Resul = StrIn
        End If

        Return Resul
    End Function

    ''' <summary>
    ''' Sets Licencia True only while today's date, taken as a yyyyMMdd number, is strictly below
    ''' LogFecha, and formats LogFecha as dd-MM-yyyy into FechaVence. A non-numeric LogFecha makes
    ''' Convert.ToInt32 throw, which shows an error box and leaves Licencia and FechaVence as they
    ''' were.
    ''' </summary>
    Public Sub VerificaLicencia()
        Try

            FechaActual = Date.Now

            Dim FEHOY As String = ""
            Dim diaActual As String
            Dim mesActual As String
            Dim año As String

            Dim w As Integer
            Dim q As Integer

            diaActual = FechaActual.Day
            mesActual = FechaActual.Month
            año = FechaActual.Year


            If diaActual.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")
            End If

            If mesActual.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")
            End If

            If año.Trim.Length > 4 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")
            End If

            ' Zero padding keeps the digit layout fixed: month 3 and day 5 become 03 and 05, so
            ' year, month and day join into eight digits that compare in date order.
            diaActual = diaActual.PadLeft(2, "0")
            mesActual = mesActual.PadLeft(2, "0")
            año = año.PadLeft(2, "0")

            FEHOY = CStr(año) & CStr(mesActual) & CStr(diaActual)

            w = Convert.ToInt32(FEHOY)
            q = Convert.ToInt32(LogFecha)

            If w < q Then
                Licencia = True
            Else
                Licencia = False
            End If

            ' Characters 7-8, 5-6 and 1-4 of the yyyyMMdd text give the day, month and year.
            FechaVence = Mid(LogFecha, 7, 2) & "-" & Mid(LogFecha, 5, 2) & "-" & Mid(LogFecha, 1, 4)
        Catch ex As Exception
            MessageBox.Show("A ocurrido un error...!!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' For ModoUso 1, 2 or 3 alike, a blank Factura.Consecutivo starts the external checker, sets
    ''' msjError and shows frmMessageBox modally. Process_Revisor is an Async Sub, so the dialog
    ''' opens while the checker may still be running.
    ''' </summary>
    Public Sub VerificarConsecutivo()
        PartError = "Verificar Consecutivo"

        If ModoUso = 1 Then
            If String.IsNullOrWhiteSpace(Factura.Consecutivo) Then
                Process_Revisor()
                msjError = "Se detecto un error de comunicación al servidor muy grave apague su computador, revise la red...!"
                Dim msgboxError As New frmMessageBox
                msgboxError.ShowDialog()
            End If
        End If

        If ModoUso = 2 Then
            PartError = "Verificar Consecutivo"
            If String.IsNullOrWhiteSpace(Factura.Consecutivo) Then
                Process_Revisor()
                msjError = "Se detecto un error de comunicación al servidor muy grave apague su computador, revise la red...!"
                Dim msgboxError As New frmMessageBox
                msgboxError.ShowDialog()
            End If
        End If
        If ModoUso = 3 Then
            PartError = "Verificar Consecutivo"
            If String.IsNullOrWhiteSpace(Factura.Consecutivo) Then
                Process_Revisor()
                msjError = "Se detecto un error de comunicación al servidor muy grave apague su computador, revise la red...!"
                Dim msgboxError As New frmMessageBox
                msgboxError.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuts the host out of the PathBaseDatos connection string by taking the text between Server=
    ''' and ;Database, so Server=dbhost;Database=pos gives dbhost. If either marker is missing or
    ''' they are out of order, Servidor keeps its previous value; a Nothing PathBaseDatos ends in
    ''' the error box.
    ''' </summary>
    Public Sub ExtraerServidor()
        Try
            Dim conexion As String = PathBaseDatos
            Dim servidorStartIndex As Integer = conexion.IndexOf("Server=")
            Dim servidorEndIndex As Integer = conexion.IndexOf(";Database")
            If servidorStartIndex <> -1 AndAlso servidorEndIndex <> -1 AndAlso servidorEndIndex > servidorStartIndex Then
                servidorStartIndex += "Server=".Length
                Servidor = conexion.Substring(servidorStartIndex, servidorEndIndex - servidorStartIndex)
            Else

            End If
        Catch ex As Exception
            MessageBox.Show("Error al extraer el servidor: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pings the host found by ExtraerServidor with a one-second timeout and stores the reply
    ''' status name, such as Success or TimedOut, in StateStr. Any exception, for example from an
    ''' empty or unresolvable host, is also reported as TimedOut, with the details in msjError.
    ''' </summary>
    Public Sub VerificarConexionServidor()
        Call ExtraerServidor()

        ' Both are cleared first, so a success after an earlier failure leaves no stale error
        ' text.
        StateStr = ""
        msjError = ""
        Try
            Dim ping_req As New Ping()
            Dim reply As PingReply = ping_req.Send(Servidor, 1000)
            StateStr = reply.Status.ToString
        Catch ex As Exception
            StateStr = "TimedOut"
            msjError = ex.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if a request to a fixed public site completes within one second. Timeouts,
    ''' name resolution failures and HTTP error statuses all raise exceptions and give False.
    ''' </summary>
    Function CompruebaConexionInternet() As Boolean


        Dim Objeto As Net.WebRequest
        Dim Respuesta As Net.WebResponse
        Dim Comprobar As New Uri("http://www.google.cl")

        Try
            Objeto = Net.WebRequest.Create(Comprobar)
            Objeto.Timeout = 1000
            Respuesta = Objeto.GetResponse
            Respuesta.Close()
            Objeto = Nothing
            Return True
        Catch ex As Exception
            Objeto = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Plays the cash register sound from FolderSalida. Load reads the file synchronously, so a bad
    ''' file fails inside the Try, and Play then returns without waiting for the sound to end.
    ''' </summary>
    Public Sub SoundPlayerRegistradora()
        Dim rutaArchivo As String = FolderSalida & "\Caja-registradora.wav"
        If File.Exists(rutaArchivo) Then
            Dim player As New System.Media.SoundPlayer(rutaArchivo)
            Try
                player.Load()
                player.Play()
            Catch ex As Exception
                MessageBox.Show("Error al reproducir el sonido: " & ex.Message)
            End Try
        Else
            MessageBox.Show("El archivo no existe en la ruta especificada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Checks that Empresa exists and that its Terminal, CasaMatriz, Cedula and CodigoPais values
    ''' are not blank, reporting all problems together in one box. Callers read Bandera, which is
    ''' True after any problem. A Nothing Empresa stops the check at once, since the field tests
    ''' would otherwise throw.
    ''' </summary>
    Public Sub VerificarVareables()
        Dim erroresValidacion As String = ""
        Bandera = False

        If Empresa Is Nothing Then
            MessageBox.Show("Empresa no esta inicializado , cierre el programa y vuelva abrir.", "Atención", MessageBoxButtons.OK)
            Bandera = True
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(Empresa.Terminal) Then
            erroresValidacion = erroresValidacion & "- Terminal no puede estar vacío." & vbCrLf
        End If

        If String.IsNullOrWhiteSpace(Empresa.CasaMatriz) Then
            erroresValidacion = erroresValidacion & "- CasaMatriz no puede estar vacío." & vbCrLf
        End If

        If String.IsNullOrWhiteSpace(Empresa.Cedula) Then
            erroresValidacion = erroresValidacion & "- Cedula Emisor no puede estar vacío." & vbCrLf
        End If

        If String.IsNullOrWhiteSpace(Empresa.CodigoPais) Then
            erroresValidacion = erroresValidacion & "- Código País no puede estar vacío." & vbCrLf
        End If
        If erroresValidacion <> "" Then
            MsgBox("Error al validar variables:" & vbCrLf & erroresValidacion, vbCritical)
            Bandera = True
        Else

        End If

    End Sub

    ''' <summary>
    ''' Starts RevisorConsecutivos from the application folder unless a process of that name is
    ''' already running, then waits for it to exit on a pool thread so the UI thread keeps
    ''' responding. As an Async Sub it returns to its caller at the Await, and its errors are shown
    ''' in a box rather than thrown.
    ''' </summary>
    Public Async Sub Process_Revisor()
        ' Especifica el nombre del proceso (sin la extensión .exe)
        Dim nombreProceso As String = "RevisorConsecutivos"
        Dim nombreArchivo As String = nombreProceso & ".exe"
        Dim rutaArchivo As String = IO.Path.Combine(Application.StartupPath, nombreArchivo)

        ' Verifica que el archivo exista en la misma carpeta del ejecutable actual
        If Not IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo Revisor Consecutivos ." & nombreArchivo & "' no se encuentra en la carpeta de la aplicación.", "Error de Archivo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub ' Sal del método si el archivo no existe
        End If
        ' Verifica si el proceso ya está en ejecución
        Dim revisorProcesos() As Process = Process.GetProcessesByName(nombreProceso)
        ' GetProcessesByName matches the name without .exe, so any running copy, even one started
        ' from elsewhere, prevents a second start.
        If revisorProcesos.Length > 0 Then
            ' El proceso ya está en ejecución, no es necesario hacer más
        Else
            Try
                ' Inicia el proceso si no está en ejecución
                Dim revisorProcess As Process
                Dim startInfo As New ProcessStartInfo(rutaArchivo)
                startInfo.UseShellExecute = True ' Asegúrate de usar el shell (útil para ejecutables)
                revisorProcess = Process.Start(startInfo)
                If revisorProcess IsNot Nothing Then
                    ' Espera hasta que el proceso se cierre (asíncronamente)
                    Await Task.Run(Sub() revisorProcess.WaitForExit())
                End If
            Catch ex As Exception
                MessageBox.Show("Error al intentar iniciar o esperar el programa '" & nombreArchivo & "': " & ex.Message, "Error de Inicio", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

End Module
