''' <summary>
''' Plain property record with no logic: Total is not computed from Cantidad, Costo or Venta, and
''' Fecha is a String, not a Date.
''' </summary>
Public Class clsKardex
    Public Property Id As Integer
    Public Property Fecha As String
    Public Property IdTransaccion As Integer
    Public Property IdFactura As Integer
    Public Property IdProducto As String
    Public Property Cantidad As Double
    Public Property Costo As Double
    Public Property Venta As Double
    Public Property Total As Double
    Public Property Nota As String
    Public Property TipoDoc As String
End Class
