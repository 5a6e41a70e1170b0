Public Class frmRespaldoDatos
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmRespaldoDatos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu, RetVal2 As Integer
        ' A bRevert of 0 returns the menu for editing instead of resetting it.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' Flag 1024 selects by position, so this removes the second system-menu item, whichever it
        ' is.
        RetVal2 = RemoveMenu(hMenu, 1, 1024)
    End Sub

    Private Sub btnbackup_Click(sender As Object, e As EventArgs) Handles btnbackup.Click

    End Sub

    Private Sub btnrestore_Click(sender As Object, e As EventArgs) Handles btnrestore.Click

    End Sub
End Class
