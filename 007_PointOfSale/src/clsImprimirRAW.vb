Imports System.IO
Imports System.Text

''' <summary>
''' Tiquete en texto plano de ancho fijo. CreaTicket arma las lineas (texto centrado o a la izquierda,
''' encabezado de columnas, articulos y totales) y las guarda en un archivo de texto.
''' </summary>
Public Class clsImprimirRAW

    Public Class CreaTicket
        ' Ancho del tiquete en caracteres.
        Friend Const MaxCaracteres As Integer = 40
        ' LineasGuion y EncabezadoVenta son Shared: escriben en el tiquete que se esta armando.
        Private Shared Lineas As New StringBuilder

        Public Sub New()
            Lineas = New StringBuilder
        End Sub

        Public Sub TextoCentro(ByVal Texto As String)
            Texto = Recortar(Texto)
            Lineas.AppendLine(Space((MaxCaracteres - Texto.Length) \ 2) & Texto)
        End Sub

        Public Sub TextoIzquierda(ByVal Texto As String)
            Lineas.AppendLine(Recortar(Texto))
        End Sub

        Public Shared Sub LineasGuion()
            Lineas.AppendLine(New String("-"c, MaxCaracteres))
        End Sub

        Public Shared Sub EncabezadoVenta()
            Lineas.AppendLine("Articulo".PadRight(14) & "Precio".PadLeft(9) & "Cant".PadLeft(6) & "Importe".PadLeft(11))
        End Sub

        Public Sub AgregaArticulo(ByVal Articulo As String, ByVal Precio As String, ByVal Cantidad As Double, ByVal Importe As String)
            Lineas.AppendLine(Recortar(Articulo, 14).PadRight(14) & Precio.PadLeft(9) & Cantidad.ToString().PadLeft(6) & Importe.PadLeft(11))
        End Sub

        Public Sub AgregaTotales(ByVal Texto As String, ByVal Total As Double)
            Dim Monto As String = Total.ToString("N2")
            Lineas.AppendLine(Recortar(Texto, MaxCaracteres - Monto.Length - 1).PadRight(MaxCaracteres - Monto.Length) & Monto)
        End Sub

        Public Sub GuardarTicketEnArchivo(ByVal Ruta As String)
            File.WriteAllText(Ruta, Lineas.ToString(), Encoding.UTF8)
        End Sub

        Private Shared Function Recortar(ByVal Texto As String, Optional ByVal Largo As Integer = MaxCaracteres) As String
            If Texto Is Nothing Then Return ""
            Return If(Texto.Length > Largo, Texto.Substring(0, Largo), Texto)
        End Function
    End Class

End Class
