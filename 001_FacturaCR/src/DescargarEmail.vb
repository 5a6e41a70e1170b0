Imports System.Linq
Imports System.IO
Imports System.Data
Imports MySql.Data.MySqlClient
Imports OpenPop
Imports OpenPop.Mime
Public Class DescargarEmail
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Dim username As String
    Dim password As String
    Dim port As Integer = 995
    Dim hostname As String = "pop.gmail.com"
    Dim useSsl As Boolean = True


    Private Sub DescargarEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nmenuitem As Integer
        nmenuitem = GetSystemMenu(CInt(Me.Handle), 0)
        ' Win32 flag &H400 makes RemoveMenu pick the item by position, so this removes the item at
        ' zero-based index 1 of the window's system menu.
        RemoveMenu(nmenuitem, 1, &H400)
        ' Pre-fills the login fields. The connection below reads only the text boxes, so the user
        ' can edit these values before connecting.
        txtUsuario.Text = VariablesClases.Hac.CorreoElectronicoRecepcion.Trim
        txtContracena.Text = VariablesClases.Hac.ClaveCorreo.Trim
    End Sub

    Private Sub cmdMessage_Click(sender As Object, e As EventArgs) Handles cmdMessage.Click
        Dim pop3Client As Pop3.Pop3Client = Nothing

        Try
            pop3Client = New Pop3.Pop3Client()
            ' Server, port and SSL come from the form controls. A non-numeric port makes
            ' Integer.Parse throw, which lands in the Catch below.
            pop3Client.Connect(txtServidor.Text, Integer.Parse(txtPuerto.Text), ChecSsl.Checked)
            pop3Client.Authenticate(txtUsuario.Text, txtContracena.Text)
            Dim messageCount As Integer = pop3Client.GetMessageCount()
            Label5.Text = "Total Emails : " & messageCount.ToString()


            Dim datomensaje As New DataTable
            datomensaje.Columns.Add("Número")
            datomensaje.Columns.Add("Enviado Por")
            datomensaje.Columns.Add("Motivo")
            datomensaje.Columns.Add("Fecha Sent")
            datomensaje.Columns.Add("Recibido")
            datomensaje.Columns.Add("Attachcount")
            Dim cont = 0
            ' POP3 message numbers run from 1 to the count, so stepping down lists the
            ' highest-numbered messages first.
            For i As Integer = messageCount To 1 Step -1
                Dim message As OpenPop.Mime.Message = pop3Client.GetMessage(i)
                datomensaje.Rows.Add()
                ' Rows.Add() appends an empty row, and each assignment fills that last row.
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Número") = i
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Enviado Por") = message.Headers.From.Address
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Motivo") = message.Headers.Subject
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Fecha Sent") = message.Headers.DateSent
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Recibido") = message.Headers.Date
                datomensaje.Rows(datomensaje.Rows.Count - 1).Item("Attachcount") = message.FindAllAttachments().Count
                For Each Attach In message.FindAllAttachments()
                    Dim fileName = Path.GetFileName(Attach.FileName)
                    Dim contentType As System.Net.Mime.ContentType = Attach.ContentType
                    Dim contentID As String = Attach.ContentId
                    ' Each attachment is saved in the Email folder under the startup path.
                    ' Path.GetFileName keeps only the name part. Attachments sharing a name
                    ' overwrite one another. Any write failure aborts the whole listing through
                    ' the Catch.
                    File.WriteAllBytes(Application.StartupPath & "\Email\" & fileName, Attach.Body)
                Next
                cont += 1
                ' This caps the download at 550 messages. With 600 messages, numbers 600 down to
                ' 51 are read.
                If cont = 550 Then Exit For

            Next
            ' The grid is bound only after every message has been read, so a failure midway shows
            ' nothing.
            gvMail.DataSource = datomensaje
        Catch ex As Exception
            LblErrorMS.Visible = True
            LblErrorMS.Text = "Error 0 al conectar con Pop3Client acceso a Abiertos " & ex.Message
            ' The error path disposes the client and returns, so it skips both the grid formatting
            ' and Disconnect.
            If pop3Client IsNot Nothing Then pop3Client.Dispose()
            Exit Sub
        End Try

        With gvMail
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Column indexes follow the order the six columns were added above.
            .Columns(0).Width = 50
            .Columns(1).Width = 175
            .Columns(2).Width = 200
            .Columns(3).Width = 120
            .Columns(4).Width = 160
            .Columns(5).Width = 75
        End With
        ' The session is closed here only after a successful listing.
        pop3Client.Disconnect()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
