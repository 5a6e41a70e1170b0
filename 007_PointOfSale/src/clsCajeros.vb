''' <summary>
''' Cajero de la sesion (tabla Cajeros).
''' </summary>
Public Class clsCajeros
    Public Property Id As Integer
    Public Property Nombre As String
    Public Property Cedula As String
    Public Property Telefono As String
End Class
