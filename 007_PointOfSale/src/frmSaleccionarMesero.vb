' Shows one large button per row of the meseros table so a waiter can be picked by touch, and
' writes the chosen waiter's Id into lblCodigoMesero on frmRestaurante. LlenaBotonMesero builds
' the buttons, storing each row's Id in the button's Tag and wiring every button to
' btn_done_clicked. That handler reads the Tag back, queries the row again and closes the form
' only when the row is found. Because the Close command is taken off the system menu on load, the
' form otherwise closes through btnSalir. Both data methods call Conectar first and Desconectar in
' Finally.
Imports MySql.Data.MySqlClient
Public Class frmSaleccionarMesero
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmSaleccionarMesero_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Elimina el control menu de la ventana
        Dim hMenu As Integer
        Dim Dic As Integer
        hMenu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dic = RemoveMenu(hMenu, &HF060, 0)
        LlenaBotonMesero()
    End Sub
    ''' <summary>
    ''' Public so it can be called again to rebuild the buttons; the panel is emptied first so a
    ''' second call does not add a duplicate set.
    ''' </summary>
    Public Sub LlenaBotonMesero()
        Dim MesImagenArchivo As String, MesImagenRutaArchivo As String
        Dim RutaPath As String = FolderSalida & "Imagen\"

        Try
            ' Elimina todos los controles del FlowLayoutPanel1
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                FlowLayoutPanel1.Controls.Remove(ctrl)
            Next
            FlowLayoutPanel1.Controls.Clear()
            Conectar()

            ' Primera consulta para obtener los meseros
            Dim dt As New MySqlDataAdapter("select * from meseros", Conexion)
            Dim dataset As New DataSet
            dt.Fill(dataset)

            ' Itera sobre cada fila del resultado
            If dataset.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In dataset.Tables(0).Rows
                    Dim btnTerminar As New Button()
                    Dim miFuente As New Font("Verdana", 12, FontStyle.Bold)
                    btnTerminar.Text = CStr(dr("Nombre"))
                    ' The Id is kept as the raw column value and converted only when clicked,
                    ' through CStr and Integer.TryParse.
                    btnTerminar.Tag = dr("Id")
                    btnTerminar.Width = 100
                    btnTerminar.Height = 100
                    btnTerminar.BackgroundImageLayout = ImageLayout.Zoom
                    btnTerminar.Font = miFuente
                    btnTerminar.ForeColor = Color.Black
                    btnTerminar.TextAlign = ContentAlignment.TopLeft
                    btnTerminar.BackColor = Color.White
                    ' Every button gets the same picture, mesero.JPG under the Imagen folder of
                    ' FolderSalida. A missing file leaves the plain white background, and a file
                    ' that fails to load is only written to the console.
                    MesImagenArchivo = "\mesero.JPG"
                    MesImagenRutaArchivo = RutaPath & MesImagenArchivo
                    If IO.File.Exists(MesImagenRutaArchivo) Then
                        Try
                            btnTerminar.BackgroundImage = Image.FromFile(MesImagenRutaArchivo)
                        Catch ex As Exception
                            Console.WriteLine("Error al cargar la imagen: " & ex.Message)
                        End Try
                    End If

                    ' Agrega el botón al FlowLayoutPanel1 con tamaño y color personalizados
                    FlowLayoutPanel1.Controls.Add(btnTerminar)

                    ' Asigna un manejador para el evento Click del botón
                    AddHandler btnTerminar.Click, AddressOf btn_done_clicked
                Next
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' This clause must stay ahead of the general Exception clause, because MySqlException
            ' derives from Exception and would otherwise be caught there with the generic message.
            MessageBox.Show("Error en la conexión con la base de datos: " & ex.Message)
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message)
        Finally
            ' Runs whether the fill succeeded or threw.
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Grabar defers closing until after Finally, so the connection is released first. The form
    ''' stays open when the Id is not found or the query throws.
    ''' </summary>
    Private Sub btn_done_clicked(sender As System.Object, e As System.EventArgs)
        Dim Grabar As Boolean = False
        Try
            Conectar()
            ' Verificar si el tag del botón es un valor numérico válido
            Dim meseroId As Integer
            ' A Tag that does not parse as Integer, for example "12a", shows the error box and
            ' skips the query.
            If Integer.TryParse(CStr(DirectCast(sender, Button).Tag), meseroId) Then
                ' Consulta para obtener los datos del mesero con el ID especificado
                Dim sqlQuery As String = "SELECT * FROM meseros WHERE Id = @Id"

                Using da As New MySqlDataAdapter(sqlQuery, Conexion)
                    ' The Id is passed as a parameter rather than concatenated into the SQL text.
                    da.SelectCommand.Parameters.AddWithValue("@Id", meseroId)

                    Dim ds As New DataSet()
                    da.Fill(ds)

                    If ds.Tables(0).Rows.Count > 0 Then
                        Dim dr As DataRow = ds.Tables(0).Rows(0)
                        ' The label receives the Id as text, so row Id 7 becomes "7"; it goes to
                        ' the default instance of frmRestaurante.
                        frmRestaurante.lblCodigoMesero.Text = CStr(dr("Id"))
                        Grabar = True
                    End If
                End Using
            Else
                MessageBox.Show("El ID del mesero no es válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Desconectar()
        End Try
        If Grabar Then
            Me.Close()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
