''' <summary>
''' Carries one cash-register session as plain auto-properties: opening and closing date, time and
''' cash, totals per payment method and sale type, and a status, with dates and times kept as
''' strings. Nothing here derives TotalCaja or Diferencia from the other amounts; every value is
''' just what a caller assigns.
''' </summary>
Public Class clsAqueoCaja
    Public Property Id As Integer
    Public Property FechaInicio As String
    Public Property HoraInicio As String
    Public Property IdCaja As Integer
    Public Property IdCajero As Integer
    Public Property EfectivoInicio As Double
    Public Property FechaCierre As String
    Public Property HoraCierre As String
    Public Property EfectivoCierre As Double
    Public Property EfectivoVenta As Double
    Public Property VentaTarjeta As Double
    Public Property PagosRecibidos As Double
    Public Property VentaContado As Double
    Public Property VentaCredito As Double
    Public Property NotaCredito As Double
    Public Property EstadoCaja As String
    Public Property TotalCaja As Double
    Public Property Cheque As Double
    Public Property Transferencia As Double
    Public Property RecaudadoTerceros As Double
    Public Property SINPE_MOVIL As Double
    Public Property PlataformaDigital As Double
    Public Property Diferencia As Double
End Class
