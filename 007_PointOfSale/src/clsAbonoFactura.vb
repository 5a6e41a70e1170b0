''' <summary>
''' Holds one payment applied to an invoice as plain auto-properties: the invoice, customer and
''' supplier ids, register and cashier ids, the amounts, the payment method and a date kept as text.
''' </summary>
Public Class clsAbonoFactura
    Public Property Id As Integer
    Public Property IdFactura As Integer
    Public Property Fecha As String
    Public Property TipoDocumento As String
    Public Property IdCliente As Integer
    Public Property IdProveedor As Integer
    Public Property IdCaja As Integer
    Public Property IdCajero As Integer
    Public Property Abono As Double
    Public Property Saldo As Double
    Public Property MedioPago As String
    Public Property TotalPagado As Double
End Class
