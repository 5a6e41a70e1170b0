''' <summary>
''' Plain record pairing an integer Id with a Nombre String, without logic.
''' </summary>
Public Class clsMeseros
    Public Property Id As Integer
    Public Property Nombre As String
End Class
