''' <summary>
''' Plain data holder with no constructor, validation or methods: Id is an Integer auto-property and
''' every other member is a String auto-property, so an unset instance has Id 0 and all text
''' Nothing. Code and name pairs such as CodigoProvincia and Provincia, CodigoCanton and Canton, or
''' CodigoPais and Pais are separate, unlinked properties, and nothing in the class keeps them
''' consistent with each other. Values are accepted exactly as assigned, with no trimming or format
''' checks.
''' </summary>
Public Class clsEmpresa

    Public Property Id As Integer
    Public Property NombreComercial As String
    Public Property Representante As String
    Public Property Cedula As String
    Public Property TipoCedula As String
    Public Property Direccion1 As String
    Public Property Direccion2 As String
    Public Property Telefono As String
    Public Property Celular As String
    Public Property Fax As String
    Public Property CorreoElectronico As String
    Public Property Web As String
    Public Property RegistroTributario As String
    Public Property CodigoBarrio As String
    Public Property Barrio As String
    Public Property Distrito As String
    Public Property CodigoDistrito As String
    Public Property CodigoCanton As String
    Public Property Canton As String
    Public Property CodigoProvincia As String
    Public Property Provincia As String
    Public Property CodigoPais As String
    Public Property Pais As String
    Public Property CodigoPostal As String
    Public Property CasaMatriz As String
    Public Property Terminal As String
    Public Property CodigoActividad As String
    Public Property ProveedorSistemas As String

End Class
