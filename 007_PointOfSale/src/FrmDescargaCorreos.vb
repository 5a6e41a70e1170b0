' Downloads mail from a POP3 mailbox for the current terminal, lists the messages in a grid and
' saves their attachments under an Email folder inside Variables.FolderSalida. On load the form
' fills the mailbox user and password from the Hacienda row with Id 1. Clicking cmdMessage
' connects, authenticates and reads messages from the highest number downward, then binds and
' formats the grid and calls BorrarArchivos to delete files in that folder whose extension is
' neither .xml nor .pdf. The shared Ruta field links these steps: cmdMessage sets it before
' RutaAdjunto reads it, and BorrarArchivos sets it again.
Imports OpenPop.Pop3
Imports System.IO
Imports System.Net.Mime
Public Class frmDescargaCorreos
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmDescargaCorreos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer
        Dim lRetValue As Integer

        ' Passing 0 as bRevert returns the form's current system menu, so the item can be removed
        ' from it instead of the menu being reset to its default.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' &H0 is MF_BYCOMMAND, so this removes the Close item (SC_CLOSE, &HF060) of the window's
        ' system menu by command id.
        lRetValue = RemoveMenu(hMenu, &HF060, &H0)
        CentrarPictureBox()
        lblIdCaja.Text = VariablesClases.Terminal.Id
        lblNombreCaja.Text = VariablesClases.Terminal.Nombre
        CargarDatos()
    End Sub

    Private Sub CentrarPictureBox()
        ' The / operator yields a Double that is rounded back to Integer, e.g. client width 800
        ' and picture width 101 give 349.5, stored as 350.
        pictloading.Left = (Me.ClientSize.Width - pictloading.Width) / 2
        pictloading.Top = (Me.ClientSize.Height - pictloading.Height) / 2
    End Sub

    Private Sub CargarDatos()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Conectar()
        ' Only the first row read is used; if the query returns no rows, both text boxes keep
        ' their designer values.
        dr = buscar("Hacienda", "*", "where Id=?", "1")
        If hayDatos(dr) Then
            dr.Read()
            txtUsuario.Text = dr("CorreoElectronicoRecepcion").ToString
            txtContracena.Text = dr("ClaveCorreo").ToString

        End If

        Desconectar()

    End Sub

    ''' <summary>
    ''' The widths are set by index and follow the order of the columns added in cmdMessage_Click
    ''' (Número through Attachcount), so the grid must already be bound to that six-column table or
    ''' Columns(n) is out of range.
    ''' </summary>
    Private Sub FormatoGrilla()

        With gvMail
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).Width = 50
            .Columns(1).Width = 200
            .Columns(2).Width = 200
            .Columns(3).Width = 120
            .Columns(4).Width = 200
            .Columns(5).Width = 75

        End With

    End Sub
    ''' <summary>
    ''' Set by cmdMessage_Click with a trailing backslash and by BorrarArchivos without one;
    ''' RutaAdjunto uses whichever value was set last.
    ''' </summary>
    Dim Ruta As String


    Sub BorrarArchivos()
        Dim CarpetaEntrada As String
        CarpetaEntrada = Variables.FolderSalida

        ' Recomputed here so the cleanup runs against the same Email folder the download wrote to,
        ' even on its error path.
        Ruta = System.IO.Path.Combine(CarpetaEntrada, "Email")

        Try
            Dim NombreArchivo As String
            Dim NombreExt As String

            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Ruta, FileIO.SearchOption.SearchAllSubDirectories)

                Dim fileInfo As IO.FileInfo = New IO.FileInfo(foundFile)
                NombreArchivo = fileInfo.Name
                NombreExt = fileInfo.Extension


                ' The comparison ignores case, so .xml and .pdf extensions are kept in any case.
                If Not String.Equals(NombreExt, ".xml", StringComparison.OrdinalIgnoreCase) And Not String.Equals(NombreExt, ".pdf", StringComparison.OrdinalIgnoreCase) Then

                    Dim file As String = Ruta + "\" + NombreArchivo.Trim

                    If System.IO.File.Exists(file) = True Then
                        System.IO.File.Delete(file)

                    End If
                End If

            Next
            LblErrorMS.Text = "Se realizó la operación con exito: "
        Catch ex As Exception
            MsgBox("No se realizó la operación por: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the full path for an attachment inside Ruta, or Nothing when none can be formed.
    ''' Example: with Ruta "C:\Out\Email\" and nombre "..\a.pdf", GetFileName keeps "a.pdf" and the
    ''' result is "C:\Out\Email\a.pdf".
    ''' </summary>
    Private Function RutaAdjunto(ByVal nombre As String) As String
        Dim baseCompleta As String = Path.GetFullPath(Me.Ruta)
        Dim destino As String = Path.GetFullPath(Path.Combine(baseCompleta, Path.GetFileName(nombre)))
        ' The length check rejects names that reduce to nothing: an empty file name combines to
        ' the base folder itself, whose length equals baseCompleta, so Nothing is returned.
        If Not destino.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase) OrElse destino.Length <= baseCompleta.Length Then
            Return Nothing
        End If
        Return destino
    End Function

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each blocking POP3 call runs through Task.Run, and the Await continuations resume on the UI
    ''' thread, so the labels and grid can be updated directly between calls.
    ''' </summary>
    Private Async Sub cmdMessage_Click(sender As Object, e As EventArgs) Handles cmdMessage.Click

        Dim pop3Client As Pop3Client
        Dim CarpetaEntrada As String

        CarpetaEntrada = Variables.FolderSalida

        Ruta = System.IO.Path.Combine(CarpetaEntrada, "Email\")

        pictloading.Visible = True
        pop3Client = Nothing

        Try

            pop3Client = New Pop3Client
            Dim servidor As String = txtServidor.Text.Trim
            ' Integer.Parse throws on an empty or non-numeric port; the Catch below then reports
            ' it with the same credentials message.
            Dim puerto As Integer = Integer.Parse(txtPuerto.Text.Trim)
            Dim usaSsl As Boolean = ChecSsl.Checked
            Dim usuario As String = txtUsuario.Text.Trim
            Dim clave As String = txtContracena.Text.Trim
            Await Task.Run(Sub() pop3Client.Connect(servidor, puerto, usaSsl))
            Await Task.Run(Sub() pop3Client.Authenticate(usuario, clave))

        Catch ex As Exception
            pictloading.Visible = False
            LblErrorMS.Visible = True
            LblErrorMS.Text = "Las credenciales no son correctas = " & ex.Message
            ' Any failure in connecting or authenticating ends the handler here, so the listing
            ' below only runs on an authenticated client.
            If pop3Client IsNot Nothing Then pop3Client.Disconnect()
            Exit Sub
        End Try

        Dim CountEmail As Integer
        'get count of all emails in the inbox 
        Dim emailItems As System.Data.DataTable = Nothing
        Try
            CountEmail = Await Task.Run(Function() pop3Client.GetMessageCount())
            Label5.Text = "Total Emails : " & CountEmail.ToString


            emailItems = New System.Data.DataTable
            emailItems.Columns.Add("Número")
            emailItems.Columns.Add("Enviado Por")
            emailItems.Columns.Add("Motivo")
            emailItems.Columns.Add("Fecha Sent")
            emailItems.Columns.Add("Recibido")
            emailItems.Columns.Add("Attachcount")

            Dim intCount As Integer
            intCount = 0
            Dim message As OpenPop.Mime.Message
            ' Messages are numbered 1 to CountEmail and read from the highest down, at most 550
            ' per click. Example: with 600 messages, numbers 600 down to 51 are read and the loop
            ' exits with CountEmail at 50.
            While CountEmail >= 1

                message = Await Task.Run(Function() pop3Client.GetMessage(CountEmail))

                emailItems.Rows.Add()
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Número") = CountEmail
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Enviado Por") = message.Headers.From.Address
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Motivo") = message.Headers.Subject
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Fecha Sent") = message.Headers.DateSent
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Recibido") = message.Headers.Date
                emailItems.Rows(emailItems.Rows.Count - 1).Item("Attachcount") = message.FindAllAttachments.Count

                For Each att As OpenPop.Mime.MessagePart In message.FindAllAttachments
                    Dim filename = att.FileName
                    Dim ct = att.ContentType
                    Dim contentId = att.ContentId
                    ' Attachments with the same file name write to the same path, so a later one
                    ' replaces an earlier file; an attachment with no usable name is not saved.
                    Dim destino As String = RutaAdjunto(filename)
                    If destino IsNot Nothing Then
                        Await Task.Run(Sub() File.WriteAllBytes(destino, att.Body))
                    End If
                Next


                intCount = intCount + 1

                CountEmail = CountEmail - 1
                If intCount = 550 Then
                    Exit While
                End If

            End While

            Me.gvMail.DataSource = emailItems

        Catch ex As Exception
            ' A failure partway through still shows the rows read so far, and the non-.xml/.pdf
            ' files written before the error are deleted.
            pictloading.Visible = False
            If emailItems IsNot Nothing Then
                Me.gvMail.DataSource = emailItems
                FormatoGrilla()
            End If
            BorrarArchivos()
            LblErrorMS.Visible = True
            LblErrorMS.Text = "Error 0 al conectar con Pop3Client acceso a Abiertos = " & ex.Message
            If pop3Client IsNot Nothing Then pop3Client.Disconnect()
            Exit Sub

        End Try

        ' The client is disposed only on the success path; the error paths above only disconnect
        ' it.
        If pop3Client IsNot Nothing Then
            pop3Client.Disconnect()
            pop3Client.Dispose()
        End If

        pictloading.Visible = False
        FormatoGrilla()
        ' Cleanup runs after the grid is bound, so the listing is shown even if deleting files
        ' fails and shows a message box.
        BorrarArchivos()

    End Sub
End Class
