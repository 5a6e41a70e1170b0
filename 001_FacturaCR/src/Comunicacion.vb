Imports System.Net
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json.Linq

''' <summary>
''' Envia un comprobante firmado al API de recepcion de Hacienda (Hac.ApiRecepcion) y consulta su
''' estado. Deja el JSON enviado y el recibido, el XML de respuesta de Hacienda (Nothing mientras no
''' haya respuesta) y un mensaje cuyo texto desde el caracter 45 es el estado en minusculas.
''' </summary>
Public Class Comunicacion

    ' 44 caracteres: el estado queda desde el caracter 45 del mensaje (Mid(mensajeRespuesta, 45)).
    Private Const PREFIJO_ESTADO As String = "Respuesta de Hacienda, estado del documento:"

    Public jsonEnvio As String = ""
    Public jsonRespuesta As String = ""
    Public xmlRespuesta As XmlDocument = Nothing
    Public mensajeRespuesta As String = ""
    Public estadoFactura As String = ""

    ' Consultas de estado tras el envio mientras Hacienda aun procesa el documento.
    Private Const INTENTOS As Integer = 5

    Public Sub EnvioDatosRespuesta(ByVal token As String, ByVal objRecepcion As Recepcion)
        xmlRespuesta = Nothing
        mensajeRespuesta = ""

        Dim envio As New JObject()
        envio("clave") = objRecepcion.clave
        envio("fecha") = objRecepcion.fecha
        envio("emisor") = New JObject(New JProperty("tipoIdentificacion", objRecepcion.emisor.TipoIdentificacion),
                                      New JProperty("numeroIdentificacion", objRecepcion.emisor.numeroIdentificacion))
        If objRecepcion.receptor IsNot Nothing AndAlso Not objRecepcion.receptor.sinReceptor Then
            envio("receptor") = New JObject(New JProperty("tipoIdentificacion", objRecepcion.receptor.TipoIdentificacion),
                                            New JProperty("numeroIdentificacion", objRecepcion.receptor.numeroIdentificacion))
        End If
        If Not String.IsNullOrEmpty(objRecepcion.consecutivoReceptor) Then
            envio("consecutivoReceptor") = objRecepcion.consecutivoReceptor
        End If
        envio("comprobanteXml") = objRecepcion.comprobanteXml
        jsonEnvio = envio.ToString(Newtonsoft.Json.Formatting.None)

        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers(HttpRequestHeader.Authorization) = "bearer " & token
            wc.Headers(HttpRequestHeader.ContentType) = "application/json"
            Try
                wc.UploadString(VariablesClases.Hac.ApiRecepcion.Trim.TrimEnd("/"c), "POST", jsonEnvio)
            Catch ex As WebException
                ' Mensaje de menos de 45 caracteres: sin estado, el documento se puede volver a
                ' enviar. El detalle queda en jsonRespuesta.
                jsonRespuesta = ex.Message & " " & LeerError(ex)
                mensajeRespuesta = "Hacienda no recibió el documento"
                Exit Sub
            End Try
        End Using

        ' Un mensaje de receptor se consulta como <clave>-<consecutivoReceptor>.
        Dim consulta As String = objRecepcion.clave
        If Not String.IsNullOrEmpty(objRecepcion.consecutivoReceptor) Then consulta &= "-" & objRecepcion.consecutivoReceptor
        For i As Integer = 1 To INTENTOS
            ConsultaEstado(token, consulta)
            If xmlRespuesta IsNot Nothing OrElse estadoFactura = "" Then Exit For
            Threading.Thread.Sleep(1000)
        Next
        ' Enviado pero sin estado de la consulta: Hacienda ya lo tiene recibido.
        If estadoFactura = "" Then
            estadoFactura = "recibido"
            mensajeRespuesta = PREFIJO_ESTADO & estadoFactura
        End If
    End Sub

    ''' <summary>
    ''' Consulta el estado de un documento enviado (GET .../recepcion/&lt;clave&gt;).
    ''' </summary>
    Public Sub ConsultaEstado(ByVal token As String, ByVal clave As String)
        xmlRespuesta = Nothing
        estadoFactura = ""
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers(HttpRequestHeader.Authorization) = "bearer " & token
            Try
                jsonRespuesta = wc.DownloadString(VariablesClases.Hac.ApiRecepcion.Trim.TrimEnd("/"c) & "/" & clave)
            Catch ex As WebException
                jsonRespuesta = ex.Message & " " & LeerError(ex)
                mensajeRespuesta = "Hacienda no respondió la consulta"
                Exit Sub
            End Try
        End Using

        Dim respuesta As JObject = JObject.Parse(jsonRespuesta)
        estadoFactura = CStr(respuesta("ind-estado")).ToLower()
        mensajeRespuesta = PREFIJO_ESTADO & estadoFactura
        Dim respuestaXml As String = CStr(respuesta("respuesta-xml"))
        If Not String.IsNullOrEmpty(respuestaXml) Then
            xmlRespuesta = New XmlDocument()
            xmlRespuesta.LoadXml(Encoding.UTF8.GetString(Convert.FromBase64String(respuestaXml)).TrimStart(ChrW(&HFEFF)))
        End If
    End Sub

    Private Function LeerError(ex As WebException) As String
        If ex.Response Is Nothing Then Return ""
        Using sr As New IO.StreamReader(ex.Response.GetResponseStream())
            Return sr.ReadToEnd()
        End Using
    End Function

End Class
