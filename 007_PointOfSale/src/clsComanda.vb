''' <summary>
''' Flat mutable record of auto-properties with no logic or checks. Fecha, IdProducto, Detalle and
''' Nota are Strings and the rest are Integer or Double, so a fresh instance reads as Nothing and
''' zeros.
''' </summary>
Public Class clsComanda

    Public Property Id As Integer
    Public Property Fecha As String
    Public Property IdMesa As Integer
    Public Property IdZona As Integer
    Public Property IdMesero As Integer
    Public Property Estado As Integer
    Public Property Total As Double
    Public Property IdTemp As Integer
    Public Property IdProducto As String
    Public Property Detalle As String
    Public Property Cantidad As Double
    Public Property Precio As Double
    Public Property Impuesto As Double
    Public Property Descuento As Double
    Public Property MontoDescuento As Double
    Public Property TotalLinea As Double
    Public Property Nota As String

End Class
