' Stand-in for the tax authority's (Ministerio de Hacienda, Costa Rica) token service and
' reception API used by 001_FacturaCR (TokenHacienda, Comunicacion). Runs on this machine over
' HTTP; the hacienda row's UrlAccesToken / UrlApiRecepcion point at it.
'   POST <...>/token          form grant_type=password, client_id, username, password
'                             -> 200 {"access_token":...} or 401 when usuarios.txt has no such user
'   POST <...>/recepcion      bearer token, JSON {clave, fecha, emisor, receptor?, consecutivoReceptor?,
'                             comprobanteXml (base64)} -> 202, stored in the data folder
'   GET  <...>/recepcion/<id> <id> = clave or clave-consecutivoReceptor -> {clave, fecha, ind-estado,
'                             respuesta-xml}; the state is worked out from the stored document:
'                             "aceptado" when its XML signature verifies and its Clave equals the
'                             clave sent, else "rechazado" with the reason in DetalleMensaje.
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json.Linq

Public Class ServidorHacienda

    Private ReadOnly oyente As New HttpListener()
    Private ReadOnly carpetaDatos As String
    Private ReadOnly archivoUsuarios As String
    Private ReadOnly tokens As New Dictionary(Of String, DateTime)
    Private hilo As Threading.Thread

    Public Sub New(puerto As Integer, carpetaDatos As String, archivoUsuarios As String)
        Me.carpetaDatos = carpetaDatos
        Me.archivoUsuarios = archivoUsuarios
        Directory.CreateDirectory(carpetaDatos)
        oyente.Prefixes.Add("http://*:" & puerto & "/")
    End Sub

    Public Sub Iniciar()
        oyente.Start()
        hilo = New Threading.Thread(AddressOf Atender)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    Public Sub Detener()
        oyente.Stop()
        oyente.Close()
    End Sub

    Private Sub Atender()
        While oyente.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = oyente.GetContext()
            Catch
                Exit While
            End Try
            Try
                Procesar(ctx)
            Catch ex As Exception
                Responder(ctx, 500, New JObject(New JProperty("error", ex.Message)).ToString())
            End Try
        End While
    End Sub

    Private Sub Procesar(ctx As HttpListenerContext)
        Dim ruta As String = ctx.Request.Url.AbsolutePath.TrimEnd("/"c)
        Dim metodo As String = ctx.Request.HttpMethod
        If metodo = "POST" AndAlso ruta.EndsWith("/token") Then
            Token(ctx)
        ElseIf metodo = "POST" AndAlso ruta.EndsWith("/recepcion") Then
            If Autorizado(ctx) Then Recibir(ctx)
        ElseIf metodo = "GET" AndAlso ruta.Contains("/recepcion/") Then
            If Autorizado(ctx) Then Consultar(ctx, ruta.Substring(ruta.LastIndexOf("/"c) + 1))
        Else
            Responder(ctx, 404, "")
        End If
    End Sub

    Private Sub Token(ctx As HttpListenerContext)
        Dim cuerpo As String
        Using sr As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = sr.ReadToEnd()
        End Using
        Dim datos = Web.HttpUtility.ParseQueryString(cuerpo)
        Dim valido As Boolean = False
        ' Only grant_type=password is accepted here, and the reply carries no refresh_token; the
        ' real Hacienda token service also returns a refresh_token and accepts
        ' grant_type=refresh_token to renew an access token.
        If datos("grant_type") = "password" Then
            For Each linea In File.ReadAllLines(archivoUsuarios)
                If linea.StartsWith("#") OrElse linea.Trim = "" Then Continue For
                Dim p() As String = linea.Trim.Split("|"c)
                If p.Length >= 3 AndAlso p(0) = datos("username") AndAlso p(1) = datos("password") AndAlso p(2) = datos("client_id") Then valido = True
            Next
        End If
        If Not valido Then
            Responder(ctx, 401, New JObject(New JProperty("error", "invalid_grant"), New JProperty("error_description", "usuario o clave incorrectos")).ToString())
            Exit Sub
        End If
        Dim t As String = Guid.NewGuid().ToString("N") & Guid.NewGuid().ToString("N")
        SyncLock tokens
            tokens(t) = DateTime.Now.AddMinutes(5)
        End SyncLock
        Responder(ctx, 200, New JObject(New JProperty("access_token", t), New JProperty("expires_in", 300), New JProperty("token_type", "bearer")).ToString())
    End Sub

    Private Function Autorizado(ctx As HttpListenerContext) As Boolean
        Dim cab As String = If(ctx.Request.Headers("Authorization"), "")
        Dim t As String = If(cab.ToLower().StartsWith("bearer "), cab.Substring(7).Trim(), "")
        Dim vence As DateTime
        SyncLock tokens
            If tokens.TryGetValue(t, vence) AndAlso vence > DateTime.Now Then Return True
        End SyncLock
        Responder(ctx, 401, "")
        Return False
    End Function

    Private Sub Recibir(ctx As HttpListenerContext)
        Dim cuerpo As String
        Using sr As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = sr.ReadToEnd()
        End Using
        Dim envio As JObject = JObject.Parse(cuerpo)
        Dim clave As String = CStr(envio("clave"))
        If String.IsNullOrEmpty(clave) OrElse String.IsNullOrEmpty(CStr(envio("comprobanteXml"))) OrElse envio("emisor") Is Nothing Then
            ctx.Response.Headers.Add("X-Error-Cause", "Faltan clave, emisor o comprobanteXml")
            Responder(ctx, 400, "")
            Exit Sub
        End If
        Dim id As String = clave
        If Not String.IsNullOrEmpty(CStr(envio("consecutivoReceptor"))) Then id &= "-" & CStr(envio("consecutivoReceptor"))
        If id.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Responder(ctx, 400, "")
            Exit Sub
        End If
        File.WriteAllText(Path.Combine(carpetaDatos, id & ".json"), cuerpo)
        ctx.Response.Headers.Add("Location", ctx.Request.Url.GetLeftPart(UriPartial.Path).TrimEnd("/"c) & "/" & id)
        Responder(ctx, 202, "")
    End Sub

    Private Sub Consultar(ctx As HttpListenerContext, id As String)
        Dim archivo As String = Path.Combine(carpetaDatos, id & ".json")
        If id.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse Not File.Exists(archivo) Then
            Responder(ctx, 404, "")
            Exit Sub
        End If
        Dim envio As JObject = JObject.Parse(File.ReadAllText(archivo))
        Dim clave As String = CStr(envio("clave"))
        Dim doc As New XmlDocument()
        doc.PreserveWhitespace = True
        Dim motivo As String = ""
        Try
            doc.LoadXml(Encoding.UTF8.GetString(Convert.FromBase64String(CStr(envio("comprobanteXml")))).TrimStart(ChrW(&HFEFF)))
            ' Here a document is judged only by its root ds:Signature (RSA-SHA256, whole-document
            ' and SignedProperties references, valid with the embedded certificate) and by its
            ' Clave. The real reception service also validates the XML against the published
            ' schema and checks the document's content.
            motivo = Revisar(doc, clave)
        Catch ex As Exception
            motivo = "El comprobante no es un XML valido: " & ex.Message
            doc = Nothing
        End Try
        ' In this stub the state is worked out anew on every query, so it is only ever "aceptado"
        ' or "rechazado". The real API can also answer "recibido" or "procesando" while it is
        ' still validating a document, and "error".
        Dim estado As String = If(motivo = "", "aceptado", "rechazado")
        Dim respuestaXml As String = MensajeHacienda(doc, clave, estado, motivo)
        Dim r As New JObject()
        r("clave") = id
        r("fecha") = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz")
        r("ind-estado") = estado
        r("respuesta-xml") = Convert.ToBase64String(Encoding.UTF8.GetBytes(respuestaXml))
        Responder(ctx, 200, r.ToString())
    End Sub

    ''' <summary>Returns "" when the document is acceptable, else the reason it is rejected.</summary>
    Public Shared Function Revisar(doc As XmlDocument, clave As String) As String
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("ds", SignedXml.XmlDsigNamespaceUrl)
        Dim firmas As XmlNodeList = doc.SelectNodes("/*/ds:Signature", ns)
        If firmas.Count <> 1 Then Return "El comprobante debe llevar una firma (ds:Signature) en la raiz"
        Dim sx As New SignedXml(doc)
        sx.LoadXml(CType(firmas(0), XmlElement))
        Dim cert As X509Certificate2 = Nothing
        For Each c In sx.KeyInfo
            If TypeOf c Is KeyInfoX509Data AndAlso CType(c, KeyInfoX509Data).Certificates.Count > 0 Then
                cert = CType(CType(c, KeyInfoX509Data).Certificates(0), X509Certificate2)
            End If
        Next
        If cert Is Nothing Then Return "La firma no trae el certificado (X509Data)"
        If sx.SignedInfo.SignatureMethod <> "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256" Then Return "La firma no es RSA-SHA256"
        Dim todoElDocumento As Boolean = False
        Dim propiedades As Boolean = False
        For Each r As Reference In sx.SignedInfo.References
            If r.Uri = "" Then todoElDocumento = True
            If r.Type = "http://uri.etsi.org/01903#SignedProperties" Then propiedades = True
        Next
        If Not todoElDocumento OrElse Not propiedades Then Return "La firma no es XAdES-EPES enveloped (faltan referencias)"
        If Not sx.CheckSignature(cert, True) Then Return "La firma del comprobante no es valida"
        Dim nodoClave As XmlNode = Nothing
        For Each n As XmlNode In doc.DocumentElement.ChildNodes
            If n.LocalName = "Clave" Then nodoClave = n
        Next
        If nodoClave Is Nothing OrElse nodoClave.InnerText.Trim <> clave Then Return "La clave del comprobante no coincide con la clave enviada"
        Return ""
    End Function

    Private Function MensajeHacienda(doc As XmlDocument, clave As String, estado As String, motivo As String) As String
        Const NS As String = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/mensajeHacienda"
        Dim ms As New MemoryStream()
        Dim cfg As New XmlWriterSettings With {.Indent = True, .Encoding = New UTF8Encoding(False)}
        Using w As XmlWriter = XmlWriter.Create(ms, cfg)
            w.WriteStartElement("MensajeHacienda", NS)
            w.WriteElementString("Clave", NS, clave)
            w.WriteElementString("NombreEmisor", NS, Dato(doc, "Emisor", "Nombre"))
            w.WriteElementString("TipoIdentificacionEmisor", NS, Dato(doc, "Emisor", "Tipo"))
            w.WriteElementString("NumeroCedulaEmisor", NS, Dato(doc, "Emisor", "Numero"))
            w.WriteElementString("NombreReceptor", NS, Dato(doc, "Receptor", "Nombre"))
            w.WriteElementString("TipoIdentificacionReceptor", NS, Dato(doc, "Receptor", "Tipo"))
            w.WriteElementString("NumeroCedulaReceptor", NS, Dato(doc, "Receptor", "Numero"))
            w.WriteElementString("Mensaje", NS, If(estado = "aceptado", "1", "3"))
            w.WriteElementString("DetalleMensaje", NS, If(motivo = "", "Este comprobante fue aceptado", motivo))
            w.WriteElementString("MontoTotalImpuesto", NS, Dato(doc, "ResumenFactura", "TotalImpuesto"))
            w.WriteElementString("TotalFactura", NS, Dato(doc, "ResumenFactura", "TotalComprobante"))
            w.WriteEndElement()
        End Using
        Return Encoding.UTF8.GetString(ms.ToArray())
    End Function

    Private Shared Function Dato(doc As XmlDocument, padre As String, hijo As String) As String
        If doc Is Nothing Then Return ""
        For Each p As XmlNode In doc.GetElementsByTagName(padre)
            For Each n As XmlNode In p.SelectNodes(".//*[local-name()='" & hijo & "']")
                Return n.InnerText.Trim
            Next
        Next
        Return ""
    End Function

    Private Sub Responder(ctx As HttpListenerContext, codigo As Integer, cuerpo As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(cuerpo)
        ctx.Response.StatusCode = codigo
        If cuerpo <> "" Then ctx.Response.ContentType = "application/json; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.OutputStream.Close()
    End Sub

End Class
