' Test helper shared by the parts' test projects: answers the message boxes (Yes/OK) and file dialogs (with Archivo)
' so a test can run a form's own code unattended. It reaches into Mono's dialog forms by reflection.
Imports System.Reflection

Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Textos As New List(Of String)
    Public Archivo As String
    Private clicando As Boolean
    Private ReadOnly reloj As New Timer With {.Interval = 50}
    Private Const Privado = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Cerrar
        reloj.Start()
    End Sub

    Private Sub Cerrar(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Textos.Add(CStr(f.GetType().GetField("msgbox_text", Privado).GetValue(f)))
                f.DialogResult = DialogResult.Yes
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim dialogo = f.GetType().GetField("owner", Privado).GetValue(f)
                Dim tipo = GetType(FileDialog)
                CType(tipo.GetField("fileNameComboBox", Privado).GetValue(dialogo), ComboBox).Text = Archivo
                ' Clicked after this tick returns, once at a time: a message box that the click opens (the dialog
                ' refusing the name) is then answered by a later tick, and the next tick clicks again.
                Dim abrir = CType(tipo.GetField("openSaveButton", Privado).GetValue(dialogo), Button)
                If Not clicando Then
                    clicando = True
                    f.BeginInvoke(New Action(Sub()
                                                 abrir.PerformClick()
                                                 clicando = False
                                             End Sub))
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
