Imports MySql.Data.MySqlClient
''' <summary>
''' Public fields hold one client's data, while SentenciasSQL, Parametros and DtTable are private
''' working members.
''' </summary>
Public Class clsCliente

    Public Id As Integer
    Public Codigo As String
    Public TipoIdentificacion As String
    Public Identificacion As String
    Public Comercial As String
    Public Nombre As String
    Public Telefono As String
    Public Telefono2 As String
    Public Email As String
    Public NombreContacto As String

    Public Status As Integer
    Private SentenciasSQL As String
    ''' <summary>
    ''' Created per instance, so each clsCliente starts with its own empty MySQL parameter list.
    ''' </summary>
    Private Parametros As New List(Of MySqlParameter)
    Dim DtTable As DataTable
End Class
