' Emails a prepared document to its receptor. The three file paths under the Atv folder are built
' from the Email object filled by RevisarDocumentoSinEmailAlCliente, the files are sent as
' attachments over SMTP with the account from Hac, and the outcome is written back to
' FacturaElectronica.EnvioCorreo. It depends on CargarDatosHacienda for the sender address and
' password, and on RevisarDocumentoSinEmailAlCliente for Variables.ConsecutivoHacienda, which
' selects the row to update.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports FacturaCR.Form1
Imports System.Xml


Module EnviaCorreoElectronico


    ''' <summary>
    ''' Sends the signed XML, the Hacienda response and the PDF chosen by
    ''' RevisarDocumentoSinEmailAlCliente, then records the outcome in EnvioCorreo. The value is 3
    ''' when the mail is sent and 2 when sending fails or one of the three files is missing.
    ''' </summary>
    Public Sub EnviarCorreoCliente()
        ' Any TipoDocumento other than "1", "2" or "3" leaves NombreDocumento unchanged; it
        ' becomes the mail subject.
        If VariablesClases.Email.TipoDocumento = "1" Then

            VariablesClases.Email.NombreDocumento = "Factura electrónica"

        ElseIf VariablesClases.Email.TipoDocumento = "2" Then

            VariablesClases.Email.NombreDocumento = "Nota Debito electrónica"

        ElseIf VariablesClases.Email.TipoDocumento = "3" Then

            VariablesClases.Email.NombreDocumento = "Nota Credito electrónica"

        End If

        VariablesClases.Email.EmailDestino = VariablesClases.Email.CorreoReceptor.Trim
        VariablesClases.Email.EmailOrigen = VariablesClases.Hac.CorreoElectronicoRecepcion.Trim

        ' Path1 is the signed XML, Path2 the Hacienda response and Path3 the PDF; for a key ABC
        ' they end in Atv\ABC.xml, Atv\ABC_respuesta.xml and Atv\ABC.pdf.
        VariablesClases.Email.Path1 = Application.StartupPath & "\Atv"
        VariablesClases.Email.Path2 = Application.StartupPath & "\Atv"
        VariablesClases.Email.Path3 = Application.StartupPath & "\Atv"

        VariablesClases.Email.Path1 = VariablesClases.Email.Path1 & "\" & VariablesClases.Email.xmlFirmadoEnviar.Trim & ".xml"
        VariablesClases.Email.Path2 = VariablesClases.Email.Path2 & "\" & VariablesClases.Email.xmlRespuestaEnviar.Trim & ".xml"
        VariablesClases.Email.Path3 = VariablesClases.Email.Path3 & "\" & VariablesClases.Email.pdfarchivoEnviar.Trim & ".pdf"

        ' All three files are checked here, because the Attachment constructors open them before
        ' the Try.
        If File.Exists(VariablesClases.Email.Path2) AndAlso File.Exists(VariablesClases.Email.Path1) AndAlso File.Exists(VariablesClases.Email.Path3) Then

            VariablesClases.Email.CorreoEnviado = 3

            ' The arguments are sender, recipient, subject and body, so the emitter's trade name
            ' is the whole HTML body.
            Dim objetoCorreo = New System.Net.Mail.MailMessage(VariablesClases.Email.EmailOrigen, VariablesClases.Email.EmailDestino, VariablesClases.Email.NombreDocumento, VariablesClases.Email.NombreEmisor)

            objetoCorreo.Attachments.Add(New System.Net.Mail.Attachment(VariablesClases.Email.Path1))
            objetoCorreo.Attachments.Add(New System.Net.Mail.Attachment(VariablesClases.Email.Path2))
            objetoCorreo.Attachments.Add(New System.Net.Mail.Attachment(VariablesClases.Email.Path3))
            objetoCorreo.IsBodyHtml = True

            Dim MailClient As SmtpClient

            ' Port 587 with EnableSsl uses STARTTLS; the login is the sender address with the mail
            ' password from the Hacienda settings.
            MailClient = New System.Net.Mail.SmtpClient("smtp.gmail.com")

            MailClient.UseDefaultCredentials = False
            MailClient.Port = 587
            MailClient.Credentials = New System.Net.NetworkCredential(VariablesClases.Email.EmailOrigen, VariablesClases.Hac.ClaveCorreo)
            MailClient.EnableSsl = True

            Try
                MailClient.Send(objetoCorreo)
                MailClient.Dispose()
                objetoCorreo.Attachments.Dispose()

                Form1.lblMsgError.Text = "Se ha Enviado el Email"
                VariablesClases.Email.CorreoEnviado = 3
                Conectar()
                ' The row is chosen by Variables.ConsecutivoHacienda, so every row sharing that
                ' value is updated. CStr stores "3", which RevisarDocumentoSinEmailAlCliente no
                ' longer matches against "1".
                Dim CMD As MySqlCommand = New MySqlCommand("UPDATE FacturaElectronica SET EnvioCorreo=@EnvioCorreo WHERE ConsecutivoHacienda=@ConsecutivoHacienda", oConexion)
                CMD.Parameters.AddWithValue("@EnvioCorreo", CStr(VariablesClases.Email.CorreoEnviado))
                CMD.Parameters.AddWithValue("@ConsecutivoHacienda", Variables.ConsecutivoHacienda)

                CMD.ExecuteNonQuery()

                Desconectar()

            Catch ex As Exception
                ' A failed send still records 2, so RevisarDocumentoSinEmailAlCliente will not
                ' pick the row again; the attachments are disposed after the update, which closes
                ' the files.
                VariablesClases.Email.CorreoEnviado = 2
                Conectar()
                Dim CMD As MySqlCommand = New MySqlCommand("UPDATE FacturaElectronica SET EnvioCorreo=@EnvioCorreo WHERE ConsecutivoHacienda=@ConsecutivoHacienda", oConexion)
                CMD.Parameters.AddWithValue("@EnvioCorreo", CStr(VariablesClases.Email.CorreoEnviado))
                CMD.Parameters.AddWithValue("@ConsecutivoHacienda", Variables.ConsecutivoHacienda)

                CMD.ExecuteNonQuery()

                Desconectar()
                Form1.lblMsgError.Text = "Error: " & ex.Message
                MailClient.Dispose()
                objetoCorreo.Attachments.Dispose()
            End Try

        Else

            ' Missing files also store 2, taking the row out of the pending set without attempting
            ' a send.
            VariablesClases.Email.CorreoEnviado = 2
            Conectar()
            Dim CMD As MySqlCommand = New MySqlCommand("UPDATE FacturaElectronica SET EnvioCorreo=@EnvioCorreo WHERE ConsecutivoHacienda=@ConsecutivoHacienda", oConexion)
            CMD.Parameters.AddWithValue("@EnvioCorreo", CStr(VariablesClases.Email.CorreoEnviado))
            CMD.Parameters.AddWithValue("@ConsecutivoHacienda", Variables.ConsecutivoHacienda)

            CMD.ExecuteNonQuery()
            Desconectar()

        End If



    End Sub


End Module
