Imports System.Net.Http
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module ExchangeRate

    Dim precio_dolar As String


    ''' <summary>
    ''' Fetches a JSON quote, maps it onto the gometa class and, when its compra value is positive,
    ''' writes it with two decimals into TipoCambio of CodigoMoneda for Id 2. Any failure is shown
    ''' in a message box rather than thrown to the caller.
    ''' </summary>
    Sub ConsultarDolar()

        ' This local PartError hides the module-level one, so the error text stays inside this
        ' method and the Finally block shows a box only when the Catch filled it.
        Dim PartError As String = ""
        Dim Resultado As String = ""

        Try
            Dim gometa As String = "https://apis.gometa.org/tdc/tdc.json"
            Dim objeto As System.Net.WebRequest = System.Net.WebRequest.Create(gometa)
            Dim result As String
            Using objrespuesta As System.Net.WebResponse = objeto.GetResponse()
                Using sr As New System.IO.StreamReader(objrespuesta.GetResponseStream())
                    result = sr.ReadToEnd()
                End Using
            End Using

            Resultado = result.Trim()
            ' Property names are matched to JSON keys; an absent compra key leaves the value at 0,
            ' which skips the update below, and a null document makes tiposCambio Nothing, which
            ' lands in the Catch.
            Dim tiposCambio As gometa = JsonConvert.DeserializeObject(Of gometa)(Resultado)

            If tiposCambio.compra > 0.0 Then
                ' Formatear el valor correctamente
                ConexionDB.Conectar()
                ' The 0.00 format uses the current culture, so 512.347 becomes 512.35 with that
                ' culture's decimal separator.
                ConexionDB.actualizar("CodigoMoneda", "TipoCambio", "where Id = ?", New Object() {tiposCambio.compra.ToString("0.00"), 2})
                ConexionDB.Desconectar()
            End If

        Catch ex As Exception
            PartError = ex.Message
        Finally
            If PartError <> "" Then
                MsgBox("Error al obtener la tasa de cambio del dolar. " & PartError)
            Else

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Makes the same update as ConsultarDolar, but with the rate from ObtenerTasaCambio. A zero or
    ''' negative rate leaves the table untouched, and anything thrown ends in an error box.
    ''' </summary>
    Sub ConsultarDolarExchangerate()
        Try
            ' Obtener la tasa de cambio
            Dim tasaCambio As Double = ObtenerTasaCambio()

            If tasaCambio > 0 Then
                ConexionDB.Conectar()
                ConexionDB.actualizar("CodigoMoneda", "TipoCambio", "where Id = ?", New Object() {tasaCambio.ToString("F2"), 2})
                ConexionDB.Desconectar()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al obtener la tasa de cambio del dolar: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks on .Result until the response arrives, then reads rates.CRC. A missing key or bad
    ''' JSON is rethrown as a new Exception that carries only the inner message.
    ''' </summary>
    Function ObtenerTasaCambio() As Double
        Try
            ' Crear el cliente HTTP
            Using client As New HttpClient()
                ' Configurar el protocolo de seguridad para aceptar TLS 1.2
                System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

                ' Realizar la solicitud GET
                Dim response As String = client.GetStringAsync(apiUrl).Result

                ' Parsear la respuesta JSON
                Dim json As JObject = JObject.Parse(response)

                ' Obtener la tasa de cambio de USD a CRC (asumiendo que CRC es el codigo de Costa Rica)
                Dim tasaCambio As Double = json("rates")("CRC").ToObject(Of Double)()

                Return tasaCambio
            End Using
        Catch ex As Exception
            ' Manejar cualquier error que ocurra durante la consulta
            Throw New Exception("Ocurrió un error al consultar la tasa de cambio: " & ex.Message)
        End Try
    End Function

    Private apiKey As String = "YOUR_EXCHANGERATE_API_KEY"
    ''' <summary>
    ''' Read by ObtenerTasaCambio; the response must hold a rates object with a CRC entry.
    ''' </summary>
    Private apiUrl As String = "https://api.exchangerate-api.com/v4/latest/USD"

    Public Class gometa
        Public Property venta As Double
        Public Property compra As Double
        Public Property compra_date As DateTime
    End Class

End Module
