Imports System.Net.Http
Imports System.IO

Public Class ApiClient

    ''' <summary>
    ''' Envía los datos del usuario al servidor de forma asíncrona sin bloquear la UI.
    ''' </summary>
    Public Async Function EnviarDatosAsync(cedula As String, empresa As String, telefono As String, correo As String) As Task
        Dim baseUrl As String = "https://pos-registro.example"
        Dim scriptEndpoint As String = "/telemetria/insertar_usuario.php"

        ' Every failure ends in a log line and nothing is rethrown, so callers awaiting this never
        ' see an exception.
        Try
            Using httpClient As New HttpClient()
                ' Forzar TLS 1.2
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

                httpClient.Timeout = TimeSpan.FromSeconds(10)

                Dim parametros As New Dictionary(Of String, String) From {
                    {"Cedula", cedula},
                    {"Empresa", empresa},
                    {"Telefono", telefono},
                    {"Correo", correo}
                }

                ' Fields go out as application/x-www-form-urlencoded under these four keys.
                Dim content As New FormUrlEncodedContent(parametros)

                Dim response As HttpResponseMessage =
                    Await httpClient.PostAsync(baseUrl & scriptEndpoint, content)

                ' Only non-success statuses are logged, and a successful call writes nothing.
                If response.IsSuccessStatusCode Then
                    Dim resSalida As String =
                        Await response.Content.ReadAsStringAsync()
                Else
                    ' El servidor respondió pero con error (4xx, 5xx)
                    RegistrarError("Error del servidor: " & response.StatusCode.ToString())
                End If

            End Using

        Catch ex As HttpRequestException
            ' Sin conexión a internet o DNS no resuelto
            RegistrarError("No se pudo conectar con el servidor: " & ex.Message)
        Catch ex As TaskCanceledException
            ' Timeout — el servidor tardó más de 10 segundos
            RegistrarError("Tiempo de espera agotado.")
        Catch ex As Exception
            RegistrarError("Error inesperado: " & ex.Message)
        End Try
    End Function

    Private Shared Sub RegistrarError(mensaje As String)
        ' Any logging failure is swallowed, so this can be called from the catch blocks without
        ' raising.
        Try
            ' Relative path: the file lands in the current working directory, which may differ
            ' from the executable's folder.
            Dim runLogFile As String = "errores_api.log"
            File.AppendAllText(runLogFile,
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " - " & mensaje & Environment.NewLine)
        Catch
            ' Silencioso a propósito
        End Try
    End Sub

End Class
