' Shows a customer's pending sales invoices and pays the ticked ones in one step. A customer is
' picked through the client list and loaded by CargarCliente, and CargarFacturas fills ListView1
' with each pending invoice's remaining balance. CalcularTotales splits the rows into paid and
' outstanding sums. PagarFacturas then writes one abono per ticked invoice, marks each of those
' invoices Cancelado and records a single customer payment. Print draws a receipt from the list,
' the totals and the last abono id, so it relies on CalcularTotales and PagarFacturas having run
' first.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public Class frmPagoFacturasVenta
#Region "Definiciones"
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0
    ''' <summary>
    ''' Set by PagarFacturas from LAST_INSERT_ID after each abono insert, so it ends up holding the
    ''' id of the last abono written; the receipt prints it as the RECIBO number.
    ''' </summary>
    Private IdDocumento As Integer
    ''' <summary>
    ''' Running sums filled by CalcularTotales: TotalSaldo from the unticked rows and TotalPagado
    ''' from the ticked ones. PagarFacturas and the receipt read them without recalculating.
    ''' </summary>
    Private TotalSaldo As Double
    Private TotalPagado As Double
    ''' <summary>
    ''' Status strings used both as Factura.Estado in the database and as the text of list column 4,
    ''' so the query filter and the update have to match them exactly.
    ''' </summary>
    Dim Cancelado As String = "Cancelado"
    Dim Pendiente As String = "Pendiente"
#End Region


#Region "Botones"


    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' NombreForm is shared state that is set before the client list opens, so that form can
        ' tell which screen asked for a customer.
        NombreForm = "frmPagoFacturasVenta"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' Removing Close from the system menu leaves cmdSalir as the form's own way out. The payment
    ''' methods are loaded before any customer is chosen.
    ''' </summary>
    Private Sub frmPagoFacturasVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim retval As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        retval = RemoveMenu(hMenu, &HF060, 0)
        CargarPagos()
    End Sub

    Public Sub CargarCliente()
        ' Fills the shared Cliente object first. Its Id goes into lblCodigoCliente, which
        ' CargarFacturas then reads as the query parameter, so the order of these lines matters.
        ConsultasSQL.CargarDatosCliente()
        txtNombreCliente.Text = Cliente.NombreComercial
        lblCodigoCliente.Text = Cliente.Id
        CargarFacturas()
    End Sub

    Private Sub CargarPagos()
        ConexionDB.Conectar()
        ' Only the first four payment methods by Id are offered. SelectedIndex = 0 needs at least
        ' one row, because an empty combo makes that assignment throw.
        ConexionDB.cargarCombo("mediospago", "Id,Nombre", "order by Id LIMIT 4", cmbPago)
        cmbPago.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub cmdPagoVarias_Click(sender As Object, e As EventArgs) Handles cmdPagoVarias.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
        Else
            CalcularTotales()
            ' Payment goes ahead only when the recalculated ticked total is above zero. The button
            ' is then disabled, and only cmdActualizar enables it again.
            If lblPago.Text > 0 Then
                PagarFacturas()
                cmdPagoVarias.Enabled = False
            End If
        End If
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
        Else
            Print()
        End If
    End Sub

#End Region


#Region "ListViews"
    ''' <summary>
    ''' Rebuilds ListView1 with columns 0 Id, 1 customer name, 2 payment method, 3 date, 4 status
    ''' and 5 remaining balance. PagarFacturas, CalcularTotales and the print handler read cells by
    ''' these indexes.
    ''' </summary>
    Public Sub CargarFacturas()
        Dim TotalAbono As Double = 0
        Dim TotalF As Double = 0
        ConexionDB.Conectar()
        ' The left join on AbonoVenta also lists invoices with no AbonoVenta row, their sum
        ' counted as zero. Estado and IdCliente are filtered in HAVING, after grouping.
        Dim Consulta As New MySqlCommand("SELECT Factura.Id, Factura.MedioPago, Factura.Fecha, Factura.Estado, Factura.Total, IFNULL(Sum(AbonoVenta.Abono), 0) AS SumaDeAbono, Clientes.NombreComercial, Factura.IdCliente
                                     FROM Clientes INNER JOIN (Factura LEFT JOIN AbonoVenta ON (Factura.Id = AbonoVenta.IdFactura) AND (Factura.IdCliente = AbonoVenta.IdCliente)) ON (Clientes.Id = Factura.IdCliente)
                                     GROUP BY Factura.Id, Factura.MedioPago, Factura.Fecha, Factura.Estado, Factura.Total, Clientes.NombreComercial, Factura.IdCliente
                                     HAVING Factura.Estado=@Estado AND Factura.IdCliente=@IdCliente", Conexion)
        Consulta.Parameters.AddWithValue("@Estado", Pendiente)
        ' The customer id comes from the label set by CargarCliente. When no customer has been
        ' loaded, no invoice matches and the list stays empty.
        Consulta.Parameters.AddWithValue("@IdCliente", Me.lblCodigoCliente.Text.Trim)
        Dim DtsReader As MySqlDataReader
        Dim Factura As ListViewItem

        Try
            With ListView1
                .Items.Clear()
                .View = View.Details
                .GridLines = True
                .FullRowSelect = True
            End With
            DtsReader = Consulta.ExecuteReader
            Factura = New ListViewItem
            Do While DtsReader.Read
                TotalAbono = CDbl(DtsReader.Item("SumaDeAbono").ToString)
                TotalF = CDbl(DtsReader.Item("Total").ToString)
                Factura = ListView1.Items.Add(CStr(DtsReader.Item("Id")))
                Factura.SubItems.Add(DtsReader.Item("NombreComercial").ToString)

                Factura.SubItems.Add(DtsReader.Item("MedioPago").ToString)
                Dim Fecha As Date = CDate(DtsReader.Item("Fecha").ToString)
                Factura.SubItems.Add(Microsoft.VisualBasic.Format(Fecha, "dd/MM/yyyy"))
                Factura.SubItems.Add(DtsReader.Item("Estado").ToString)
                ' Column 5 shows what is still owed rather than the invoice total. For example, a
                ' Total of 100 with abonos summing to 30 shows 70.00, and an invoice with no
                ' abonos shows its full total.
                TotalF = TotalF - TotalAbono
                ' Later code reads this text back with CDbl, so the format has to stay parseable
                ' under the current culture.
                Factura.SubItems.Add(Microsoft.VisualBasic.Format(TotalF, "#,###,##0.00"))
            Loop
            ConexionDB.Desconectar()
        Catch ex As MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            Consulta = Nothing
            DtsReader = Nothing
        End Try
    End Sub
#End Region


#Region "PagarFacturas"
    ''' <summary>
    ''' The amount of each abono is the full balance in column 5, so every ticked invoice is settled
    ''' completely and Saldo is always 0. TotalPagado must already have come from CalcularTotales.
    ''' </summary>
    Private Sub PagarFacturas()
        Abono = New clsAbonoFactura
        Abono.Fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Abono.TipoDocumento = "1"
        Abono.IdCliente = CInt(Me.lblCodigoCliente.Text)
        Abono.IdCaja = Terminal.Id
        Abono.IdCajero = Cajero.Id
        Abono.Saldo = 0
        Abono.MedioPago = Me.cmbPago.Text
        Abono.TotalPagado = TotalPagado
        Try
            ' The abono rows, the status changes and the payment row are kept together: a failure
            ' part way rolls back what was written before it.
            Using Transaccion As New Transactions.TransactionScope()
            ' Walks every row and acts only on the ticked ones. Unticked rows are left alone in
            ' the database.
            Dim I As Integer
            For I = 0 To Me.ListView1.Items.Count - 1

                If Me.ListView1.Items(I).Checked Then
                    Abono.IdFactura = CInt(ListView1.Items(I).SubItems.Item(0).Text)
                    Abono.Abono = CDbl(ListView1.Items(I).SubItems.Item(5).Text)

                    ConexionDB.Conectar()
                    Dim sql As New MySqlCommand("insert into abonoventa(IdFactura,Fecha,TipoDocumento,IdCliente,IdCaja,IdCajero,Abono,Saldo,MedioPago)values(@IdFactura,@Fecha,@TipoDocumento,@IdCliente,@IdCaja,@IdCajero,@Abono,@Saldo,@MedioPago)", Conexion)
                    sql.Parameters.AddWithValue("@IdFactura", Abono.IdFactura)
                    sql.Parameters.AddWithValue("@Fecha", Abono.Fecha)
                    sql.Parameters.AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                    sql.Parameters.AddWithValue("@IdCliente", Abono.IdCliente)
                    sql.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
                    sql.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
                    sql.Parameters.AddWithValue("@Abono", Abono.Abono)
                    sql.Parameters.AddWithValue("@Saldo", Abono.Saldo)
                    sql.Parameters.AddWithValue("@MedioPago", Abono.MedioPago)
                    sql.ExecuteNonQuery()

                    ' LAST_INSERT_ID is scoped to the connection, so it is read before
                    ' Desconectar, on the same connection that ran the insert.
                    Dim sql2 As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
                    IdDocumento = CInt(sql2.ExecuteScalar())

                    ConexionDB.Desconectar()

                    'Actualizar estado Factura
                    ConexionDB.Conectar()
                    Dim Consultapedido As New MySqlCommand("Update Factura set Estado =@Estado where Id =@Id", Conexion)
                    ' Once an invoice is Cancelado, CargarFacturas no longer lists it, because its
                    ' query keeps only Pendiente rows.
                    Consultapedido.Parameters.AddWithValue("@Estado", Cancelado)
                    Consultapedido.Parameters.AddWithValue("@Id", ListView1.Items(I).SubItems.Item(0).Text)
                    Consultapedido.ExecuteNonQuery()
                    ConexionDB.Desconectar()
                End If
            Next

            'INSERT PAGO A CLIENTE
            ConexionDB.Conectar()
            ' One pagocliente row is written for the whole batch, with Total taken from
            ' TotalPagado rather than from the individual abonos.
            Dim Add As New MySqlCommand("insert into pagocliente(Fecha,IdCaja,IdCajero,IdCliente,Total)values(@Fecha,@IdCaja,@IdCajero,@IdCliente,@Total)", Conexion)
            Add.Parameters.AddWithValue("@Fecha", Abono.Fecha)
            Add.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
            Add.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
            Add.Parameters.AddWithValue("@IdCliente", Abono.IdCliente)
            Add.Parameters.AddWithValue("@Total", Abono.TotalPagado)
            Add.ExecuteNonQuery()
            ConexionDB.Desconectar()
            Transaccion.Complete()
            End Using
            MessageBox.Show("Proceso realizado con exito : ")

        Catch exsql As MySqlException

            MessageBox.Show("Error de Conexión a la Base de Datos: " & exsql.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

#End Region


#Region "Impiressora"
    ''' <summary>
    ''' Draws the whole receipt on one page and sets HasMorePages to False. It lists every row in
    ''' ListView1, ticked or not, with the status text that CalcularTotales last wrote.
    ''' </summary>
    Private Sub prinTicket_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        Try
            Dim FechaC, ConceptoC As String
            Dim TotalC As Double
            Dim X1, y1, X2, Y2 As Integer

            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Far

            Dim sf2 As New StringFormat()
            sf2.Alignment = StringAlignment.Center

            Dim sf3 As New StringFormat()
            sf3.Alignment = StringAlignment.Near

            Dim drawFont As New System.Drawing.Font("Arial", 15, FontStyle.Bold)
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, drawFont, Brushes.Black, 0, 85)
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, drawFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, drawFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, drawFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Fax, drawFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion1, drawFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, drawFont, Brushes.Black, 0, 180)


            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

            e.Graphics.DrawString("========================================", drawFont, Brushes.Black, 0, 200)

            e.Graphics.DrawString("RECIBO :", drawFont, Brushes.Black, 0, 215)
            ' Mirrors the ticket's fixed vertical layout: the header lines sit 15 units apart, and
            ' Me.IdDocumento here holds the last abono id.
            e.Graphics.DrawString(Me.IdDocumento, drawFont, Brushes.Black, 70, 215)

            e.Graphics.DrawString("CLIENTE :", drawFont, Brushes.Black, 0, 230)
            e.Graphics.DrawString(Me.txtNombreCliente.Text, drawFont, Brushes.Black, 70, 230)

            e.Graphics.DrawString("FECHA :", drawFont, Brushes.Black, 0, 245)
            ' This prints the time of printing, not Abono.Fecha, so it can differ from the time
            ' stored with the payment.
            e.Graphics.DrawString(Date.Now, drawFont, Brushes.Black, 70, 245)

            e.Graphics.DrawString("CAJA :", drawFont, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, drawFont, Brushes.Black, 70, 260)

            e.Graphics.DrawString("CAJERO :", drawFont, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, drawFont, Brushes.Black, 70, 275)

            e.Graphics.DrawString("========================================", drawFont, Brushes.Black, 0, 305)

            e.Graphics.DrawString("FACT", drawFont, Brushes.Black, 0, 320)
            e.Graphics.DrawString("ESTADO", drawFont, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", drawFont, Brushes.Black, 200, 320)

            e.Graphics.DrawString("========================================", drawFont, Brushes.Black, 10, 335)

            ' With sf (right alignment), X1 = 70 and X2 = 250 are the right edges of the
            ' invoice-id and total columns. y1 = 100 is used as the x position of the status
            ' column. Rows start at y = 350.
            X1 = 70
            Y2 = 350
            y1 = 100
            X2 = 250

            Dim I As Integer
            For I = 0 To ListView1.Items.Count - 1
                FechaC = ListView1.Items.Item(I).SubItems.Item(0).Text
                ConceptoC = ListView1.Items.Item(I).SubItems.Item(4).Text
                TotalC = CDbl(Trim(ListView1.Items.Item(I).SubItems.Item(5).Text))


                e.Graphics.DrawString(FechaC, drawFont, Brushes.Black, X1, Y2, sf)
                e.Graphics.DrawString(ConceptoC, drawFont, Brushes.Black, y1, Y2)
                e.Graphics.DrawString(Format(TotalC, "###,##0.00"), drawFont, Brushes.Black, X2, Y2, sf)
                ' Each row moves down 15 units, so three invoices end at y = 395, where the
                ' closing rule line is drawn.
                Y2 = Y2 + 15
            Next

            x1 = 10
            e.Graphics.DrawString("========================================", drawFont, Brushes.Black, x1, Y2)

            Y2 = Y2 + 15

            e.Graphics.DrawString("TOTAL SALDO", drawFont, Brushes.Black, x1, Y2)
            ' These totals come from the last CalcularTotales run, not from the list as printed.
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), drawFont, Brushes.Black, X2, Y2, sf)

            Y2 = Y2 + 15
            e.Graphics.DrawString("TOTAL PAGADO", drawFont, Brushes.Black, x1, Y2)
            e.Graphics.DrawString(Format(TotalPagado, "###,##0.00"), drawFont, Brushes.Black, X2, Y2, sf)


            drawFont.Dispose()
            sf.Dispose()
            sf2.Dispose()
            sf3.Dispose()
            e.HasMorePages = False

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "Calcular"
    ''' <summary>
    ''' Reloads the list only when it already has rows. Invoices paid in the last run are gone from
    ''' the new list, and the payment button is enabled again.
    ''' </summary>
    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
        Else
            CargarFacturas()
            cmdPagoVarias.Enabled = True
            lblPago.Text = "0.00"
            lblSaldo.Text = "0.00"
        End If
    End Sub

    Private Sub cmdCalcular_Click(sender As Object, e As EventArgs) Handles cmdCalcular.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
            Exit Sub
        Else
            CalcularTotales()
        End If
    End Sub
    ''' <summary>
    ''' Ticked rows are marked Cancelado and added to TotalPagado, and the rest are marked Pendiente
    ''' and added to TotalSaldo. For example, ticked 70.00 and unticked 50.00 give pago 70.000 and
    ''' saldo 50.000.
    ''' </summary>
    Private Sub CalcularTotales()
        lblPago.Text = ""
        lblSaldo.Text = ""
        TotalPagado = 0
        TotalSaldo = 0
        Dim I As Integer
        For I = 0 To Me.ListView1.Items.Count - 1
            If Me.ListView1.Items(I).Checked Then
                ' Only the list text changes here. The database status is updated later, by
                ' PagarFacturas.
                Me.ListView1.Items(I).SubItems(4).Text = Cancelado
                TotalPagado = TotalPagado + CDbl(ListView1.Items(I).SubItems.Item(5).Text)
            Else
                TotalSaldo = TotalSaldo + CDbl(ListView1.Items(I).SubItems.Item(5).Text)
                ListView1.Items(I).SubItems(4).Text = Pendiente
            End If
        Next

        lblPago.Text = TotalPagado + TotalPagado
        ' The labels show three decimals, while the list cells use two.
        lblPago.Text = Format(TotalPagado, "#,###,##0.000")
        lblSaldo.Text = Format(TotalSaldo, "#,###,##0.000")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Assigning a new PrintDocument to the WithEvents field prinTicket reconnects the Handles
    ''' prinTicket.PrintPage handler to it. The printer is the terminal's point-of-sale printer, and
    ''' Print() starts printing, which raises PrintPage.
    ''' </summary>
    Public Sub Print()
        prinTicket = New Printing.PrintDocument
        prinTicket.DocumentName = "Print of " & ListView1.Name
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        Ratio = 1
        CurrRow = 0
        prinTicket.Print()
    End Sub


End Class
