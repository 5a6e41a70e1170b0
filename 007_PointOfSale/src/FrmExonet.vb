' Looks up an exemption authorization code against a remote JSON web service and shows the
' returned record in the form's boxes. On load the code is copied from Variables.PasaCodigo into
' lblDocumento, and the search button runs Consultar. Consultar downloads the response into the
' shared jsonResponse field and then calls VerDetalles, which deserializes it into the nested
' DatosDocumento and TipoDocumento classes. VerDetalles depends on Consultar having filled
' jsonResponse first. A failed download shows the error and closes the form, while a failed parse
' only shows a message.
Imports System.Net
Imports Newtonsoft.Json

Public Class frmExonet
    Dim jsonResponse As String

    Private Sub frmExonet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblDocumento.Text = Variables.PasaCodigo
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Consultar()
    End Sub

    Private Sub Consultar()
        ' A blank or whitespace-only code is rejected before any network call is made.
        If String.IsNullOrWhiteSpace(lblDocumento.Text.Trim()) Then
            MessageBox.Show("digite documento ")
        Else
            Try
                ' This setting applies to the whole process, so later HTTP calls elsewhere in the
                ' program also use TLS 1.2.
                System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                Using client As New WebClient()
                    client.Headers(HttpRequestHeader.ContentType) = "application/json"

                    ' The trimmed code becomes the value of the autorizacion query parameter.
                    Dim u As String = "https://api.hacienda.go.cr/fe/ex?autorizacion=" & lblDocumento.Text.Trim
                    ' WebClient throws on a failed connection or a non-success HTTP status, so
                    ' those cases go to the catch below and jsonResponse keeps its earlier value.
                    jsonResponse = client.DownloadString(u)
                End Using

                ' Llamar a la función para ver los detalles del documento
                VerDetalles()

            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message)
                Close()
            End Try
        End If

    End Sub


    Private Sub VerDetalles()
        If String.IsNullOrWhiteSpace(jsonResponse) Then
            MessageBox.Show("No hay JSON para procesar. Primero realiza la consulta.")
            Return
        End If

        ' If the body deserializes to Nothing, for example a literal null, the first property
        ' access throws and the catch reports it.
        Try
            ' Deserializar el JSON a un objeto de datos
            Dim datos As DatosDocumento = JsonConvert.DeserializeObject(Of DatosDocumento)(jsonResponse)

            ' Asignar los datos a los controles TextBox
            txtNumeroDocumento.Text = datos.numeroDocumento
            txtIdentificacion.Text = datos.identificacion
            ' Fields missing from the JSON keep their defaults, so a missing number shows as 0 and
            ' a missing flag leaves its box unchecked.
            txtCodigoCFIA.Text = datos.codigoProyectoCFIA.ToString()
            txtPorcentajeExon.Text = datos.porcentajeExoneracion.ToString()
            txtAutorizacion.Text = datos.autorizacion
            txtFechaEmision.Text = datos.fechaEmision
            txtFechaVencimiento.Text = datos.fechaVencimiento
            txtAno.Text = datos.ano.ToString()
            chkExoneracion.Checked = datos.exoneracion
            txtTipoDocCodigo.Text = datos.tipoDocumento?.codigo
            txtTipoDocDescripcion.Text = datos.tipoDocumento?.descripcion
            txtCodigoInstitucion.Text = datos.CodigoInstitucion
            txtNombreInstitucion.Text = datos.nombreInstitucion
            chkPoseeCabys.Checked = datos.poseeCabys
            ' A null cabys or tipoDocumento leaves the matching boxes empty, so every box shows
            ' the new data.
            rtbCabys.Lines = If(datos.cabys?.ToArray(), New String() {})
        Catch ex As Exception
            MessageBox.Show("Error al procesar JSON: " & ex.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub

#Region "Clases DatosDocumento y TipoDocumento"

    Public Class TipoDocumento
        Public Property codigo As String
        Public Property descripcion As String
    End Class

    ''' <summary>
    ''' Json.NET matches JSON keys to these property names without regard to case.
    ''' </summary>
    Public Class DatosDocumento
        Public Property numeroDocumento As String
        Public Property identificacion As String
        Public Property codigoProyectoCFIA As Integer
        Public Property porcentajeExoneracion As Integer
        Public Property autorizacion As String
        Public Property fechaEmision As String
        Public Property fechaVencimiento As String
        Public Property ano As Integer
        Public Property cabys As List(Of String)
        Public Property exoneracion As Boolean
        Public Property tipoDocumento As TipoDocumento
        Public Property CodigoInstitucion As String
        Public Property nombreInstitucion As String
        Public Property poseeCabys As Boolean
    End Class
#End Region

End Class
