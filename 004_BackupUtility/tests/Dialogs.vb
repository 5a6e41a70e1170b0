' Test helper: answers the message boxes that the forms open, so a test can run a form's own code unattended.
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Textos As New List(Of String)
    Private ReadOnly reloj As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Cerrar
        reloj.Start()
    End Sub

    Private Sub Cerrar(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Textos.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
                f.DialogResult = DialogResult.Yes
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
