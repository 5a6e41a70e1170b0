''' <summary>
''' Plain record of an integer Id, a Nombre and an integer Estado.
''' </summary>
Public Class clsMesas
    Public Property Id As Integer
    Public Property Nombre As String
    Public Property Estado As Integer
End Class
