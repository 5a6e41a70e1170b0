Imports System.Net
Imports System.Text
Imports System.Collections.Specialized

''' <summary>
''' Pide el token de acceso al servicio de autenticacion de Hacienda (OAuth2, grant_type password)
''' en la direccion Hac.AccesToken con el client_id Hac.ApiClinteId, y lo deja en accessToken.
''' </summary>
Public Class TokenHacienda

    Public accessToken As String = ""

    Public Sub GetTokenHacienda(ByVal usuario As String, ByVal clave As String)
        accessToken = ""
        Dim datos As New NameValueCollection()
        datos.Add("grant_type", "password")
        datos.Add("client_id", VariablesClases.Hac.ApiClinteId.Trim)
        datos.Add("username", usuario)
        datos.Add("password", clave)

        Dim respuesta As String
        Using wc As New WebClient()
            Try
                respuesta = Encoding.UTF8.GetString(wc.UploadValues(VariablesClases.Hac.AccesToken.Trim, "POST", datos))
            Catch ex As WebException
                Dim detalle As String = ""
                If ex.Response IsNot Nothing Then
                    Using sr As New IO.StreamReader(ex.Response.GetResponseStream())
                        detalle = sr.ReadToEnd()
                    End Using
                End If
                Throw New Exception("Hacienda no entregó el token: " & ex.Message & " " & detalle, ex)
            End Try
        End Using

        Dim json As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(respuesta)
        accessToken = CStr(json("access_token"))
    End Sub

End Class
