''' <summary>
''' Shows Variables.msjError (set by Funciones.VerificarConsecutivo) in a modal box.
''' </summary>
Public Class frmMessageBox

    Private Sub frmMessageBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMensaje.Text = msjError
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub
End Class
