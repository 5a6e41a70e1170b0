''' <summary>
''' Calls EjecutaRevisarDocumentos as soon as the form is first shown.
''' </summary>
Public Class Form1

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        EjecutaRevisarDocumentos()
    End Sub

End Class
