Imports MySql.Data.MySqlClient
Public Class frmLoginAdministracion

    Private Sub frmLoginAdministracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        Conectar()

        ' The name comes from Usuario.Nombre and not from a box on this form, so only the password
        ' is typed here; Id is read but never used.
        Dim Cursor As MySqlDataReader = buscar("usuarios", "Id, Clave", "WHERE Nombre=?", New Object() {Usuario.Nombre})

        If hayDatos(Cursor) Then
            Cursor.Read()
            ' Both sides are upper-cased and only the typed text is trimmed, so stored "Abc"
            ' matches typed " abc ", but stored "Abc " would not.
            If UCase(Cursor("Clave").ToString()) = UCase(txtClave.Text.Trim()) Then
                With frmListaActividadEmisor
                    .MdiParent = Form1
                    .Show()
                    .BringToFront()
                End With

                ' The login form closes only once the admin list is shown inside Form1.
                Me.Close()
            Else
                MsgBox("Clave incorrecta!", vbExclamation)
            End If
        Else
            MsgBox("Usuario no encontrado!", vbExclamation)
        End If

        ' Every branch ends here, after its message box.
        Desconectar()

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
