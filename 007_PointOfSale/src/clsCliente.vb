''' <summary>
''' Holds one record as mutable auto-properties, with no constructor, validation or behavior, so any
''' value is stored and read back unchanged. Every member except Id, CreditoMaximo and Exoneracion
''' is a String, including Precio and Plazo. Unset strings stay Nothing, Id and CreditoMaximo start
''' at 0, and Exoneracion starts at False.
''' </summary>
Public Class clsCliente

    Public Property Id As Integer
    Public Property NombreComercial As String
    Public Property Representante As String
    Public Property Cedula As String
    Public Property TipoCedula As String
    Public Property Telefono As String
    Public Property CorreoElectronico As String
    Public Property MedioPago As String
    Public Property Condicion As String
    Public Property Precio As String
    Public Property Plazo As String
    Public Property CreditoMaximo As Double
    Public Property Direccion As String
    Public Property Exoneracion As Boolean
    Public Property TipoDocumentoEX As String
    Public Property NumeroDocumentoEX As String
    Public Property Articulo As String
    Public Property Inciso As String
    Public Property CodigoInstitucion As String
    Public Property FechaEmisionEX As String
    Public Property TarifaExonerada As String
    Public Property TipoExoneracion As String
    Public Property CodigoActividad As String
End Class
