''' <summary>
''' Pantalla principal. Al abrir lee Conf.txt y la licencia; con licencia vigente carga Empresa y
''' Hacienda y arranca el Timer1, que cada SegundosCiclo segundos corre ProcesarDocumentos.
''' </summary>
Public Class Form1

    ' Segundos entre dos revisiones de documentos.
    Private Const SegundosCiclo As Integer = 30

    Shared Sub New()
        ' Fuentes para los PDF (PDFsharp no las puede leer del sistema bajo Mono).
        PdfSharp.Fonts.GlobalFontSettings.FontResolver = New ResolverFuentes()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Conf.txt trae la cadena de conexión, así que se lee antes de cualquier consulta.
        LeerArchivoConfiguracion()
        LeerArchivoLicencia()
        VerificaLicencia()
        If Licencia = False Then
            MostrarLicenciaVencida()
            Exit Sub
        End If
        CargarDatosEmpresa()
        CargarDatosHacienda()
        ActivarTimer()
    End Sub

    Private Sub MostrarLicenciaVencida()
        lblMsgError.Text = "Licencia vencida: " & FechaVence
        btnConfiguracion.Enabled = False
        btnCompras.Enabled = False
        btnDescargarEmail.Enabled = False
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' DetenerContador queda en True mientras corre un ciclo, para que no se encimen.
        If DetenerContador = True Then Exit Sub
        Segundos += 1
        lblSegundos.Text = CStr(SegundosCiclo - Segundos)
        If Segundos < SegundosCiclo Then Exit Sub
        Segundos = 0

        ' La licencia se revisa en cada ciclo: al vencer se detiene el Timer1.
        VerificaLicencia()
        If Licencia = False Then
            DesactivarTimer()
            MostrarLicenciaVencida()
            Exit Sub
        End If

        DetenerContador = True
        Try
            ProcesarDocumentos()
        Catch ex As Exception
            lblMsgError.Text = ex.Message
        Finally
            DetenerContador = False
        End Try
    End Sub

    ''' <summary>
    ''' Un ciclo de documentos electrónicos: XML v4.4 del documento pendiente, firma y envío a
    ''' Hacienda, respuesta, PDF, copia a Atv y correo al cliente.
    ''' </summary>
    Public Sub ProcesarDocumentos()
        RevisarDocumentoSinEnviarHacienda()
        If Variables.DocumentoSinEnviar = True Then
            CargarGenerarXML_44()

            ' FIRMAR Y ENVIAR A HACIENDA: firma DocXmls\<xmlArchivo>.xml, lo envía y
            ' deja Respaldos\<xmlArchivo>_02_Firmado.xml y los estados en FacturaElectronica.
            FirmarEnviarDocumentoHacienda()
        End If

        RevisarDocumentoSinRespuestaHacienda()
        If Variables.DocumentoSinRespuesta = True Then
            ' CONSULTAR RESPUESTA DE HACIENDA: RespuestaHacienda "Aceptado"/"Rechazado".
            ConsultarRespuestaHacienda()
        End If

        If Variables.DocumentoSinEnviar = True Then
            CreaDocumentoPDF()
            Copiar_Archivos()
            Eliminar_Archivos()
        End If

        RevisarDocumentoSinEmailAlCliente()
        If Variables.DocumentoSinCorreo = True Then
            EnviarCorreoCliente()
        End If
    End Sub

    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click
        Dim oFrm As New Configuracion
        oFrm.ShowDialog()
    End Sub

    Private Sub btnCompras_Click(sender As Object, e As EventArgs) Handles btnCompras.Click
        Dim oFrm As New ConsultaDeCompras
        oFrm.ShowDialog()
    End Sub

    Private Sub btnDescargarEmail_Click(sender As Object, e As EventArgs) Handles btnDescargarEmail.Click
        Dim oFrm As New DescargarEmail
        oFrm.ShowDialog()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
