''' <summary>
''' Holds one record of plain properties with no validation; Cedula, Telefono and Plazo are Strings,
''' kept as assigned, while CreditoMaximo is the only Double.
''' </summary>
Public Class clsProveedor
    Public Property Id As Integer
    Public Property NombreComercial As String
    Public Property Representante As String
    Public Property Cedula As String
    Public Property TipoCedula As String
    Public Property Telefono As String
    Public Property CorreoElectronico As String
    Public Property MedioPago As String
    Public Property Condicion As String
    Public Property Plazo As String
    Public Property CreditoMaximo As Double
    Public Property Direccion As String
End Class
