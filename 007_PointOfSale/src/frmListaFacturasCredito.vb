' Shows a customer's pending credit invoices with their remaining balances, lets the user open a
' payment dialog for one, and prints a summary ticket. Once a customer is chosen through
' frmListaClientes, CargarCliente fills the customer fields from the shared Cliente and calls
' CargarFacturas. CargarFacturas queries MySQL, rebuilds ListView1 and sums TotalSaldo and
' TotalPagado. The ticket printer reads the grid rows and those two totals, so a ticket reflects
' the last load rather than the database at print time. Grid column positions are shared by the
' loader, the payment dialog handlers and the printer.
Imports System.Drawing.Text
Imports System.Drawing.Printing

Public Class frmListaFacturasCredito
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0
    ''' <summary>
    ''' Running sums of balances and payments over the rows of the last CargarFacturas call; they
    ''' are reset to zero at its start and read when the ticket is printed.
    ''' </summary>
    Private TotalSaldo As Double
    Private TotalPagado As Double
    Private Cancelado As String = "Cancelado"
    ''' <summary>
    ''' Status text placed in the SQL HAVING clause; only invoices whose Estado equals this value
    ''' are listed.
    ''' </summary>
    Private Pendiente As String = "Pendiente"

    ''' <summary>
    ''' Win32 imports used on load to strip Close from the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' Global marker recording which form asked for a customer, set before the customer list
        ' opens as an MDI child of Form1.
        NombreForm = "frmListaFacturasCredito"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub

    Private Sub frmListaFacturasCredito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removing the system-menu Close entry also disables the title-bar close button.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim X As Integer = RemoveMenu(hMenu, &HF060, 0)
    End Sub

#Region "BUSCAR CLIENTE"
    ''' <summary>
    ''' The order matters: CargarDatosCliente must fill the shared Cliente first, since the name and
    ''' code are copied from it. The code label then serves as the query parameter in
    ''' CargarFacturas.
    ''' </summary>
    Public Sub CargarCliente()
        Call CargarDatosCliente()
        txtNombreCliente.Text = Cliente.NombreComercial
        lblCodigoCliente.Text = Cliente.Id
        Call CargarFacturas()
    End Sub
#End Region

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' Guards against an empty selection; the details below are read from FocusedItem.
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Seleccione factura.....!!!!")
            Exit Sub
        End If
        Dim lsAbono As New frmAbonoFactura
        lsAbono.lblCodigoCliente.Text = lblCodigoCliente.Text
        lsAbono.lblNumero.Text = ListView1.FocusedItem.Text
        lsAbono.lblNombre.Text = ListView1.FocusedItem.SubItems(1).Text
        ' Column 5 holds the formatted remaining balance, not the invoice total, so the dialog
        ' receives what is still owed, e.g. "600.00".
        lsAbono.lblTotal.Text = ListView1.FocusedItem.SubItems(5).Text
        ' Modal, and the list is not refreshed afterwards; cmdActualizar reloads it to show new
        ' balances.
        lsAbono.ShowDialog()
    End Sub

    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click
        Call CargarFacturas()
    End Sub

    ''' <summary>
    ''' Same hand-off to frmAbonoFactura as the double-click handler, so both must change together
    ''' if grid columns move.
    ''' </summary>
    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Seleccione factura.....!!!!")
            Exit Sub
        End If
        Dim lsAbono As New frmAbonoFactura
        lsAbono.lblCodigoCliente.Text = lblCodigoCliente.Text
        lsAbono.lblNumero.Text = ListView1.FocusedItem.Text
        lsAbono.lblNombre.Text = ListView1.FocusedItem.SubItems(1).Text
        lsAbono.lblTotal.Text = ListView1.FocusedItem.SubItems(5).Text
        lsAbono.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws the whole ticket on one page at fixed coordinates in hundredths of an inch: company
    ''' header, customer and till details, one line per listed invoice, then the stored totals.
    ''' </summary>
    Private Sub prinTicket_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        Try
            Dim Recibo As String
            Dim Fecha As String
            Dim Total As Double
            Dim PosicionX As Integer
            Dim PosicionY As Integer
            Dim PosicionTotalX As Integer
            Dim PosicionTotaY As Integer

            Dim formatoDerecha As New StringFormat()
            formatoDerecha.Alignment = StringAlignment.Far
            Dim format1 As New StringFormat()
            format1.Alignment = StringAlignment.Center
            Dim format2 As New StringFormat()
            format2.Alignment = StringAlignment.Near

            Dim stringFont As Font = New Font("Arial", 15, FontStyle.Bold)
            stringFont.Dispose()
            stringFont = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, stringFont, Brushes.Black, 0, 85)
            stringFont.Dispose()
            stringFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, stringFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, stringFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, stringFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Fax, stringFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion1, stringFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, stringFont, Brushes.Black, 0, 180)

            stringFont.Dispose()
            stringFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("========================================", stringFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString("RECIBO :", stringFont, Brushes.Black, 0, 215)
            e.Graphics.DrawString("100", stringFont, Brushes.Black, 70, 215)
            e.Graphics.DrawString("CLIENTE :", stringFont, Brushes.Black, 0, 230)
            e.Graphics.DrawString(txtNombreCliente.Text, stringFont, Brushes.Black, 70, 230)
            e.Graphics.DrawString("FECHA :", stringFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString(Now(), stringFont, Brushes.Black, 70, 245)
            e.Graphics.DrawString("CAJA :", stringFont, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, stringFont, Brushes.Black, 70, 260)
            e.Graphics.DrawString("CAJERO :", stringFont, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, stringFont, Brushes.Black, 70, 275)

            e.Graphics.DrawString("========================================", stringFont, Brushes.Black, 0, 305)
            e.Graphics.DrawString("FACT", stringFont, Brushes.Black, 0, 320)
            e.Graphics.DrawString("ESTADO", stringFont, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", stringFont, Brushes.Black, 200, 320)
            e.Graphics.DrawString("========================================", stringFont, Brushes.Black, 10, 335)

            ' Column anchors: invoice numbers are right-aligned to end at x 70 and status starts
            ' at x 100. Amounts are right-aligned to end at x 250, which is held in PosicionTotaY
            ' despite its name.
            PosicionX = 70
            PosicionY = 350

            PosicionTotalX = 100
            PosicionTotaY = 250

            ' Rows start at y 350 and step by 15, so three invoices sit at y 350, 365 and 380, and
            ' the separator lands at 395.
            For i = 0 To ListView1.Items.Count - 1
                Recibo = ListView1.Items(i).SubItems(0).Text ' CODIGO FACTURA
                ' Subitem 4 is the Estado column, which matches the ESTADO heading.
                Fecha = ListView1.Items(i).SubItems(4).Text
                ' Converts the grid's formatted balance back to a number under the current
                ' culture, e.g. "1,250.00" gives 1250, so it can be reformatted for the ticket.
                Total = Trim(ListView1.Items(i).SubItems(5).Text)

                e.Graphics.DrawString(Recibo, stringFont, Brushes.Black, PosicionX, PosicionY, formatoDerecha)
                e.Graphics.DrawString(Fecha, stringFont, Brushes.Black, PosicionTotalX, PosicionY)
                e.Graphics.DrawString(Format(Total, "###,##0.00"), stringFont, Brushes.Black, PosicionTotaY, PosicionY, formatoDerecha)
                PosicionY = PosicionY + 15
            Next

            PosicionX = 10
            e.Graphics.DrawString("========================================", stringFont, Brushes.Black, PosicionX, PosicionY)
            PosicionY = PosicionY + 15
            e.Graphics.DrawString("TOTAL SALDO", stringFont, Brushes.Black, PosicionX, PosicionY)
            ' The totals come from the last CargarFacturas run, not from adding up the drawn rows.
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), stringFont, Brushes.Black, PosicionTotaY, PosicionY, formatoDerecha)
            PosicionY = PosicionY + 15
            e.Graphics.DrawString("TOTAL PAGADO", stringFont, Brushes.Black, PosicionX, PosicionY)
            e.Graphics.DrawString(Format(TotalPagado, "###,##0.00"), stringFont, Brushes.Black, PosicionTotaY, PosicionY, formatoDerecha)
            ' Every row is drawn on this one page, however many there are.
            e.HasMorePages = False
            stringFont.Dispose()
            formatoDerecha.Dispose()
            format1.Dispose()
            format2.Dispose()
        Catch exc As Exception
            MessageBox.Show("ERROR: " & exc.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "IMPRIMIR"
    Sub Print()
        ' prinTicket is replaced on each print; because PrintPage is bound with Handles, assigning
        ' the new instance attaches the handler to it.
        prinTicket = New Printing.PrintDocument
        prinTicket.DocumentName = "Print of " & ListView1.Name
        ' Sends the ticket to the terminal's point-of-sale printer by name.
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        Ratio = 1
        CurrRow = 0
        prinTicket.Print()
    End Sub
#End Region

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Print()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the customer code in lblCodigoCliente, computing each invoice's
    ''' balance as Total minus its summed payments.
    ''' </summary>
    Sub CargarFacturas()
        Dim SumaAbono As Double = 0
        Dim Saldo As Double = 0

        ' Opens the shared Conexion used by the command below.
        Call Conectar()

        ' Invoices with no AbonoVenta row for the same customer still come back, because the
        ' payments join is a left join and a missing sum counts as zero. HAVING keeps only rows whose Estado equals Pendiente for the
        ' chosen IdCliente.
        Dim comando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT Factura.Id, Factura.MedioPago, Factura.Fecha, Factura.Estado, Factura.Total, IFNULL(Sum(AbonoVenta.Abono), 0) AS SumaDeAbono, Clientes.NombreComercial, Factura.IdCliente
                                     FROM Clientes INNER JOIN (Factura LEFT JOIN AbonoVenta ON (Factura.Id = AbonoVenta.IdFactura) AND (Factura.IdCliente = AbonoVenta.IdCliente)) ON (Clientes.Id = Factura.IdCliente)
                                     GROUP BY Factura.Id, Factura.MedioPago, Factura.Fecha, Factura.Estado, Factura.Total, Clientes.NombreComercial, Factura.IdCliente
                                     HAVING (((Factura.Estado)='" & Pendiente & "') AND ((Factura.IdCliente)=@IdCliente));", Conexion)
        ' The customer code goes through a parameter; the trimmed label text is matched against
        ' Factura.IdCliente.
        comando.Parameters.AddWithValue("@IdCliente", lblCodigoCliente.Text.Trim())

        Dim RegFactura As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With ListView1
                .Items.Clear()
                .View = View.Details
                .GridLines = True
                .FullRowSelect = True
            End With


            ' Reset before reading so repeated refreshes do not add to earlier sums.
            TotalSaldo = 0
            TotalPagado = 0
            RegFactura = comando.ExecuteReader
            Dim lista As New System.Windows.Forms.ListViewItem
            While RegFactura.Read()
                With RegFactura
                    ' Both values arrive as strings and are converted implicitly to Double.
                    SumaAbono = .Item("SumaDeAbono").ToString()
                    Saldo = .Item("Total").ToString()
                    lista = ListView1.Items.Add(CStr(.Item("Id")))
                    lista.SubItems.Add(.Item("NombreComercial").ToString())
                    lista.SubItems.Add(.Item("MedioPago").ToString())
                    Dim MiFecha As Date = .Item("Fecha").ToString()
                    lista.SubItems.Add(Format(MiFecha, "dd/MM/yyyy"))
                    lista.SubItems.Add(.Item("Estado").ToString())
                    ' Example: a Total of 1000 with payments of 250 and 150 gives SumaDeAbono 400.
                    ' The row shows 600.00, TotalSaldo grows by 600 and TotalPagado by 400.
                    Saldo = Saldo - SumaAbono
                    lista.SubItems.Add(Format(Saldo, "#,###,##0.00"))
                    TotalSaldo = TotalSaldo + Saldo
                    TotalPagado = TotalPagado + SumaAbono
                End With
            End While
            Call Desconectar()
        Catch exc As MySql.Data.MySqlClient.MySqlException
            MsgBox(exc.Message)
        Finally
            Call Desconectar()
            comando = Nothing
            RegFactura = Nothing
        End Try
    End Sub
End Class
