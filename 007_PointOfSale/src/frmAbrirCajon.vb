' Records why a cash drawer was opened and prints a matching slip. On load it removes Close from
' the window's system menu and fills the reason list. Saving writes the timestamp, terminal id,
' cashier id and chosen reason to the AbrirCajon table through conexionDB, then prints a one-page
' slip on the terminal's point-of-sale printer.
Imports System.Drawing.Printing
Public Class frmAbrirCajon
    Protected WithEvents prinTicket As PrintDocument
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0

    Private Sub frmAbrirCajon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, False)
        Dim n As Integer = RemoveMenu(hMenu, &HF060, 0)
        cmbDetalle.Items.Clear()
        With cmbDetalle
            .Items.Add("CAMBIO DE MONEDA")
            .Items.Add("FACTURA MAL COBRADA")
            .Items.Add("VUELTO MAL EMITIDO")
            .Items.Add("OTROS")
        End With
        ' Preselecting the first entry makes CAMBIO DE MONEDA the starting reason, so the saved
        ' and printed text begins non-empty.
        cmbDetalle.SelectedIndex = 0
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' A sortable 24-hour text timestamp, so 2:05:07 pm becomes "14:05:07" in the time part.
        Dim f As String = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
        conexionDB.Conectar()
        ' The column list and the values that follow are paired by position, so their order must
        ' stay matched.
        conexionDB.agregar("AbrirCajon", "Fecha,IdCaja,IdCajero,Motivo", f, Terminal.Id, Cajero.Id, cmbDetalle.Text)
        conexionDB.Desconectar()
        ' The slip re-reads cmbDetalle.Text when the page is drawn, so it shows the same reason
        ' that was just stored.
        ImprimirTiquete()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub


    Private Sub prinTicket_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
     Handles prinTicket.PrintPage
        Dim MyPrintFont As System.Drawing.Font
        Dim MyPrintFontSmall As System.Drawing.Font

        ' Preparar
        MyPrintFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        MyPrintFontSmall = New System.Drawing.Font("Arial", 8, FontStyle.Bold)

        ' Impresion Encabezado

        e.Graphics.DrawString("EVBEVO", MyPrintFont, Brushes.Black, 0, 100)
        e.Graphics.DrawString("=============================", MyPrintFontSmall, Brushes.Black, 0, 120)
        e.Graphics.DrawString(cmbDetalle.Text, MyPrintFont, Brushes.Black, 0, 140)
        e.Graphics.DrawString("=============================", MyPrintFontSmall, Brushes.Black, 0, 160)
        e.Graphics.DrawString("ABRIR CAJON", MyPrintFontSmall, Brushes.Black, 0, 170)
        e.Graphics.DrawString(" ", MyPrintFontSmall, Brushes.Black, 120, 190)
        e.Graphics.DrawString(" ", MyPrintFontSmall, Brushes.Black, 120, 210)
        ' Final de la impresion
        MyPrintFont.Dispose()
        MyPrintFontSmall.Dispose()
        ' The whole slip fits on one page, so printing stops here.
        e.HasMorePages = False
    End Sub

    Sub ImprimirTiquete()
        ' Assigning the WithEvents field rewires the Handles clause, so prinTicket_PrintPage runs
        ' for this new document.
        prinTicket = New System.Drawing.Printing.PrintDocument
        prinTicket.DocumentName = "Print of "

        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        Ratio = 1
        CurrRow = 0
        ' Print goes straight to the printer named above, with no dialog.
        prinTicket.Print()
    End Sub

End Class
