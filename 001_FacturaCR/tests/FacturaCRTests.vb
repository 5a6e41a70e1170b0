Imports System.Xml.Linq
Imports FacturaCR

Public Class FacturaCRTests
    Private Shared Function Ns(documento As String) As XNamespace
        Return XNamespace.Get("https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/" & documento)
    End Function

    Private Shared ReadOnly Property Principal As Form1
        Get
            Return FacturaCR.My.MyProject.Forms.Form1
        End Get
    End Property

    ' El documento pendiente pasa por los pasos del ciclo hasta su XML v4.4 en DocXmls.
    Private Shared Function GenerarPendiente() As String
        CarpetaDelPrograma("DocXmls")
        RevisarDocumentoSinEnviarHacienda()
        Assert.True(Variables.DocumentoSinEnviar)
        Using d As New Dialogs()
            CargarGenerarXML_44()
            Assert.Empty(d.Textos)
        End Using
        Return Variables.xmlArchivo
    End Function

    ' La firma es del issue 10: aquí el XML generado hace de _02_Firmado para los pasos siguientes.
    Private Shared Sub ComoFirmado(consecutivo As String)
        File.Copy(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml"), Path.Combine(Carpeta("Respaldos"), consecutivo & "_02_Firmado.xml"), True)
    End Sub

    <Fact>
    Public Sub Inicio_SinLicencia_MuestraVencimientoYNoCorreElCiclo()
        SinDocumentos()
        NuevoDocumento(1)
        Dim conf = Path.Combine(FacturaCR.My.MyProject.Application.Info.DirectoryPath, "Conf.txt")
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
            File.Delete(conf)
        End Try
        Assert.Equal("Pendiente", Valor("SELECT EnviadoHacienda FROM facturaelectronica"))
        Assert.Equal("", Valor("SELECT ConsecutivoHacienda FROM facturaelectronica"))
    End Sub

    <Fact>
    Public Sub CargarGenerarXML44_FacturaPendiente_EscribeXmlEnDocXmlsYGuardaClave()
        SinDocumentos()
        Dim id = NuevoDocumento(1)

        Dim consecutivo = GenerarPendiente()

        Assert.Equal("0010000101" & id.ToString().PadLeft(10, "0"c), consecutivo)
        Dim clave = CStr(Valor("SELECT ClaveHacienda FROM facturaelectronica WHERE ConsecutivoInterno=@p0", id))
        Assert.Equal(50, clave.Length)
        Assert.Equal(consecutivo, Valor("SELECT ConsecutivoHacienda FROM facturaelectronica WHERE ConsecutivoInterno=@p0", id))
        Dim xml = XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml"))
        Dim n = Ns("facturaElectronica")
        Assert.Equal(n + "FacturaElectronica", xml.Root.Name)
        Assert.Equal(clave, xml.Root.Element(n + "Clave").Value)
        Assert.Equal("cliente@correo.cr", xml.Root.Element(n + "Receptor").Element(n + "CorreoElectronico").Value)
        Assert.Equal("2260.00000", xml.Root.Element(n + "ResumenFactura").Element(n + "TotalComprobante").Value)
    End Sub

    <Fact>
    Public Sub CreaDocumentoPDF_TiqueteRecienGenerado_EscribeSuPdf()
        SinDocumentos()
        NuevoDocumento(4)
        Dim consecutivo = GenerarPendiente()
        Assert.Equal(Ns("tiqueteElectronico") + "TiqueteElectronico", XDocument.Load(Path.Combine(CarpetaDelPrograma("DocXmls"), consecutivo & ".xml")).Root.Name)
        ComoFirmado(consecutivo)
        Dim pdf = Path.Combine(Carpeta("Respaldos"), consecutivo & ".pdf")
        File.Delete(pdf)

        Using d As New Dialogs()
            CreaDocumentoPDF()
        End Using

        Assert.True(File.Exists(pdf), Principal.lblMsgError.Text)
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
    End Sub
End Class
