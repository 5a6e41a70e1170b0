' Stand-in for LibPrintTicket (Ticket), a receipt-printing library that no registry serves here.
' Only what the cash opening and closing screens call: New, AddHeaderLine, AddSubHeaderLine,
' AddTotal(name, value) and PrintTicket(printerName). The slip is laid out in a fixed-width font,
' one receipt column wide, and printed on the named printer with System.Drawing.Printing.
Imports System.Drawing.Printing

Namespace LibPrintTicket

    Public Class Ticket
        ' Characters per line of an 80 mm receipt in the font below.
        Private Const Ancho As Integer = 40

        Private ReadOnly Encabezados As New List(Of String)
        Private ReadOnly SubEncabezados As New List(Of String)
        Private ReadOnly Totales As New List(Of KeyValuePair(Of String, String))

        Private Lineas As List(Of String)
        Private Siguiente As Integer

        Public Sub AddHeaderLine(line As String)
            Encabezados.Add(line)
        End Sub

        Public Sub AddSubHeaderLine(line As String)
            SubEncabezados.Add(line)
        End Sub

        ''' <summary>One total line: the name on the left, the value right-aligned at the line's end.</summary>
        Public Sub AddTotal(name As String, price As String)
            Totales.Add(New KeyValuePair(Of String, String)(name, price))
        End Sub

        Public Sub PrintTicket(printerName As String)
            Lineas = ArmarLineas()
            Siguiente = 0
            Using documento As New PrintDocument
                documento.DocumentName = "Ticket"
                documento.PrinterSettings.PrinterName = printerName
                documento.PrintController = New StandardPrintController
                documento.DefaultPageSettings.Margins = New Margins(10, 10, 10, 10)
                AddHandler documento.PrintPage, AddressOf ImprimirPagina
                documento.Print()
            End Using
        End Sub

        ''' <summary>Header and sub-header lines centred, a blank line after each block, then the totals.</summary>
        Private Function ArmarLineas() As List(Of String)
            Dim resultado As New List(Of String)
            For Each linea In Encabezados
                resultado.Add(Centrar(linea))
            Next
            If Encabezados.Count > 0 Then resultado.Add("")
            For Each linea In SubEncabezados
                resultado.Add(Centrar(linea))
            Next
            If SubEncabezados.Count > 0 Then resultado.Add("")
            For Each total In Totales
                Dim nombre As String = If(total.Key, "")
                Dim valor As String = If(total.Value, "")
                resultado.Add(nombre & " " & valor.PadLeft(Math.Max(0, Ancho - nombre.Length - 1)))
            Next
            Return resultado
        End Function

        Private Shared Function Centrar(texto As String) As String
            texto = If(texto, "")
            If texto.Length >= Ancho Then Return texto
            Return texto.PadLeft(texto.Length + (Ancho - texto.Length) \ 2)
        End Function

        Private Sub ImprimirPagina(sender As Object, e As PrintPageEventArgs)
            Using fuente As New Font(FontFamily.GenericMonospace, 8)
                Dim alto As Single = fuente.GetHeight(e.Graphics)
                Dim y As Single = e.MarginBounds.Top
                ' Lines that do not fit go on to the next page.
                Do While Siguiente < Lineas.Count AndAlso y + alto <= e.MarginBounds.Bottom
                    e.Graphics.DrawString(Lineas(Siguiente), fuente, Brushes.Black, e.MarginBounds.Left, y)
                    y += alto
                    Siguiente += 1
                Loop
            End Using
            e.HasMorePages = Siguiente < Lineas.Count
        End Sub
    End Class

End Namespace
