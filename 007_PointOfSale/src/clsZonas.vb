''' <summary>
''' A plain data holder pairing an integer Id with a Nombre string.
''' </summary>
Public Class clsZonas
    Public Property Id As Integer
    Public Property Nombre As String
End Class
