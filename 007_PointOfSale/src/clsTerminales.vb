''' <summary>
''' Plain record of an integer Id and three unvalidated String properties.
''' </summary>
Public Class clsTerminales
    Public Property Id As Integer
    Public Property Nombre As String
    Public Property NombreEquipo As String
    Public Property ImpPtoVenta As String
End Class
