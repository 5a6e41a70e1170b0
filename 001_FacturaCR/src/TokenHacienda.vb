' TokenHacienda: pide el token de acceso (OAuth2, password) al servicio de Hacienda.
Public Class TokenHacienda
    Public accessToken As String = ""
    Public Sub GetTokenHacienda(ByVal usuario As String, ByVal clave As String)
        Throw New NotImplementedException()
    End Sub
End Class
