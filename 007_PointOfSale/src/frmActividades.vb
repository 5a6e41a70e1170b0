' Looks up an identification number with one of two web services chosen in a combo box and shows
' the result on the form. The Buscar button runs GetDataFromAPI, which builds the request address
' from the combo text and the typed number, reads the JSON reply and deserializes it into the
' nested ApiResponse classes. Name, identification type, status and regime fill text boxes, and
' the activity list is bound to the grid, which FormatoGrilla then labels. Clicking a grid row
' copies that activity's code and descriptions into the lower text boxes.
Imports System.IO
Imports System.Net
Public Class frmActividades
    ''' <summary>
    ''' Keeps the last request address between searches; a search overwrites it only when the combo
    ''' text exactly equals one of the two service names.
    ''' </summary>
    Dim url As String = ""
    Private Sub frmActividades_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtCedula.Text = PasaCedula
        CargarComboBox()
    End Sub


    ''' <summary>
    ''' GetDataFromAPI matches these entries by exact text, so a renamed entry also needs its
    ''' matching If there.
    ''' </summary>
    Private Sub CargarComboBox()
        Dim cbo = New List(Of String)

        cbo.Add("Hacienda")
        cbo.Add("Gometa")

        cmbAPI.DataSource = cbo
        If cmbAPI.Items.Count > 0 Then
            cmbAPI.SelectedIndex = 0
        End If
    End Sub


    Private Sub GetDataFromAPI()
        If txtCedula.Text = "" Then
            MsgBox("Digite número de cédula", vbInformation)
            Return
        End If

        ' Blocks the UI thread for one second before every request, so the form does not respond
        ' during that time.
        Threading.Thread.Sleep(1000)
        If cmbAPI.Text = "Hacienda" Then
            url = "https://api.hacienda.go.cr/fe/ae?identificacion=" & txtCedula.Text.Trim
        End If
        If cmbAPI.Text = "Gometa" Then
            url = "https://apis.gometa.org/cedulas/" & txtCedula.Text.Trim
        End If
        Try
            ' Configurar el protocolo de seguridad para TLS 1.2
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            ' Crear una solicitud HTTP GET
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            request.Method = "GET"

            ' Obtener la respuesta
            Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                ' Leer el contenido de la respuesta
                Using reader As New StreamReader(response.GetResponseStream())
                    ' The whole reply body is read into one string before it is parsed.
                    Dim responseData As String = reader.ReadToEnd()

                    ' Deserializar la respuesta JSON
                    Dim apiResponse As ApiResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponse)(responseData)

                    ' Mostrar los datos obtenidos
                    Me.txtNombre.Text = apiResponse.nombre
                    Me.txtTipoIdentificacion.Text = apiResponse.tipoIdentificacion
                    ' A response without situacion or regimen leaves estado or regimen blank.
                    Me.txtEstado.Text = If(apiResponse.situacion Is Nothing, "", apiResponse.situacion.estado)
                    Me.txtRegimen.Text = If(apiResponse.regimen Is Nothing, "", apiResponse.regimen.descripcion)
                    ' Clearing the source first drops the previous search's rows and columns
                    ' before the new list is bound. A reply without actividades leaves the grid
                    ' empty with a RowCount of zero, so formatting is skipped.
                    Me.dgvActividades.DataSource = Nothing
                    Me.dgvActividades.DataSource = apiResponse.actividades
                    If dgvActividades.RowCount > 0 Then
                        'Formato a la grilla
                        FormatoGrilla()
                    End If

                End Using
            End Using
        Catch ex As Exception
            ' HTTP error statuses and bad JSON end here with the same message.
            MessageBox.Show("Número de cédula no está inscrito o no tienes acceso a internet...!" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub FormatoGrilla()
        With Me.dgvActividades
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Estado"
            .Columns(1).HeaderText = "Tipo"
            .Columns(2).HeaderText = "Código"
            .Columns(3).HeaderText = "Descripción"
            .Columns(4).HeaderText = "CIIU4"
            .Columns(5).HeaderText = "CIIU4descripción"

            .Columns(0).Width = 55
            .Columns(1).Width = 40
            .Columns(2).Width = 80
            .Columns(3).Width = 500
            .Columns(4).Width = 80
            .Columns(5).Width = 500

            ' Status and type stay bound but hidden, so their cells can still be read by index.
            .Columns(0).Visible = False
            .Columns(1).Visible = False

        End With
    End Sub


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        GetDataFromAPI()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads from CurrentRow rather than the clicked row index, using the positions 2 to 5 that
    ''' FormatoGrilla labels. Convert.ToString turns a Nothing cell into an empty string.
    ''' </summary>
    Private Sub dgvActividades_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActividades.CellClick
        If dgvActividades.RowCount > 0 Then
            Me.txtActividad.Text = Convert.ToString(Me.dgvActividades.CurrentRow.Cells(2).Value)
            Me.txtdescripcion.Text = Convert.ToString(Me.dgvActividades.CurrentRow.Cells(3).Value)
            Me.txtCIIU4.Text = Convert.ToString(Me.dgvActividades.CurrentRow.Cells(4).Value)
            Me.txtCIIU4desc.Text = Convert.ToString(Me.dgvActividades.CurrentRow.Cells(5).Value)
        End If
    End Sub

    'https://api.hacienda.go.cr/fe/ae?identificacion=
    Public Class Regimen
        ''' <summary>
        ''' codigo is an Integer, so a non-numeric value in the reply fails deserialization and ends
        ''' in the Catch.
        ''' </summary>
        Public Property codigo As Integer
        Public Property descripcion As String
    End Class

    Public Class Situacion
        Public Property moroso As String
        Public Property omiso As String
        Public Property estado As String
        Public Property administracionTributaria As String
    End Class

    Public Class Actividad
        Public Property estado As String
        Public Property tipo As String
        Public Property codigo As String
        Public Property descripcion As String
        Public Property CIIU4 As String
        Public Property CIIU4desc As String
    End Class

    ''' <summary>
    ''' Newtonsoft maps JSON keys onto these properties by name. A missing key leaves its property
    ''' Nothing, which the form checks for regimen and situacion.
    ''' </summary>
    Public Class ApiResponse
        Public Property nombre As String
        Public Property tipoIdentificacion As String
        Public Property regimen As Regimen
        Public Property situacion As Situacion
        Public Property actividades As List(Of Actividad)
    End Class

End Class
