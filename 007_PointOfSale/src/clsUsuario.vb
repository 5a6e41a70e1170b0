''' <summary>
''' Holds one user record: a Codigo integer, the Nombre, Tipo and Clave strings, and twelve Boolean
''' flags. The flags are named after areas such as Facturacion, Compras, Inventario, the accounts
''' areas and three report kinds. It has no logic.
''' </summary>
Public Class clsUsuario
    Public Property Codigo As Integer
    Public Property Nombre As String
    Public Property Tipo As String
    Public Property Clave As String
    Public Property Parametros As Boolean
    Public Property Facturacion As Boolean
    Public Property Compras As Boolean
    Public Property Inventario As Boolean
    Public Property Clientes As Boolean
    Public Property Proveedores As Boolean
    Public Property Estimados As Boolean
    Public Property CuentasXcobrar As Boolean
    Public Property CuentasXpagar As Boolean
    Public Property ReportesCompras As Boolean
    Public Property ReportesInventario As Boolean
    Public Property ReportesVentas As Boolean

End Class
