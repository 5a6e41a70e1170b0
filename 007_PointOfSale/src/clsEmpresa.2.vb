''' <summary>
''' Holds the issuing company's data as public fields: identity, an address split into id and name
''' pairs per level, contact details, host connection values, and the Terminal, CasaMatriz, Cedula
''' and CodigoPais values that VerificarVareables requires to be non-blank.
''' </summary>
Public Class clsEmpresa

    Public Id As Integer
    Public Cedula As String
    Public Terminal As String
    Public RazonSocial As String
    Public NombreComercial As String
    Public ProvinciaId As String
    Public ProvinciaNombre As String
    Public CantonId As String
    Public CantonNombre As String
    Public DistritoId As String
    Public DistritoNombre As String
    Public BarrioId As String
    Public BarrioNombre As String
    Public OtrasSenas As String
    Public Email As String
    Public Telefono As String

    Public TipoContribuyente As String
    Public HostServer As String
    Public HostPort As String
    Public HostUser As String
    Public HostPass As String
    Public CasaMatriz As String
    public CodigoPais As string
    Public HostCorreoXml as string


End Class
