' Runs as the MDI startup form. On load it sets a background image, replaces the thread culture
' with one using comma grouping, dot decimals and yyyy/MM/dd short dates, reads the configuration
' file, and then tests the MySQL connection synchronously. The test result is stored in resp. It
' decides whether the data-loading calls run during load and whether the login menu opens the
' login form. The close button is disabled by default through CreateParams.
Imports MySql.Data.MySqlClient
Imports System.Globalization
Imports System.IO
Imports System.Threading


Public Class Form1
    ''' <summary>
    ''' Defaults to False and becomes True only after a connection opens, so any failure or a
    ''' skipped test leaves the login blocked.
    ''' </summary>
    Dim resp As Boolean
    Dim Segundos As Integer = 0
    Dim DetenerContador As Boolean = False

    Public Config As CultureInfo

    Private _enabledCerrar As Boolean = False

    Shared Sub New()
        ' Fuentes para los PDF (PDFsharp no las puede leer del sistema bajo Mono).
        PdfSharp.Fonts.GlobalFontSettings.FontResolver = New ResolverFuentes()
    End Sub

    <ComponentModel.DefaultValue(False)>
    <ComponentModel.Description("Define si se habilita el botón cerrar en el formulario")>
    Public Property EnabledCerrar As Boolean
        Get
            Return _enabledCerrar
        End Get
        Set(ByVal value As Boolean)
            ' The setter only stores the value. CreateParams is read when the window handle is
            ' created, so a change made after that does not alter the existing window.
            If _enabledCerrar <> value Then
                _enabledCerrar = value
            End If
        End Set
    End Property

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim result As CreateParams = MyBase.CreateParams
            If Not _enabledCerrar Then
                ' &H200 is the Win32 CS_NOCLOSE class style, which greys out the title-bar close
                ' button and removes Close from the system menu.
                result.ClassStyle = result.ClassStyle Or &H200
            End If
            Return result
        End Get
    End Property

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        EstablecerImagenFondoParaFormLoad()
        ' The culture is cloned because CurrentCulture can be read-only, and the clone is
        ' writable. With these settings, 1234.5 formatted with "N2" gives "1,234.50".
        Config = DirectCast(Application.CurrentCulture.Clone(), CultureInfo)
        Config.NumberFormat.NumberGroupSeparator = ","
        Config.NumberFormat.CurrencyGroupSeparator = ","
        Config.NumberFormat.NumberDecimalSeparator = "."
        Config.NumberFormat.CurrencyDecimalSeparator = "."
        Config.DateTimeFormat.ShortDatePattern = "yyyy/MM/dd"
        Application.CurrentCulture = Config
        CentrarPictureBox()
        ' The configuration file is read before ProbarConexion, which builds its connection string
        ' from Variables.PathBaseDatos.
        Funciones.LeerArchivoConfiguracion()
        ProbarConexion()

        ' If the test failed, none of the ticket, directory, XML or configuration loads run, and
        ' the user only sees the message.
        If resp Then
            ' The exchange rate is queried only when the internet check passes; the other loads
            ' run either way.
            If Funciones.CompruebaConexionInternet() Then
                Call ExchangeRate.ConsultarDolarExchangerate()
            End If
            Call ConsultasSQL.CargarDatosTicket()
            Call Funciones.CrearDirectorios()
            Call ConsultasSQL.BuscaEnvioXML()
            Call ConsultasSQL.CargarDatosCofiguracion()
        Else
            MessageBox.Show("No hay conexion a la base datos...!!!", "Atención", MessageBoxButtons.OK)
        End If

    End Sub

    Private Async Sub ProbarConexionAsync()
        Dim connectionString As String = Variables.PathBaseDatos & "connection Timeout=3;"
        Try
            Using connection As New MySqlConnection(connectionString)
                Await connection.OpenAsync()
                resp = True
            End Using
        Catch ex As MySqlException
            resp = False
        Catch ex As Exception
            resp = False
        End Try
    End Sub

    Private Sub ProbarConexion()
        ' PathBaseDatos must end with ';' so the appended timeout forms its own key. The 3-second
        ' timeout limits how long a missing server blocks startup.
        Dim connectionString As String = Variables.PathBaseDatos & "connection Timeout=3;"
        Try
            Using connection As New MySqlConnection(connectionString)
                ' This Open is synchronous and runs inside Load, so the UI thread waits until it
                ' succeeds or times out.
                connection.Open()
                resp = True
                ' The loading picture is hidden only on success; after a failure it stays visible.
                pictloading.Visible = False
            End Using
        Catch ex As MySqlException
            ' Every exception, MySQL-specific or not, just sets resp to False, and the error text
            ' is discarded.
            resp = False
        Catch ex As Exception
            resp = False
        End Try
    End Sub
    Private Sub CentrarPictureBox()
        ' Centrar el PictureBox horizontalmente en el formulario.
        pictloading.Left = CInt((Me.ClientSize.Width - pictloading.Width) / 2)

        ' Centrar el PictureBox verticalmente en el formulario.
        pictloading.Top = CInt((Me.ClientSize.Height - pictloading.Height) / 2)
    End Sub
    Private Sub EstablecerImagenFondoParaFormLoad()
        Try
            Dim rutaImagen = Path.Combine(Application.StartupPath, "Logo", "portada.PNG")
            If File.Exists(rutaImagen) Then
                Me.BackgroundImage = Image.FromFile(rutaImagen)
            Else
                MessageBox.Show("La imagen portada.PNG no fue encontrada en la carpeta 'Logo'.", "Imagen no encontrada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' The layout is set whether or not the image was found.
            Me.BackgroundImageLayout = ImageLayout.Center
        Finally
        End Try
    End Sub
    Private Sub EntrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntrarToolStripMenuItem.Click
        If Not resp Then
            MessageBox.Show("No hay conexion a la base datos...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The login form opens only while Variables.Seccion is 0; any other value shows a message
        ' instead.
        If Variables.Seccion = 0 Then
            frmLogin.MdiParent = Me
            frmLogin.Show()
        Else
            MessageBox.Show("Sección está abierta...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Async Sub IniciarContador()
        While Not DetenerContador
            Await Task.Delay(500)
            Segundos += 1
            If Segundos = 6 Then
                pictloading.Visible = False
                Exit While
            End If
        End While
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        DetenerContador = True
        Application.Exit()
    End Sub

    Private Sub ConfDatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfDatosToolStripMenuItem.Click
        ' This menu skips the resp check, so the configuration form can be reached even when the
        ' connection test failed.
        frmConfiguracionBD.MdiParent = Me
        frmConfiguracionBD.Show()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        DetenerContador = True
    End Sub

End Class
