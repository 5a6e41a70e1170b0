Imports System.Xml.Linq
Imports FacturaCR

''' <summary>
''' Tests that run the program's module functions and forms against the test database. Each test
''' resets the documents, drives one step of the cycle, then checks the rows, files and Form1
''' messages it leaves.
''' </summary>
Public Class FacturaCRTests
    ''' <summary>
    ''' Target namespace of the v4.4 schema for one document kind; for example,
    ''' Ns("facturaElectronica") + "Clave" names the Clave element of a factura.
    ''' </summary>
    Private Shared Function Ns(documento As String) As XNamespace
        Return XNamespace.Get("https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/" & documento)
    End Function

    ''' <summary>
    ''' The program's default Form1 instance. The tests read its lblMsgError after calling module
    ''' functions to see the status those functions left.
    ''' </summary>
    Private Shared ReadOnly Property Principal As Form1
        Get
            Return FacturaCR.My.MyProject.Forms.Form1
        End Get
    End Property

    ' El documento pendiente pasa por los pasos del ciclo hasta su XML v4.4 en DocXmls.
    Private Shared Function GenerarPendiente() As String
        ' DocXmls must exist next to the program before the XML step writes into it.
        CarpetaDelPrograma("DocXmls")
        ' Loads the next pending document into Variables. The assertion stops the test early when
        ' no pending document was found.
        RevisarDocumentoSinEnviarHacienda()
        Assert.True(Variables.DocumentoSinEnviar)
        Using d As New Dialogs()
            ' The generation step must raise no dialog, so any message it shows fails the test
            ' here.
            CargarGenerarXML_44()
            Assert.Empty(d.Textos)
        End Using
        ' xmlArchivo holds the consecutive number that serves as the file name, without the .xml
        ' extension.
        Return Variables.xmlArchivo
    End Function

    ' La firma: aquí el XML generado hace de _02_Firmado para los pasos siguientes.
    Private Shared Sub ComoFirmado(consecutivo As String)
        ' Overwrite is True, so a rerun that produces the same consecutive number replaces the
        ' earlier copy.
        File.Copy(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml"), Path.Combine(Carpeta("Respaldos"), consecutivo & "_02_Firmado.xml"), True)
    End Sub

    <Fact>
    Public Sub Inicio_SinLicencia_MuestraVencimientoYNoCorreElCiclo()
        SinDocumentos()
        NuevoDocumento(1)
        Dim conf = Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "Conf.txt")
        ' Conf.txt is written as three lines: the test connection string, the runner's folder, and
        ' "1".
        File.WriteAllLines(conf, {Cadena, Application.StartupPath, "1"})
        File.Delete(Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "Lic.txt"))
        Try
            Using d As New Dialogs()
                Principal.Show()
                Assert.Contains("El archivo no existe!!", d.Textos)
                Assert.Equal("Licencia vencida: --", Principal.lblMsgError.Text)
                Assert.False(Principal.Timer1.Enabled)
                Assert.False(Principal.btnCompras.Enabled)
                Principal.Close()
            End Using
        Finally
            ' Conf.txt is removed even when an assertion fails, so it does not outlive this test.
            File.Delete(conf)
        End Try
        ' The document is still Pendiente and ConsecutivoHacienda is still empty, which shows no
        ' XML step ran.
        Assert.Equal("Pendiente", Valor("SELECT EnviadoHacienda FROM facturaelectronica"))
        Assert.Equal("", Valor("SELECT ConsecutivoHacienda FROM facturaelectronica"))
    End Sub

    <Fact>
    Public Sub CargarGenerarXML44_FacturaPendiente_EscribeXmlEnDocXmlsYGuardaClave()
        SinDocumentos()
        Dim id = NuevoDocumento(1)

        Dim consecutivo = GenerarPendiente()

        ' Worked example: for document Id 7 the expected value is "0010000101" followed by
        ' "0000000007", 20 characters in all.
        Assert.Equal("0010000101" & id.ToString().PadLeft(10, "0"c), consecutivo)
        Dim clave = CStr(Valor("SELECT ClaveHacienda FROM facturaelectronica WHERE ConsecutivoInterno=@p0", id))
        Assert.Equal(50, clave.Length)
        ' The consecutive number is saved with the key. CargarGenerarXML44_ConClaveGuardada relies
        ' on this row to reuse both values instead of creating new ones.
        Assert.Equal(consecutivo, Valor("SELECT ConsecutivoHacienda FROM facturaelectronica WHERE ConsecutivoInterno=@p0", id))
        Dim xml = XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml"))
        Dim n = Ns("facturaElectronica")
        Assert.Equal(n + "FacturaElectronica", xml.Root.Name)
        Assert.Equal(clave, xml.Root.Element(n + "Clave").Value)
        Assert.Equal("cliente@correo.cr", xml.Root.Element(n + "Receptor").Element(n + "CorreoElectronico").Value)
        ' 2 × 1000 = 2000, plus 13 % (260), gives 2260, written with five decimals.
        Assert.Equal("2260.00000", xml.Root.Element(n + "ResumenFactura").Element(n + "TotalComprobante").Value)
    End Sub

    <Fact>
    Public Sub CargarGenerarXML44_ClienteExonerado_TotalesConDescuentoYExento()
        SinDocumentos()
        Dim id = NuevoDocumento(1)
        ' Cliente exonerado al 4 %: un servicio al 13 % con descuento de 100 y una mercancía exenta de 500.
        Ejecutar("REPLACE INTO clientes (Id, NombreComercial, Representante, Cedula, TipoCedula, Telefono, CorreoElectronico, Exoneracion, TipoDocumentoEX, NumeroDocumentoEX, CodigoInstitucion, FechaEmisionEX, TarifaExonerada) VALUES (3, @p0, @p0, @p1, @p2, @p3, @p4, 1, @p5, @p6, @p7, @p8, @p9)",
                 "CLIENTE EXONERADO", "101110222", "Cédula Física", "88887777", "exonerado@correo.cr", "04", "AL-123", "01", "2026-01-15", "4")
        Ejecutar("REPLACE INTO productos (Codigo, Detalle, Cabys, UnidadMedida, CodigoTarifa, CodigoImpuesto, CodigoPs) VALUES ('S001', 'Servicio', '1234567890123', 'Sp', '08', '01', '04'), ('E001', 'Exento', '1234567890123', 'Unid', '01', '01', '04')")
        ' There is no WHERE clause: SinDocumentos left exactly one factura and one
        ' facturaelectronica row, so both now point at client 3.
        Ejecutar("UPDATE factura SET IdCliente=3")
        Ejecutar("UPDATE facturaelectronica SET IdCliente=3")
        Ejecutar("DELETE FROM facturadetalle")
        ' Service line: 2 × 1000 = 2000, minus the 100 discount = 1900, plus 13 % (247) = 2071.
        ' The exempt line is 1 × 500 at 0 %.
        Ejecutar("INSERT INTO facturadetalle (IdFactura, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES (@p0, 'S001', 2, 1000, 13, 5, 100, 2071), (@p0, 'E001', 1, 500, 0, 0, 0, 500)", id)

        Dim consecutivo = GenerarPendiente()

        Dim n = Ns("facturaElectronica")
        Dim resumen = XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml")).Root.Element(n + "ResumenFactura")
        ' 615.38462 equals 2000 × 4 / 13, the service's gross amount scaled by the exonerated 4
        ' points of its 13 % rate. TotalVenta is 2000 + 500, and TotalComprobante is 2071 + 500,
        ' the sum of the TotalLinea values.
        Assert.Equal("615.38462", resumen.Element(n + "TotalServExonerado").Value)
        Assert.Equal("2500.00000", resumen.Element(n + "TotalVenta").Value)
        Assert.Equal("2571.00000", resumen.Element(n + "TotalComprobante").Value)
    End Sub

    <Fact>
    Public Sub CreaDocumentoPDF_TiqueteRecienGenerado_EscribeSuPdf()
        SinDocumentos()
        ' Tipo 4 makes NuevoDocumento write a tiquete, and the next assertion expects the tiquete
        ' root element.
        NuevoDocumento(4)
        Dim consecutivo = GenerarPendiente()
        Assert.Equal(Ns("tiqueteElectronico") + "TiqueteElectronico", XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml")).Root.Name)
        ComoFirmado(consecutivo)
        Dim pdf = Path.Combine(Carpeta("Respaldos"), consecutivo & ".pdf")
        ' Deleting the PDF first means the existence check below proves this run wrote it.
        File.Delete(pdf)

        Using d As New Dialogs()
            CreaDocumentoPDF()
        End Using

        ' If the PDF is missing, the failure message shows whatever CreaDocumentoPDF left in
        ' lblMsgError.
        Assert.True(File.Exists(pdf), Principal.lblMsgError.Text)
        ' Every PDF file starts with the four ASCII bytes %PDF.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
    End Sub

    <Fact>
    Public Sub EnviarCorreoCliente_DocumentoAceptado_LlegaAlClienteConSusTresArchivos()
        SinDocumentos()
        Dim id = NuevoDocumento(1)
        Dim consecutivo = GenerarPendiente()
        ComoFirmado(consecutivo)
        ' A minimal _05_RESP.xml with Mensaje 1 is written next to the signed XML before the PDF
        ' is made and Copiar_Archivos runs.
        File.WriteAllText(Path.Combine(Carpeta("Respaldos"), consecutivo & "_05_RESP.xml"), "<MensajeHacienda><Mensaje>1</Mensaje></MensajeHacienda>")
        Using d As New Dialogs()
            CreaDocumentoPDF()
        End Using
        Copiar_Archivos()
        ' Lo que deja la respuesta de Hacienda.
        Ejecutar("UPDATE facturaelectronica SET EnviadoHacienda=@p0, EstadoEnvio=@p1, RespuestaHacienda=@p1", "Correcto", "Aceptado")
        Dim clave = CStr(Valor("SELECT ClaveHacienda FROM facturaelectronica"))
        Dim enviados = CarpetaEnviados()
        ' A snapshot of the sent folder, so the single new file can be picked out after the send.
        Dim antes = Directory.GetFiles(enviados)
        ' Confía en el certificado del sustituto de smtp.gmail.com aunque el almacén de Mono no lo tenga.
        Dim certificado = New Security.Cryptography.X509Certificates.X509Certificate2("/etc/ssl/mail-standin/mail.crt")
        ' The server certificate is accepted only when its hash equals that file's. The callback
        ' is cleared in Finally so later tests get default validation again.
        Net.ServicePointManager.ServerCertificateValidationCallback = Function(o, c, cadena, errores) c.GetCertHashString() = certificado.GetCertHashString()

        RevisarDocumentoSinEmailAlCliente()
        ' EnviarCorreoCliente works on the document that RevisarDocumentoSinEmailAlCliente
        ' selected, so the check must find one first.
        Assert.True(Variables.DocumentoSinCorreo)
        Try
            EnviarCorreoCliente()
        Finally
            Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
        End Try

        Assert.Equal("Se ha Enviado el Email", Principal.lblMsgError.Text)
        ' EnvioCorreo goes from 1 to 3 after a successful send; the NoEnviaYMarcaDos cases expect
        ' 2 instead when a file is missing.
        Assert.Equal(3, CInt(Valor("SELECT EnvioCorreo FROM facturaelectronica")))
        ' Single() also checks that exactly one mail was written during this send.
        Dim correo = File.ReadAllText(Directory.GetFiles(enviados).Except(antes).Single())
        Assert.Contains("To: cliente@correo.cr", correo)
        ' Replace evens out the charset case, so either spelling of the encoded-word subject
        ' passes.
        Assert.Contains("Subject: =?utf-8?", correo.Replace("UTF-8", "utf-8"))
        For Each adjunto In {clave & ".xml", clave & "_respuesta.xml", clave & ".pdf"}
            ' Quotes are stripped, so both name=x and name="x" forms of the MIME parameter match.
            Assert.Contains("name=" & adjunto, correo.Replace("""", ""))
        Next
    End Sub

    ' Los correos que recibe el sustituto de smtp.gmail.com (stubs/servers/start-mail.sh).
    Private Shared Function CarpetaEnviados() As String
        ' MAIL_ROOT overrides the default root when it is set.
        Return Path.Combine(If(Environment.GetEnvironmentVariable("MAIL_ROOT"), "/var/mail-standin"), "sent")
    End Function

    ' Un documento aceptado con correo pendiente: archivos(clave) deja sus archivos en Atv, a los que les falta alguno.
    Private Sub NoEnviaYMarcaDos(consecutivo As Integer, archivos As Action(Of String))
        SinDocumentos()
        ' ToString("D10") pads the same way as PadLeft(10, "0"c); for example, 9999 gives
        ' "0000009999".
        Dim numero = "0010000101" & consecutivo.ToString("D10")
        ' 21 prefix characters + 20 + 9 suffix characters = 50, the key length the other tests
        ' assert.
        Dim clave = "506151226003101123456" & numero & "100000000"
        ' Parameters bind by name, so @p4 (consecutivo) can fill the first column even though it
        ' is the last argument.
        Ejecutar("INSERT INTO facturaelectronica (ConsecutivoInterno, TipoDocumento, ConsecutivoHacienda, ClaveHacienda, EnviadoHacienda, EstadoEnvio, RespuestaHacienda, EnvioCorreo) VALUES (@p4, 1, @p0, @p1, @p2, @p3, @p3, 1)",
                 numero, clave, "Correcto", "Aceptado", consecutivo)
        ' The callback sets up the Atv folder for this key, leaving one of the expected files
        ' absent.
        archivos(clave)
        ' Only the count matters here: an unchanged count means nothing was sent.
        Dim antes = Directory.GetFiles(CarpetaEnviados()).Length

        RevisarDocumentoSinEmailAlCliente()
        EnviarCorreoCliente()

        Assert.Equal(2, CInt(Valor("SELECT EnvioCorreo FROM facturaelectronica")))
        ' No mail may leave while any of the three attachments is missing.
        Assert.Equal(antes, Directory.GetFiles(CarpetaEnviados()).Length)
    End Sub

    <Fact>
    Public Sub EnviarCorreoCliente_SinRespuestaDeHacienda_NoEnviaYMarcaDos()
        ' The response file is deleted, so the send must stop before reaching the mail server.
        NoEnviaYMarcaDos(9999, Sub(clave) File.Delete(Path.Combine(Carpeta("Atv"), clave & "_respuesta.xml")))
    End Sub

    <Fact>
    Public Sub EnviarCorreoCliente_ConRespuestaSinPdf_NoEnviaYMarcaDos()
        ' Response and XML are present but the PDF is deleted, so the PDF alone is what blocks the
        ' send.
        NoEnviaYMarcaDos(9998, Sub(clave)
                                   File.WriteAllText(Path.Combine(Carpeta("Atv"), clave & "_respuesta.xml"), "<MensajeHacienda><Mensaje>1</Mensaje></MensajeHacienda>")
                                   File.WriteAllText(Path.Combine(Carpeta("Atv"), clave & ".xml"), "<FacturaElectronica><Receptor><CorreoElectronico>cliente@correo.cr</CorreoElectronico></Receptor></FacturaElectronica>")
                                   File.Delete(Path.Combine(Carpeta("Atv"), clave & ".pdf"))
                               End Sub)
    End Sub

    <Fact>
    Public Sub RevisarDocumentoSinEnviarHacienda_SaltaLosYaEnviados()
        SinDocumentos()
        Dim enviado = NuevoDocumento(1)
        ' There is no WHERE clause, and only the first document exists at this point, so only it
        ' is marked as sent.
        Ejecutar("UPDATE facturaelectronica SET EnviadoHacienda=@p0, EstadoEnvio=@p1", "Correcto", "Procesando")
        Dim pendiente = NuevoDocumento(4)

        RevisarDocumentoSinEnviarHacienda()

        Assert.True(Variables.DocumentoSinEnviar)
        ' ConsecutivoInterno is kept as a string, so the Id is compared through ToString().
        Assert.Equal(pendiente.ToString(), Variables.ConsecutivoInterno)
        Assert.Equal("4", Variables.TipoDocumento)
    End Sub

    <Fact>
    Public Sub CargarGenerarXML44_ConClaveGuardada_LaReusaSinCrearOtra()
        SinDocumentos()
        NuevoDocumento(1)
        Dim clave = "50615122600310112345600100001010000000555123456789"
        ' A key and consecutive number already stored, as a previous generation run would leave
        ' them.
        Ejecutar("UPDATE facturaelectronica SET ConsecutivoHacienda=@p0, ClaveHacienda=@p1", "00100001010000000555", clave)

        Dim consecutivo = GenerarPendiente()

        ' The stored number comes back unchanged rather than being rebuilt from the document Id.
        Assert.Equal("00100001010000000555", consecutivo)
        Assert.Equal(clave, Valor("SELECT ClaveHacienda FROM facturaelectronica"))
        Dim xml = XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml"))
        Assert.Equal(clave, xml.Root.Element(Ns("facturaElectronica") + "Clave").Value)
    End Sub

    <Fact>
    Public Sub DescargarEmail_BajaLosAdjuntosDelBuzonAEmail()
        BaseDePrueba.Preparar()
        ' A GUID in the name keeps this message and its attachment apart from leftovers of earlier
        ' runs.
        Dim adjunto = "proveedor-" & Guid.NewGuid().ToString("N") & ".xml"
        ' The mailbox folder for the receiving account, under MAIL_ROOT or the default root.
        Dim buzon = Path.Combine(If(Environment.GetEnvironmentVariable("MAIL_ROOT"), "/var/mail-standin"), "pop", "recepcion@gmail.com", "new")
        Dim mensaje = Path.Combine(buzon, adjunto & ".eml")
        ' A raw MIME message with a text part and one XML attachment whose content is exactly
        ' <FacturaElectronica/>.
        File.WriteAllText(mensaje, "From: proveedor@correo.cr" & vbCrLf & "To: recepcion@gmail.com" & vbCrLf & "Subject: Factura proveedor" & vbCrLf &
            "Date: Tue, 15 Dec 2026 10:00:00 -0600" & vbCrLf & "MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/mixed; boundary=""b1""" & vbCrLf & vbCrLf &
            "--b1" & vbCrLf & "Content-Type: text/plain" & vbCrLf & vbCrLf & "Adjunto" & vbCrLf &
            "--b1" & vbCrLf & "Content-Type: text/xml; name=""" & adjunto & """" & vbCrLf & "Content-Disposition: attachment; filename=""" & adjunto & """" & vbCrLf & vbCrLf &
            "<FacturaElectronica/>" & vbCrLf & "--b1--" & vbCrLf)
        ' A snapshot of Email, so only files downloaded by this test are deleted at the end.
        Dim antes = Directory.GetFiles(Carpeta("Email"))
        Dim certificado = New Security.Cryptography.X509Certificates.X509Certificate2("/etc/ssl/mail-standin/mail.crt")
        Net.ServicePointManager.ServerCertificateValidationCallback = Function(o, c, cadena, errores) c.GetCertHashString() = certificado.GetCertHashString()
        Try
            Using f As New DescargarEmail()
                f.Show()
                Assert.Equal("recepcion@gmail.com", f.txtUsuario.Text)
                ' The click runs the download; an empty LblErrorMS and at least one grid row show
                ' that it worked.
                f.cmdMessage.PerformClick()
                Assert.Equal("", f.LblErrorMS.Text)
                Assert.True(f.gvMail.RowCount > 0)
            End Using
        Finally
            Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
            ' Removes the message wherever the server has filed it under the account folder,
            ' matching on the GUID-based name.
            For Each archivo In Directory.GetFiles(Path.GetDirectoryName(buzon), adjunto & "*", SearchOption.AllDirectories)
                File.Delete(archivo)
            Next
        End Try
        ' The attachment must land in Email under its own file name, with its content unchanged.
        Assert.Equal("<FacturaElectronica/>", File.ReadAllText(Path.Combine(Carpeta("Email"), adjunto)).Trim())
        For Each bajado In Directory.GetFiles(Carpeta("Email")).Except(antes)
            File.Delete(bajado)
        Next
    End Sub

    <Fact>
    Public Sub DatosAPI_GuardaLaFilaHaciendaYRecargaHac()
        BaseDePrueba.Preparar()
        ' A unique folder name, so the check below cannot pass on a value left by an earlier run.
        Dim salida = "/tmp/salida-" & Guid.NewGuid().ToString("N")
        Using d As New Dialogs(), f As New DatosAPI()
            f.Show()
            ' The form starts filled from the hacienda row that Preparar updated.
            Assert.Equal("recepcion@gmail.com", f.txtCorreoRecepcion.Text)
            f.txtFolderSalida.Text = salida
            f.btnModificar.PerformClick()
            Assert.Contains("Actualización de registro exitosa !", d.Textos)
        End Using
        Assert.Equal(salida, Valor("SELECT FolderSalida FROM hacienda WHERE Id=1"))
        Assert.Equal("recepcion@gmail.com", Valor("SELECT CorreoElectronicoRecepcion FROM hacienda WHERE Id=1"))
        ' Besides the database row, the loaded Hac object must already carry the new value without
        ' another CargarDatosHacienda call.
        Assert.Equal(salida, VariablesClases.Hac.FolderSalida)
    End Sub
    <Fact>
    Public Sub Configuracion_OtroTipoDeCedula_SeGuarda()
        BaseDePrueba.Preparar()
        Try
            Using d As New Dialogs(), f As New Configuracion()
                f.Show()
                ' Preparar stored TipoCedula 02, so the form must start there.
                Assert.Equal("02", f.txtTipoCedula.Text)
                ' Como el usuario: elige "01-Cedula Fisica" en la lista y pulsa Modificar.
                f.cbCedula.SelectedIndex = 0
                ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, which
                ' fires only on a user's change, so the private handler is invoked through
                ' reflection.
                f.GetType().GetMethod("cbCedula_SelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.cbCedula, EventArgs.Empty})
                f.btnModificar.PerformClick()
                Assert.Contains("Actualización de registro exitosa !", d.Textos)
                ' The handler turned the chosen item into the code 01 in the text box before
                ' saving.
                Assert.Equal("01", f.txtTipoCedula.Text)
            End Using
            Assert.Equal("01", Valor("SELECT TipoCedula FROM empresa WHERE Id=1"))
        Finally
            ' Preparar runs only once per process, so the 02 it set is restored by hand for the
            ' tests that follow.
            Ejecutar("UPDATE empresa SET TipoCedula=@p0 WHERE Id=1", "02")
        End Try
    End Sub
End Class
