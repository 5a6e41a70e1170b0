Imports MySql.Data.MySqlClient
''' <summary>
''' Muestra y guarda la fila Hacienda (Id = 1): correo de recepción, certificado, usuario y URLs del
''' API que CargarDatosHacienda lee.
''' </summary>
Public Class DatosAPI

    ''' <summary>
    ''' Fills the fields as soon as the form opens, using the Id already in txtCodigo, so the user
    ''' edits the stored values instead of blanks.
    ''' </summary>
    Private Sub DatosAPI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarDatos()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Actualizar saves and then reloads the form itself, so the button needs nothing else.
        Actualizar()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes all thirteen editable columns of the row whose Id is in txtCodigo in a single UPDATE,
    ''' refreshes Hac with CargarDatosHacienda, and finally reloads the form from the table.
    ''' </summary>
    Private Sub Actualizar()

        Try
            Conectar()

            Dim query As String =
                "UPDATE Hacienda SET " &
                "CorreoElectronicoRecepcion=@CorreoElectronicoRecepcion, " &
                "ClaveCorreo=@ClaveCorreo, " &
                "FolderSalida=@FolderSalida, " &
                "CertificadoInstalado=@CertificadoInstalado, " &
                "CertificadoP12=@CertificadoP12, " &
                "Pin=@Pin, " &
                "Usuario=@Usuario, " &
                "ClaveUsuario=@ClaveUsuario, " &
                "UrlApiRecepcion=@UrlApiRecepcion, " &
                "UrlAccesToken=@UrlAccesToken, " &
                "ApiClienteId=@ApiClienteId, " &
                "Version=@Version, " &
                "EnvioXml=@EnvioXml " &
                "WHERE Id=@Id"
            ' Values come straight from the controls, as text, with no trimming or checks; an
            ' empty box stores an empty string, not NULL.
            Using cmdUpdateHacienda As New MySqlCommand(query, oConexion)

                cmdUpdateHacienda.Parameters.AddWithValue("@CorreoElectronicoRecepcion", txtCorreoRecepcion.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@ClaveCorreo", txtClaveCorreo.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@FolderSalida", txtFolderSalida.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@CertificadoInstalado", txtCertificadoInstalado.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@CertificadoP12", txtCertificadoP12.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@Pin", txtPin.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@Usuario", txtUsuario.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@ClaveUsuario", txtClaveUsuario.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@UrlApiRecepcion", txtUrlApiRecepcion.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@UrlAccesToken", txtUrlAccesToken.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@ApiClienteId", txtApiClienteId.Text)
                cmdUpdateHacienda.Parameters.AddWithValue("@Version", txtVersion.Text)
                ' AddWithValue sends the Boolean from the check box; CargarDatos reads it back
                ' with Convert.ToBoolean, so the stored value round-trips as checked or unchecked.
                cmdUpdateHacienda.Parameters.AddWithValue("@EnvioXml", chkEnvioXml.Checked)
                ' The Id is bound from the text box as a string, the same value CargarDatos uses
                ' to find the row.
                cmdUpdateHacienda.Parameters.AddWithValue("@Id", txtCodigo.Text)

                ' If no row has that Id, zero rows change and no exception is raised, so the
                ' success message below still appears.
                cmdUpdateHacienda.ExecuteNonQuery()
            End Using

            ' The connection is closed on this path inside the Try, so the Catch closes it on the
            ' error path.
            Desconectar()

            ' Hac queda con los datos nuevos para el resto del programa.
            CargarDatosHacienda()

            MsgBox("Actualización de registro exitosa !", MsgBoxStyle.Information)

        Catch ex As MySqlException
            ' Only MySqlException is caught here; any other exception leaves the click handler
            ' unhandled. If CargarDatosHacienda throws a MySqlException after the close above,
            ' Desconectar runs a second time.
            MsgBox("Error: " & ex.Message)
            Desconectar()
        End Try

        ' Runs after both success and failure, so the form always shows what the table holds;
        ' after a failed save the user's edits are replaced by the stored values.
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Reads the row by the Id in txtCodigo into a DataTable and copies each column to its control,
    ''' turning database NULLs into empty text.
    ''' </summary>
    Private Sub CargarDatos()

        Try
            Conectar()
            Dim str As String = "SELECT * FROM Hacienda WHERE Id = @Id"
            Dim cmdHacienda As New MySqlCommand(str, oConexion)
            ' Here the Id is typed VarChar explicitly; the comparison with the column happens on
            ' the server.
            cmdHacienda.Parameters.Add("@Id", MySqlDbType.VarChar).Value = txtCodigo.Text
            Dim ad As MySqlDataAdapter = New MySqlDataAdapter(cmdHacienda)
            Dim dt As DataTable = New DataTable
            ad.Fill(dt)

            ' Only the first returned row is used; any further rows with the same Id are ignored.
            If dt.Rows.Count > 0 Then

                Dim row As DataRow = dt.Rows(0)

                txtCorreoRecepcion.Text = If(IsDBNull(row("CorreoElectronicoRecepcion")), "", row("CorreoElectronicoRecepcion").ToString())
                txtClaveCorreo.Text = If(IsDBNull(row("ClaveCorreo")), "", row("ClaveCorreo").ToString())
                txtFolderSalida.Text = If(IsDBNull(row("FolderSalida")), "", row("FolderSalida").ToString())
                txtCertificadoInstalado.Text = If(IsDBNull(row("CertificadoInstalado")), "", row("CertificadoInstalado").ToString())
                txtCertificadoP12.Text = If(IsDBNull(row("CertificadoP12")), "", row("CertificadoP12").ToString())
                txtPin.Text = If(IsDBNull(row("Pin")), "", row("Pin").ToString())
                txtUsuario.Text = If(IsDBNull(row("Usuario")), "", row("Usuario").ToString())
                txtClaveUsuario.Text = If(IsDBNull(row("ClaveUsuario")), "", row("ClaveUsuario").ToString())
                txtUrlApiRecepcion.Text = If(IsDBNull(row("UrlApiRecepcion")), "", row("UrlApiRecepcion").ToString())
                txtUrlAccesToken.Text = If(IsDBNull(row("UrlAccesToken")), "", row("UrlAccesToken").ToString())
                txtApiClienteId.Text = If(IsDBNull(row("ApiClienteId")), "", row("ApiClienteId").ToString())
                txtVersion.Text = If(IsDBNull(row("Version")), "", row("Version").ToString())
                ' A NULL counts as unchecked; otherwise Convert.ToBoolean maps a stored 1 or 0 to
                ' True or False.
                chkEnvioXml.Checked = Not IsDBNull(row("EnvioXml")) AndAlso Convert.ToBoolean(row("EnvioXml"))

            Else
                ' With no matching row every control is cleared, so values from an earlier load
                ' never remain on screen looking like saved data.
                txtCorreoRecepcion.Clear()
                txtClaveCorreo.Clear()
                txtFolderSalida.Clear()
                txtCertificadoInstalado.Clear()
                txtCertificadoP12.Clear()
                txtPin.Clear()
                txtUsuario.Clear()
                txtClaveUsuario.Clear()
                txtUrlApiRecepcion.Clear()
                txtUrlAccesToken.Clear()
                txtApiClienteId.Clear()
                txtVersion.Clear()
                chkEnvioXml.Checked = False
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' The error is only shown; the controls keep whatever they held before the failure.
            MessageBox.Show(ex.Message)
        Finally
            ' Finally closes the connection whether the query succeeded, found nothing or failed.
            Desconectar()
        End Try

    End Sub

End Class
