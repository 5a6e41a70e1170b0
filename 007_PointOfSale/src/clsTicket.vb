''' <summary>
''' Holds an integer Id plus seven Encabezado, five Pie and one Medida String; each is a separate
''' property rather than a collection, so adding another means declaring another property.
''' </summary>
Public Class clsTicket
    Public Property Id As Integer
    Public Property Encabezado1 As String
    Public Property Encabezado2 As String
    Public Property Encabezado3 As String
    Public Property Encabezado4 As String
    Public Property Encabezado5 As String
    Public Property Encabezado6 As String
    Public Property Encabezado7 As String
    Public Property Pie1 As String
    Public Property Pie2 As String
    Public Property Pie3 As String
    Public Property Pie4 As String
    Public Property Pie5 As String
    Public Property Medida As String
End Class
