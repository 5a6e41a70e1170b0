''' <summary>
''' Holds one application-wide slot per business object. Only Usuario is created up front; the
''' others stay Nothing until they are assigned, which is why VerificarVareables checks Empresa.
''' Detalle uses the clsFactura type, the same as Factura.
''' </summary>
Module VariablesClases
    Public Usuario As New clsUsuario
    Public Terminal As clsTerminales
    Public Cajero As clsCajeros
    Public Empresa As clsEmpresa
    Public Producto As clsProducto
    Public Cliente As clsCliente
    Public Factura As clsFactura
    Public Arqueo As clsAqueoCaja
    Public Proveedor As clsProveedor
    Public Categoria As clsCategorias
    Public Detalle As clsFactura
    Public Kardex As clsKardex
    Public Abono As clsAbonoFactura
    Public Ticket As clsTicket
    Public Mesa As clsMesas
    Public Mesero As clsMeseros
    Public Zona As clsZonas
    Public Comanda As clsComanda


End Module
