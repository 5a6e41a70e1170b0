''' <summary>
''' Documento de venta/compra: encabezado (VariablesClases.Factura) y linea de detalle (VariablesClases.Detalle).
''' </summary>
Public Class clsFactura
    ''' <summary>
    ''' Every member is a plain auto-property with no checks: numbers start at 0 and strings at
    ''' Nothing until something assigns them.
    ''' </summary>
    Public Property ActividadEmisor As String
    Public Property ActividadReceptor As String
    Public Property Cantidad As Double
    Public Property ClaveHacienda As String
    Public Property ClaveReferencia As String
    Public Property CodigoMoneda As String
    Public Property CodigoPago As String
    Public Property CodigoReferencia As String
    Public Property Condicion As String
    Public Property Consecutivo As String
    Public Property ConsecutivoHacienda As String
    Public Property Costo As Double
    Public Property Descuento As Double
    Public Property Detalle As String
    Public Property Estado As String
    ''' <summary>
    ''' Fecha, FechaXML and Hora are strings, so their format is whatever the caller writes; nothing
    ''' here parses or validates them.
    ''' </summary>
    Public Property Fecha As String
    Public Property FechaXML As String
    Public Property Hora As String
    Public Property Id As Integer
    Public Property IdCaja As Integer
    Public Property IdCajero As Integer
    Public Property IdCliente As Integer
    Public Property IdProducto As String
    Public Property IdProveedor As Integer
    Public Property Impuesto As Double
    Public Property ImpuestoServicio As Double
    Public Property MedioPago As String
    Public Property MontoDescuento As Double
    Public Property NombreComercial As String
    Public Property Nota As String
    Public Property Plazo As String
    Public Property Precio As Double
    ''' <summary>
    ''' Precio1 to Precio3 are separate values beside Precio. This class neither picks one of them
    ''' nor keeps them in step.
    ''' </summary>
    Public Property Precio1 As Double
    Public Property Precio2 As Double
    Public Property Precio3 As Double
    Public Property Signo As String
    ''' <summary>
    ''' SubTotal, the Total fields and TotalLinea are stored, not computed from Cantidad, Precio,
    ''' Descuento or Impuesto, so whoever fills the object must keep them consistent.
    ''' </summary>
    Public Property SubTotal As Double
    Public Property TipoDocumento As String
    Public Property TotalDescuento As Double
    Public Property TotalExento As Double
    Public Property TotalFactura As Double
    Public Property TotalGravado As Double
    Public Property TotalImpuesto As Double
    Public Property TotalLinea As Double
End Class
