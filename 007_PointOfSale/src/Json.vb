Imports System.Net.Http
Imports Newtonsoft.Json

Module Json
    ''' <summary>
    ''' Plain data holder. Nested fields stay Nothing until assigned.
    ''' </summary>
    Public Class Documento
        Public Id As String
        Public IdCliente As String ' Código del cliente extraído del cliente en pedido de venta
        Public NombreCliente As String
        Public Email As String
        Public MedioPago As String
        Public Fecha As String
        Public Hora As String
        Public Condicion As String ' Contado/Crédito
        Public Estado As String ' Credito/Contado/CXCxPagar/Anulado
        Public IdCaja As String ' Código de la caja
        Public IdCajero As String ' Código del cajero
        Public SubTotal As Double
        Public DescTotal As Double
        Public Exento As Double
        Public Gravado As Double
        Public ImpVenta As Double
        Public Total As Double
        ' En Tiquetes el Codigo y Clave de referencia hacen las veces del Código de Pago (13)
        Public CodigoReferencia As String ' (12) Para Notas de Credito/Débito
        Public ClaveReferencia As String ' (21) Para Notas de Credito/Débito
        Public CodigoMoneda As String ' (18)
        Public CodigoPago As String ' 01 Efectivo, 02 Tarjeta, 03 Cheque
        Public Plazo As String ' (07) Plazo de pago, a 1, 8, 15 días... Plazo
        Public ImpServ As Double

        ''' <summary>
        ''' Detail lines are keyed by an integer. Dictionary.Add throws on a duplicate key.
        ''' </summary>
        Public DetalleServicio As Dictionary(Of Integer, FacturaDetalle)
        ''' <summary>
        ''' Electronic-invoice reference for the document. It is Nothing until set.
        ''' </summary>
        Public Electronica As Electronica

    End Class

    Public Class FacturaDetalle
        Public IdProducto As String
        Public Detalle As String
        Public Cantidad As Double
        Public Precio As Double
        Public Impuesto As Double
        Public Descuento As Double
        Public MontoDescuento As Double
        Public TotalLinea As Double
    End Class

    Public Class Electronica
        Public IdInterno As String
        ''' <summary>
        ''' Held as a String here, unlike the Integer TipoDoc in RevisorConsecutividad.
        ''' </summary>
        Public TipoDoc As String
    End Class
End Module
