' Edits the database connection settings, an XML folder and the txtCaja value, all kept in
' Conf.txt beside the executable. On load it removes Close from the window's system menu, reads
' the file, and splits the saved connection string back into server, database, user, password and
' port boxes. Saving rebuilds the connection string from those boxes and writes three lines:
' connection string, XML folder, txtCaja. It then rereads the file and exits, and the user is told
' to restart.
Imports System.Runtime.InteropServices
Imports System.IO

Public Class frmConfiguracionBD

#Region "Declaracion Api del menu del sistema"
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Const MF_BYPOSITION As Int32 = &H400
#End Region
    Private Sub frmConfiguracionBD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        ' Passing 0 as bRevert returns the window's own system menu for editing rather than
        ' restoring the default one.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim retval = RemoveMenu(hMenu, &HF060, 0)
        LeerArchivo()
        Funciones.GettingIpaddress()
        txtNombreEquipo.Text = HostName
        lblDireccionIP.Text = "Direccion IP: "
        txtIp.Text = HostIP.ToString
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Validar campos vacíos antes de continuar
        If String.IsNullOrWhiteSpace(txtServidor.Text) OrElse
       String.IsNullOrWhiteSpace(txtUsuario.Text) OrElse
       String.IsNullOrWhiteSpace(txtPassware.Text) OrElse
       String.IsNullOrWhiteSpace(txtBaseDatos.Text) OrElse
        String.IsNullOrWhiteSpace(txtPuerto.Text) Then

            MessageBox.Show("Por favor, complete todos los campos.",
                        "Campos vacíos",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)

        Else
            ' Must run before writing, so that txtCadenaConexion reflects the current boxes; the
            ' separate fields are persisted only inside this string.
            CrearCadenaConexion()

            Dim strSaveFile As String = My.Application.Info.DirectoryPath & "\Conf.txt"
            ' Opened outside the Try, so a failure to open the file is not handled by the Catch
            ' below; the default StreamWriter overwrites any existing Conf.txt.
            Dim arrData As New System.IO.StreamWriter(strSaveFile)

            Try
                arrData.WriteLine(txtCadenaConexion.Text.Trim)
                arrData.WriteLine(txtFolderXmls.Text.Trim)
                arrData.WriteLine(txtCaja.Text.Trim)
                arrData.Close()

                ' Rereading reloads the boxes and reparses the connection string before the
                ' application closes.
                LeerArchivo()
                MsgBox("Registro guardado correctamente , Debe reiniciar el programa..!!", MsgBoxStyle.Information,
                   ":::Point Of Sale:::")
                Application.Exit()
            Catch ex As Exception
                MsgBox("Se presento un problema al escribir en el archivo: " & ex.Message,
                   MsgBoxStyle.Critical, ":::Point Of Sale:::")
            Finally
                ' Runs on both paths; after a successful Close it has no further effect, and after
                ' an exception it releases the file handle.
                arrData.Dispose()
            End Try
        End If
    End Sub
    Public Sub LeerArchivo()
        Dim arrData As System.IO.TextReader

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Conf.txt") = True Then

            arrData = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\Conf.txt")

            ' Slot 0 is never used, so the indices 1 to 3 match the file's line numbers.
            Dim intCountLines As Integer = 4
            Dim arrFileNumber(intCountLines - 1) As String

            For X As Integer = 1 To intCountLines - 1

                ' If the file has fewer than three lines, ReadLine returns Nothing and the
                ' matching box ends up empty; a fourth or later line is never read.
                arrFileNumber(X) = arrData.ReadLine
                '
                txtCadenaConexion.Text = arrFileNumber(1)
                txtFolderXmls.Text = arrFileNumber(2)
                txtCaja.Text = arrFileNumber(3)

            Next
            arrData.Close()

        Else

            ' The method still continues on to ExtraerValores, which then parses whatever
            ' txtCadenaConexion already holds.
            MessageBox.Show("El archivo no existe!!", ":::Point Of Sale:::", MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)

        End If

        ExtraerValores()

    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub CrearCadenaConexion()
        Dim strConexion As String
        strConexion = String.Concat("Server=", txtServidor.Text, ";",
                                    "Database=", txtBaseDatos.Text, ";",
                                    "Uid=", txtUsuario.Text, ";",
                                    "Pwd=", txtPassware.Text, ";",
                                    "Port=", txtPuerto.Text, ";")
        txtCadenaConexion.Text = strConexion
    End Sub

    ''' <summary>
    ''' Splits on ';' and then '=' and matches keys case-insensitively. For example,
    ''' "Server=localhost;Port=3306;" fills txtServidor with localhost and txtPuerto with 3306.
    ''' Unknown keys are ignored, and a pair whose value itself contains '=' is skipped because it
    ''' splits into more than two parts.
    ''' </summary>
    Private Sub ExtraerValores()
        ' 1. Obtén la cadena de conexión
        Dim connectionString As String = txtCadenaConexion.Text

        ' 2. Separa por punto y coma
        Dim partes As String() = connectionString.Split(";"c)

        For Each parte In partes
            ' Omitir líneas vacías
            If parte.Trim() = "" Then Continue For

            ' Separar por igual (valor = ...)
            Dim keyValue = parte.Split("="c)
            ' A part with no '=' also lands here and is skipped, so the box keeps its previous
            ' text.
            If keyValue.Length <> 2 Then Continue For

            Dim clave As String = keyValue(0).Trim().ToLower()
            Dim valor As String = keyValue(1).Trim()

            ' 3. Asignar los valores a cada TextBox según la clave
            Select Case clave
                Case "server"
                    txtServidor.Text = valor
                Case "database"
                    txtBaseDatos.Text = valor
                Case "uid"
                    txtUsuario.Text = valor
                Case "pwd"
                    txtPassware.Text = valor
                Case "port"
                    txtPuerto.Text = valor
            End Select
        Next
    End Sub

    Private Sub ValidarCampos()
        ' Validar campos antes de continuar
        If String.IsNullOrWhiteSpace(txtServidor.Text) OrElse
       String.IsNullOrWhiteSpace(txtUsuario.Text) OrElse
       String.IsNullOrWhiteSpace(txtPassware.Text) OrElse
       String.IsNullOrWhiteSpace(txtBaseDatos.Text) OrElse
       String.IsNullOrWhiteSpace(txtPuerto.Text) Then

            MessageBox.Show("Por favor, complete todos los campos.",
                        "Campos vacíos",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
            Return
        End If

    End Sub

    Private Sub btnRutaBD_Click(sender As Object, e As EventArgs) Handles btnRutaBD.Click

    End Sub
    Private Sub btnRutaXML_Click(sender As Object, e As EventArgs) Handles btnRutaXML.Click
        Try

            ' The dialog is never disposed here; when it is cancelled, the current folder text is
            ' left unchanged.
            Dim fdb As New FolderBrowserDialog
            If fdb.ShowDialog() = DialogResult.OK Then
                txtFolderXmls.Text = fdb.SelectedPath
                ' Makes sure the stored folder always ends with a backslash before it is saved.
                If Not txtFolderXmls.Text.EndsWith("\") Then txtFolderXmls.Text &= "\"
            End If

        Catch ex As Exception
            ' Rethrows with Throw alone, which keeps the original stack trace.
            Throw
        End Try
    End Sub

End Class
