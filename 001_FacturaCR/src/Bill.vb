''' <summary>
''' Holds the values of one bill as auto-implemented properties, with no constructor, methods or
''' validation, so other code sets and reads every value. Nothing here derives one property from
''' another, so totals, tax amounts and rates keep whatever callers assign. Until assigned, String
''' properties are Nothing, Double ones are 0, Boolean ones are False and Fecha is Date.MinValue.
''' </summary>
Public Class Bill
    ''' <summary>
    ''' Dia, Mes and Anno are separate strings, and the class neither checks them nor keeps them in
    ''' step with Fecha.
    ''' </summary>
    Public Property Dia As String
    Public Property Mes As String
    Public Property Anno As String
    Public Property NumeroCedula As String
    ''' <summary>
    ''' PrecioDolar is a String while TipoCambio is a Double, and nothing here converts between
    ''' them.
    ''' </summary>
    Public Property PrecioDolar As String
    Public Property Respuesta As Boolean
    Public Property IdFacturaElectronica As String
    Public Property file_path As String
    Public Property TipoDoc As String
    Public Property TipoDocIR As String
    Public Property NumeroFactura As String
    Public Property ClaveHacienda As String
    Public Property ConsecutivoHacienda As String
    Public Property NombreDocumento As String
    Public Property TipoVenta As String
    Public Property MedioPago As String
    Public Property CondicionVenta As String
    Public Property PlazoCredito As String
    Public Property TipoDocumento As String
    ''' <summary>
    ''' Fecha is typed Date, but FechaXML and FechaReferencia are plain strings, so their format
    ''' depends only on the code that fills them.
    ''' </summary>
    Public Property Fecha As Date
    Public Property FechaXML As String
    Public Property FechaReferencia As String
    Public Property Estado As String
    Public Property Condicion As String
    Public Property Plazo As String
    Public Property CodigoReferencia As String
    Public Property ClaveReferencia As String
    Public Property TipoCedula As String
    Public Property CodigoMoneda As String
    Public Property TipoCambio As Double
    Public Property NumeroIdentReceptor As String
    Public Property TipoIdentReceptor As String
    Public Property NombreReceptor As String
    Public Property NombreComercialReceptor As String
    Public Property TelefonoReceptor As String
    Public Property CorreoElectronicoReceptor As String
    Public Property CodigoActividadEmisor As String
    Public Property CodigoActividadReceptor As String
    Public Property CodigoDescuento As String
    Public Property NaturalezaDescuento As String

    ''' <summary>
    ''' Amounts are Double, so sums built from them carry binary floating-point rounding unless
    ''' callers round.
    ''' </summary>
    Public Property SubTotal As Double
    Public Property BaseImponible As Double
    Public Property MontoImpuesto As Double
    Public Property ImpuestoNeto As Double
    Public Property ImpuestoAsumidoEmisorFabrica As Double
    Public Property MontoTotalLinea As Double

    Public Property TotalServGravados As Double
    Public Property TotalServExentos As Double
    Public Property TotalServExonerado As Double
    Public Property TotalServNoSujeto As Double
    Public Property TotalMercanciasGravadas As Double
    Public Property TotalMercanciasExentas As Double
    Public Property TotalMercExonerada As Double
    Public Property TotalMercNoSujeta As Double


    ''' <summary>
    ''' These totals are independent fields, and nothing here makes them equal the sums of the
    ''' service and merchandise totals above.
    ''' </summary>
    Public Property TotalGravado As Double
    Public Property TotalExento As Double
    Public Property TotalExonerado As Double
    Public Property TotalNoSujeto As Double

    Public Property TotalVenta As Double
    Public Property TotalDescuentos As Double
    Public Property TotalVentaNeta As Double
    Public Property TotalImpuesto As Double
    Public Property TotalComprobante As Double
    Public Property MontoExoneracion As Double
    ''' <summary>
    ''' Exoneracion is a separate flag, and the fields after it are stored whatever its value.
    ''' </summary>
    Public Property Exoneracion As Boolean
    Public Property TipoDocumentoEX As String
    Public Property NumeroDocumentoEX As String
    Public Property Articulo As String
    Public Property Inciso As String
    Public Property CodigoInstitucion As String
    Public Property FechaEmisionEX As String
    Public Property TarifaExonerada As Double
    Public Property PorcentajeEX As Double

    Public Property CodigoTarifaIVA As String
    Public Property Impuesto1 As Double
    Public Property Impuesto2 As Double
    Public Property Impuesto3 As Double
    Public Property Impuesto8 As Double
    Public Property Impuesto10 As Double
    ''' <summary>
    ''' TablaFactura and TablaDetalle are plain strings that nothing inside this class reads.
    ''' </summary>
    Public Property TablaFactura As String
    Public Property TablaDetalle As String
End Class
