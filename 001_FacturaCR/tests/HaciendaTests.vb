Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml

' Firma XAdES, token y recepción de Hacienda contra el sustituto de stubs/Hacienda que corre en
' esta máquina (localhost), con un certificado .p12 hecho con openssl al correr las pruebas.
Public Module HaciendaDePrueba
    ''' <summary>
    ''' These three values must match the stub's user file and the export password of the .p12
    ''' created in Preparar.
    ''' </summary>
    Public Const Usuario As String = "cpf-prueba@stag.local"
    Public Const Clave As String = "clave-prueba"
    Public Const Pin As String = "1234"
    Public Certificado As String   ' .p12 (AES, como los que entrega Hacienda)
    Public CertificadoPublico As String   ' el mismo certificado en DER, sin llave
    ''' <summary>
    ''' Nothing until the first Preparar. After that the same stub serves every remaining test in
    ''' the run.
    ''' </summary>
    Private servidor As HaciendaStub.ServidorHacienda

    ''' <summary>
    ''' Binding to port 0 lets the system choose a free port, which is read back and released before
    ''' being handed to the stub.
    ''' </summary>
    Public Function PuertoLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>Base de pruebas, certificado y sustituto de Hacienda; la fila hacienda apunta a él.</summary>
    Public Sub Preparar()
        ' The database comes first, because the hacienda row updated below lives there.
        BaseDePrueba.Preparar()
        If servidor Is Nothing Then
            Dim dir = BaseDePrueba.Carpeta("Hacienda")
            Certificado = Path.Combine(dir, "prueba.p12")
            CertificadoPublico = Path.Combine(dir, "prueba.cer")
            Dim llave = Path.Combine(dir, "llave.pem"), pem = Path.Combine(dir, "cert.pem")
            ' A self-signed RSA 2048 certificate valid for 30 days; -nodes leaves the key
            ' unencrypted so the next command can read it.
            OpenSsl("req -x509 -newkey rsa:2048 -nodes -days 30 -subj /CN=COMERCIO-PRUEBA/C=CR -keyout """ & llave & """ -out """ & pem & """")
            ' Packs key and certificate into the .p12 protected by Pin, the file the program's
            ' signing step opens.
            OpenSsl("pkcs12 -export -inkey """ & llave & """ -in """ & pem & """ -out """ & Certificado & """ -passout pass:" & Pin)
            ' A DER copy without the key, used only by FirmaValida to verify signatures.
            OpenSsl("x509 -in """ & pem & """ -outform DER -out """ & CertificadoPublico & """")
            ' Once the key is inside the .p12, the loose PEM key is no longer needed.
            File.Delete(llave)
            Dim usuarios = Path.Combine(dir, "usuarios.txt")
            ' One line per user, in the form user|password|client id. The client id must equal the
            ' ApiClienteId written to the hacienda row.
            File.WriteAllText(usuarios, Usuario & "|" & Clave & "|api-stag" & vbLf)
            Dim puerto = PuertoLibre()
            ' The stub keeps its data under datos and accepts only the users listed in that file.
            servidor = New HaciendaStub.ServidorHacienda(puerto, Path.Combine(dir, "datos"), usuarios)
            servidor.Iniciar()
            ' Points the hacienda row at the stub's token and reception URLs on the chosen port,
            ' with the test certificate and credentials.
            BaseDePrueba.Ejecutar("UPDATE hacienda SET CertificadoP12=@p0, Pin=@p1, Usuario=@p2, ClaveUsuario=@p3, UrlAccesToken=@p4, UrlApiRecepcion=@p5, ApiClienteId=@p6 WHERE Id=1",
                                  Certificado, Pin, Usuario, Clave, "http://localhost:" & puerto & "/auth/token", "http://localhost:" & puerto & "/recepcion/", "api-stag")
        End If
        ' Runs on every call, so a test that changed and restored the hacienda row starts from the
        ' values now in the database.
        FacturaCR.ConsultasSQL.CargarDatosHacienda()
    End Sub

    Private Sub OpenSsl(argumentos As String)
        ' Standard error is redirected and read to the end before WaitForExit, so openssl cannot
        ' block on a full pipe.
        Dim p = Process.Start(New ProcessStartInfo("openssl", argumentos) With {.UseShellExecute = False, .RedirectStandardError = True})
        p.StandardError.ReadToEnd()
        p.WaitForExit()
        ' A nonzero exit code aborts Preparar and names the failing openssl command.
        If p.ExitCode <> 0 Then Throw New Exception("openssl " & argumentos)
    End Sub
End Module

''' <summary>
''' Tests of signing, token and reception against the local stub, plus full Form1 cycles and the
''' purchases form.
''' </summary>
Public Class HaciendaTests
    ''' <summary>
    ''' Key written into the sample comprobante and sent in the Recepcion body.
    ''' </summary>
    Private Const ClaveDoc As String = "50615122600310112345600100001010000000077199999999"

    ''' <summary>
    ''' xUnit creates a new instance for each test, so this runs before every test. The servidor
    ''' check in Preparar limits the costly setup to the first one.
    ''' </summary>
    Public Sub New()
        HaciendaDePrueba.Preparar()
    End Sub

    ' Un comprobante como los de DocXmls: raíz con espacio de nombres, sangrado, acentos.
    Private Function Comprobante(Optional clave As String = ClaveDoc) As String
        ' Line breaks and indentation are part of the signed text, so they must survive the round
        ' trip, since FirmaValida preserves whitespace.
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf &
            "<FacturaElectronica xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns=""https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/facturaElectronica"">" & vbCrLf &
            "  <Clave>" & clave & "</Clave>" & vbCrLf &
            "  <FechaEmision>2026-12-15T10:00:00-06:00</FechaEmision>" & vbCrLf &
            "  <Emisor><Nombre>COMERCIO PRUEBA</Nombre><Identificacion><Tipo>02</Tipo><Numero>3101123456</Numero></Identificacion></Emisor>" & vbCrLf &
            "  <ResumenFactura><TotalImpuesto>260.00000</TotalImpuesto><TotalComprobante>2260.00000</TotalComprobante></ResumenFactura>" & vbCrLf &
            "</FacturaElectronica>"
    End Function

    Private Function Firmar(xml As String) As String
        ' A GUID base name keeps the _01_SF and _02_Firmado files of concurrent or repeated calls
        ' apart.
        Dim base = Path.Combine(BaseDePrueba.Carpeta("Hacienda"), Guid.NewGuid().ToString("N"))
        File.WriteAllText(base & "_01_SF.xml", xml)
        ' FirmaXML_Xades reads base_01_SF.xml and writes base_02_Firmado.xml, which is returned
        ' next.
        Call New FacturaCR.Firma().FirmaXML_Xades(base, HaciendaDePrueba.Certificado, False, HaciendaDePrueba.Pin)
        Return File.ReadAllText(base & "_02_Firmado.xml")
    End Function

    Private Function FirmaValida(xml As String) As Boolean
        ' PreserveWhitespace must be True; otherwise whitespace would be normalised and the
        ' reference digest would no longer match the signed text.
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.LoadXml(xml)
        Dim sx As New SignedXml(doc)
        ' Uses the first Signature element in the XML-DSig namespace.
        sx.LoadXml(CType(doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0), XmlElement))
        ' With True as the second argument, CheckSignature checks only the signature value and not
        ' the certificate chain, so the self-signed test certificate passes.
        Return sx.CheckSignature(New X509Certificate2(HaciendaDePrueba.CertificadoPublico), True)
    End Function

    <Fact>
    Public Sub Firma_XadesVerificaYUnByteCambiadoLaRompe()
        Dim firmado = Firmar(Comprobante())

        Assert.True(FirmaValida(firmado))
        ' The signature must use RSA-SHA256 and carry a signature policy, as XAdES for Hacienda
        ' requires.
        Assert.Contains("http://www.w3.org/2001/04/xmldsig-more#rsa-sha256", firmado)
        Assert.Contains("SignaturePolicyIdentifier", firmado)
        ' Changing one digit of the total after signing must make verification fail.
        Assert.False(FirmaValida(firmado.Replace("2260.00000", "2261.00000")))
    End Sub

    <Fact>
    Public Sub Token_ClaveIncorrectaNoDaToken()
        Dim th As New FacturaCR.TokenHacienda()
        ' ThrowsAny is needed because GetTokenHacienda wraps the WebException in a plain
        ' Exception.
        Assert.ThrowsAny(Of Exception)(Sub() th.GetTokenHacienda(HaciendaDePrueba.Usuario, "otra-clave"))
        ' accessToken is cleared before the request, so a failed call leaves it empty rather than
        ' holding an older token.
        Assert.Equal("", th.accessToken)
    End Sub

    <Fact>
    Public Sub Recepcion_DocumentoAlteradoVuelveRechazado()
        ' The total is altered after signing, so the stub receives a document whose signature does
        ' not verify.
        Dim firmado = Firmar(Comprobante()).Replace("2260.00000", "2261.00000")
        Dim th As New FacturaCR.TokenHacienda()
        th.GetTokenHacienda(HaciendaDePrueba.Usuario, HaciendaDePrueba.Clave)
        Dim r As New FacturaCR.Recepcion With {.clave = ClaveDoc, .fecha = "2026-12-15T10:00:00-06:00",
            .emisor = New FacturaCR.Emisor With {.TipoIdentificacion = "02", .numeroIdentificacion = "3101123456"},
            .receptor = New FacturaCR.Receptor With {.sinReceptor = True},
            .comprobanteXml = FacturaCR.Funciones.EncodeStrToBase64(firmado)}

        Dim cx As New FacturaCR.Comunicacion()
        cx.EnvioDatosRespuesta(th.accessToken, r)

        ' The state is read from character 45 of mensajeRespuesta onward; the stub answers
        ' rechazado for the broken signature.
        Assert.Equal("rechazado", Mid(cx.mensajeRespuesta, 45))
        ' The response XML carries Mensaje 3, the rejection code, while the accepted case expects
        ' 1.
        Assert.Equal("3", cx.xmlRespuesta.GetElementsByTagName("Mensaje")(0).InnerText)
    End Sub

    <Fact>
    Public Sub Recepcion_SinTokenValidoNoDejaEstado()
        Dim r As New FacturaCR.Recepcion With {.clave = ClaveDoc, .fecha = "2026-12-15T10:00:00-06:00",
            .emisor = New FacturaCR.Emisor With {.TipoIdentificacion = "02", .numeroIdentificacion = "3101123456"},
            .comprobanteXml = FacturaCR.Funciones.EncodeStrToBase64(Firmar(Comprobante()))}

        Dim cx As New FacturaCR.Comunicacion()
        ' A token the stub never issued, so the request is refused before any state is recorded.
        cx.EnvioDatosRespuesta("token-vencido", r)

        ' Sin estado (Mid desde 45 vacío) ConsultaDeCompras deja volver a enviar el mensaje.
        Assert.Equal("", Mid(cx.mensajeRespuesta, 45))
        Assert.Null(cx.xmlRespuesta)
        ' The raw JSON body still keeps the 401 status for the caller to show.
        Assert.Contains("401", cx.jsonRespuesta)
    End Sub

    <Fact>
    Public Sub CicloForm1_FacturaPendienteQuedaAceptadaConPdf()
        BaseDePrueba.SinDocumentos()
        ' ProcesarDocumentos writes the XML into DocXmls next to the program, so the folder must
        ' exist.
        Directory.CreateDirectory(Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "DocXmls"))
        BaseDePrueba.NuevoDocumento(1)
        ' El correo al cliente es otro paso (y otro servidor): aquí no se pide.
        BaseDePrueba.Ejecutar("UPDATE facturaelectronica SET EnvioCorreo=0")

        Using d As New Dialogs()
            ' One full pass: generate, sign, get token, send and store the answer, with the PDF
            ' produced along the way.
            FacturaCR.My.MyProject.Forms.Form1.ProcesarDocumentos()
        End Using

        ' The consecutive number the cycle just used names the Respaldos files checked below.
        Dim archivo = FacturaCR.Variables.xmlArchivo
        Dim clave = CStr(BaseDePrueba.Valor("SELECT ClaveHacienda FROM facturaelectronica"))
        ' Both the send state and Hacienda's answer are stored on the document row.
        Assert.Equal("Correcto|Aceptado", BaseDePrueba.Valor("SELECT CONCAT(EnviadoHacienda,'|',RespuestaHacienda) FROM facturaelectronica"))
        Dim respaldos = BaseDePrueba.Carpeta("Respaldos"), atv = BaseDePrueba.Carpeta("Atv")
        ' The signed file kept in Respaldos must verify against the test certificate.
        Assert.True(FirmaValida(File.ReadAllText(Path.Combine(respaldos, archivo & "_02_Firmado.xml"))))
        Assert.True(File.Exists(Path.Combine(respaldos, archivo & ".pdf")))
        ' The stub's accepting answer is stored in Atv under the document key.
        Assert.Contains("<Mensaje>1</Mensaje>", File.ReadAllText(Path.Combine(atv, clave & "_respuesta.xml")))
    End Sub

    <Fact>
    Public Sub CicloForm1_ClaveApiIncorrecta_QuedaPendienteSinPdfYElSiguienteLoEnvia()
        BaseDePrueba.SinDocumentos()
        Directory.CreateDirectory(Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "DocXmls"))
        ' Worked example: for document Id 12 the expected file is 00100001010000000012.pdf in
        ' Respaldos.
        Dim pdf = Path.Combine(BaseDePrueba.Carpeta("Respaldos"), "0010000101" & BaseDePrueba.NuevoDocumento(1).ToString().PadLeft(10, "0"c) & ".pdf")
        File.Delete(pdf)
        BaseDePrueba.Ejecutar("UPDATE facturaelectronica SET EnvioCorreo=0")
        Dim principal = FacturaCR.My.MyProject.Forms.Form1
        ' A wrong API password makes the stub refuse the token request.
        BaseDePrueba.Ejecutar("UPDATE hacienda SET ClaveUsuario=@p0 WHERE Id=1", "otra-clave")
        Try
            ' Reloads Hac so the cycle sees the wrong password.
            FacturaCR.ConsultasSQL.CargarDatosHacienda()
            Using d As New Dialogs()
                principal.ProcesarDocumentos()
            End Using
        Finally
            ' The right password is restored in Finally, so a failed assertion cannot break the
            ' tests that follow.
            BaseDePrueba.Ejecutar("UPDATE hacienda SET ClaveUsuario=@p0 WHERE Id=1", HaciendaDePrueba.Clave)
            FacturaCR.ConsultasSQL.CargarDatosHacienda()
        End Try

        ' A failed token request must leave both state columns at Pendiente, so the next cycle
        ' picks the document up again.
        Assert.Equal("Pendiente|Pendiente", BaseDePrueba.Valor("SELECT CONCAT(EnviadoHacienda,'|',EstadoEnvio) FROM facturaelectronica"))
        ' The 401 from the token request reaches the user through lblMsgError.
        Assert.Contains("(401)", principal.lblMsgError.Text)
        Assert.False(File.Exists(pdf))
        ' No PDF and no key-named XML in Atv, so nothing after the token step ran.
        Assert.False(File.Exists(Path.Combine(BaseDePrueba.Carpeta("Atv"), CStr(BaseDePrueba.Valor("SELECT ClaveHacienda FROM facturaelectronica")) & ".xml")))
        Using d As New Dialogs()
            ' A second pass with the right password must finish the same document, with the PDF
            ' written on this pass.
            principal.ProcesarDocumentos()
        End Using
        Assert.Equal("Correcto|Aceptado", BaseDePrueba.Valor("SELECT CONCAT(EnviadoHacienda,'|',EstadoEnvio) FROM facturaelectronica"))
        Assert.True(File.Exists(pdf))
    End Sub

    <Fact>
    Public Sub ConsultaDeCompras_AceptarFacturaDeProveedor()
        ' Respuestas is emptied so the single row checked at the end comes from this test.
        BaseDePrueba.Ejecutar("DELETE FROM respuestas")
        Dim email = BaseDePrueba.Carpeta("Email"), respEmail = BaseDePrueba.Carpeta("RespEmail")
        ' GenerarXmlMensajeReceptor4_3 escribe en My.Application.Info.DirectoryPath\Respuesta y
        ' CargarXmlMensajeReceptor lee de Application.StartupPath\Respuesta: en el programa es la
        ' misma carpeta, en las pruebas no (el ejecutable es el de xunit), así que se enlazan.
        Dim respuesta = BaseDePrueba.Carpeta("Respuesta")
        Dim enlace = Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "Respuesta")
        If Directory.Exists(enlace) Then Directory.Delete(enlace, True)
        ' ln -sfn replaces any existing link with one pointing at the runner-side Respuesta
        ' folder.
        Process.Start("ln", "-sfn """ & respuesta & """ """ & enlace & """").WaitForExit()
        Dim clave = "50615122600310199999900100001010000000123199999999"
        File.WriteAllText(Path.Combine(email, "proveedor.xml"),
            "<?xml version=""1.0"" encoding=""utf-8""?><FacturaElectronica xmlns=""https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/facturaElectronica""><Clave>" & clave & "</Clave>" &
            "<FechaEmision>2026-12-14T09:00:00-06:00</FechaEmision><Emisor><Nombre>PROVEEDOR</Nombre><Identificacion><Tipo>02</Tipo><Numero>3101999999</Numero></Identificacion></Emisor>" &
            "<Receptor><Nombre>COMERCIO PRUEBA</Nombre><Identificacion><Tipo>02</Tipo><Numero>3101123456</Numero></Identificacion></Receptor>" &
            "<ResumenFactura><TotalImpuesto>13.00</TotalImpuesto><TotalComprobante>113.00</TotalComprobante></ResumenFactura></FacturaElectronica>")

        ' Sin Internet aquí: CompruebaConexionInternet pide http://www.google.cl a través de un
        ' proxy local que contesta 200 (localhost no pasa por el proxy).
        Dim anterior = WebRequest.DefaultWebProxy
        ' Sets a local proxy as WebRequest's default; the old one is kept in anterior and put back
        ' in Finally.
        Dim proxy = ProxyQueContesta200()
        Try
            Using d As New Dialogs()
                Dim f As New FacturaCR.ConsultaDeCompras()
                f.Show()
                ' The search lists the XML files found in Email as rows of LvAcuse.
                f.btnBuscar.PerformClick()
                f.LvAcuse.Items(0).Selected = True
                f.LvAcuse.Items(0).Focused = True
                ' DoubleClick is not raised from code, so the private handler is invoked through
                ' reflection to open the selected row.
                f.GetType().GetMethod("LvAcuse_DoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.LvAcuse, EventArgs.Empty})
                ' Accepting must record the response row and move the file from Email to
                ' RespEmail.
                f.btnAceptar.PerformClick()
                f.Close()
            End Using
        Finally
            WebRequest.DefaultWebProxy = anterior
            ' Stop closes the listener, which ends the proxy thread's accept loop.
            proxy.Stop()
        End Try

        ' The accepted state is stored under the supplier document's key.
        Assert.Equal("aceptado", BaseDePrueba.Valor("SELECT EstadoEnvio FROM respuestas WHERE Clave=@p0", clave))
        Assert.True(File.Exists(Path.Combine(respEmail, "proveedor.xml")))
        ' The supplier file must be moved out of Email, not copied.
        Assert.False(File.Exists(Path.Combine(email, "proveedor.xml")))
    End Sub
    ''' <summary>Un proxy local que contesta 200 a todo, puesto como proxy de WebRequest; Stop lo cierra.</summary>
    Private Shared Function ProxyQueContesta200() As TcpListener
        ' Port 0 lets the system pick a free port, read back below for the WebProxy address.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        ' A background thread, so a blocked accept never keeps the test process alive.
        Dim hilo As New Threading.Thread(Sub()
                                             ' When Stop closes the listener, AcceptTcpClient
                                             ' throws, and the empty Catch ends the thread
                                             ' quietly.
                                             Try
                                                 While True
                                                     Using c = proxy.AcceptTcpClient(), s = c.GetStream()
                                                         Dim buf(4095) As Byte
                                                         ' A single read is enough, since the request's
                                                         ' content is ignored.
                                                         s.Read(buf, 0, buf.Length)
                                                         ' Content-Length 0 with Connection: close lets the
                                                         ' client finish reading the answer and drop the
                                                         ' connection at once.
                                                         Dim r = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                         s.Write(r, 0, r.Length)
                                                     End Using
                                                 End While
                                             Catch
                                             End Try
                                         End Sub) With {.IsBackground = True}
        hilo.Start()
        ' The second argument sets BypassOnLocal, which is what keeps the localhost calls off this
        ' proxy.
        WebRequest.DefaultWebProxy = New WebProxy("http://localhost:" & CType(proxy.LocalEndpoint, IPEndPoint).Port, True)
        Return proxy
    End Function

    <Fact>
    Public Sub ConsultaDeCompras_AceptarTrasTocarOtraFila_GuardaYMueveElDocumentoAbierto()
        BaseDePrueba.Ejecutar("DELETE FROM respuestas")
        Dim email = BaseDePrueba.Carpeta("Email"), respEmail = BaseDePrueba.Carpeta("RespEmail")
        Dim enlace = Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "Respuesta")
        If Directory.Exists(enlace) Then Directory.Delete(enlace, True)
        Process.Start("ln", "-sfn """ & BaseDePrueba.Carpeta("Respuesta") & """ """ & enlace & """").WaitForExit()
        ' A compraA.xml left in RespEmail by an earlier run would make the final existence check
        ' pass on its own.
        File.Delete(Path.Combine(respEmail, "compraA.xml"))
        Dim claveA = "50615122600310199999900100001010000000124199999999"
        ' Two supplier files, A and B, with different keys and issuer numbers, so the stored row
        ' shows which one was handled.
        For Each d In {New String() {"A", claveA, "3101999999"}, New String() {"B", "50615122600310188888800100001010000000125199999999", "3101888888"}}
            File.WriteAllText(Path.Combine(email, "compra" & d(0) & ".xml"),
                "<?xml version=""1.0"" encoding=""utf-8""?><FacturaElectronica xmlns=""https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/facturaElectronica""><Clave>" & d(1) & "</Clave>" &
                "<FechaEmision>2026-12-14T09:00:00-06:00</FechaEmision><Emisor><Nombre>PROVEEDOR " & d(0) & "</Nombre><Identificacion><Tipo>02</Tipo><Numero>" & d(2) & "</Numero></Identificacion></Emisor>" &
                "<Receptor><Nombre>COMERCIO PRUEBA</Nombre><Identificacion><Tipo>02</Tipo><Numero>3101123456</Numero></Identificacion></Receptor>" &
                "<ResumenFactura><TotalImpuesto>13.00</TotalImpuesto><TotalComprobante>113.00</TotalComprobante></ResumenFactura></FacturaElectronica>")
        Next
        ' Internet: el mismo proxy local de la prueba anterior.
        Dim anterior = WebRequest.DefaultWebProxy
        Dim proxy = ProxyQueContesta200()
        Dim quedaB As Boolean
        Try
            Using d As New Dialogs()
                Dim f As New FacturaCR.ConsultaDeCompras()
                f.Show()
                f.btnBuscar.PerformClick()
                ' SubItems(11) holds the file name without its extension, which is how each row is
                ' found.
                Dim a = f.LvAcuse.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(11).Text = "compraA")
                Dim b = f.LvAcuse.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(11).Text = "compraB")
                a.Selected = True
                a.Focused = True
                ' Opens document A, the one that accepting must act on.
                f.GetType().GetMethod("LvAcuse_DoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.LvAcuse, EventArgs.Empty})
                ' Un clic en otra fila antes de aceptar.
                a.Selected = False
                ' Selection and focus move to B after A was opened, like a user clicking another
                ' row.
                b.Selected = True
                b.Focused = True
                f.btnAceptar.PerformClick()
                f.Close()
            End Using
        Finally
            WebRequest.DefaultWebProxy = anterior
            proxy.Stop()
            ' Checked inside Finally, before the cleanup deletes the file.
            quedaB = File.Exists(Path.Combine(email, "compraB.xml"))
            File.Delete(Path.Combine(email, "compraB.xml"))
            File.Delete(Path.Combine(email, "compraA.xml"))
        End Try

        ' B must still be in Email, so accepting did not act on the row selected last.
        Assert.True(quedaB)

        ' The stored issuer number is A's, which shows the data came from the opened document.
        Assert.Equal("aceptado|3101999999", BaseDePrueba.Valor("SELECT CONCAT(EstadoEnvio,'|',CedulaEmisor) FROM respuestas WHERE Clave=@p0", claveA))
        ' The stored FechaFactura keeps the local time from A's FechaEmision, with the offset
        ' dropped.
        Assert.Equal(New DateTime(2026, 12, 14, 9, 0, 0), BaseDePrueba.Valor("SELECT FechaFactura FROM respuestas WHERE Clave=@p0", claveA))
        ' A's file, the one that was opened, is the one moved to RespEmail.
        Assert.True(File.Exists(Path.Combine(respEmail, "compraA.xml")))
    End Sub
End Class
