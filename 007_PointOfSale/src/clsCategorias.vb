''' <summary>
''' Categoria de productos (tabla Categorias).
''' </summary>
Public Class clsCategorias
    Public Property Id As Integer
    Public Property Nombre As String
End Class
