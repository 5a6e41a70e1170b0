''' <summary>
''' Plain record of auto-implemented properties with no logic: Precio1 to Precio3 and Pvp are stored
''' as assigned and never derived here from Costo, Utilidad1 to Utilidad3 or Tarifa, and nothing
''' checks Existencia against Minimo or Maximo. Quantities and amounts are Doubles, so they can hold
''' fractions, Codigo is a String, and Estado and Factsinexistencia are Integers.
''' </summary>
Public Class clsProducto
    Public Property Codigo As String
    Public Property Detalle As String
    Public Property Cabys As String
    Public Property Costo As Double
    Public Property Utilidad1 As Double
    Public Property Utilidad2 As Double
    Public Property Utilidad3 As Double
    Public Property Tarifa As Double
    Public Property Precio1 As Double
    Public Property Precio2 As Double
    Public Property Precio3 As Double
    Public Property Pvp As Double
    Public Property Existencia As Double
    Public Property Minimo As Double
    Public Property Maximo As Double
    Public Property Descuento As Double
    Public Property Estado As Integer
    Public Property Factsinexistencia As Integer
    Public Property UnidadMedida As String
    Public Property CodigoTarifa As String
    Public Property CodigoImpuesto As String
    Public Property CodigoPs As String
    Public Property IdProveedor As Integer
    Public Property IdCategoria As Integer
    Public Property Peso As Double
    Public Property Foto As String
    Public Property RegistroMedicamento As String
    Public Property FormaFarmaceutica As String
End Class
