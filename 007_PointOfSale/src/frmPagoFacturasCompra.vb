' Lists a supplier's pending purchase invoices with their unpaid balance, lets the user tick which
' ones to settle, records those payments and prints a receipt. Choosing a supplier fills
' lblCodigoProveedor, and that value then filters CargarFacturas and is written by PagarFacturas.
' CalcularTotales must run before paying or printing, because it sets TotalPagado and TotalSaldo
' from the ticked rows, and those are saved by PagarFacturas and printed by the page handler. The
' ListView columns hold, in order, invoice Id, supplier name, payment method, date, status and
' remaining balance, and code across the form reads them by those indexes.
Imports MySql.Data.MySqlClient
Public Class frmPagoFacturasCompra
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0
    ''' <summary>
    ''' Set by PagarFacturas to the LAST_INSERT_ID of each abonocompra row, so after paying three
    ''' invoices it holds the Id of the third one, and it is printed as the receipt number; it stays
    ''' 0 if nothing was paid while the form was open.
    ''' </summary>
    Dim IdDocumento As Integer
    ''' <summary>
    ''' Filled only by CalcularTotales: TotalSaldo sums the balances of unticked rows and
    ''' TotalPagado sums the ticked ones.
    ''' </summary>
    Dim TotalSaldo, TotalPagado As Double
    ''' <summary>
    ''' These texts are written to compra.Estado and shown in column 4; CargarFacturas filters on
    ''' the literal "Pendiente", so Pendiente must keep that exact value.
    ''' </summary>
    Dim Cancelado As String = "Cancelado"
    Dim Pendiente As String = "Pendiente"
    ''' <summary>
    ''' Win32 menu calls used by the Load handler to take Close off the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmPagoFacturasCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim X As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        X = RemoveMenu(hMenu, &HF060, 0)
        ' Only the payment combo is filled on open; the invoice list stays empty until a supplier
        ' is chosen through cmdBuscar.
        CargarPagos()
    End Sub
    ''' <summary>
    ''' The supplier data is read only after ConsultasSQL.CargarDatosProveedor has run. The supplier
    ''' Id is then put in lblCodigoProveedor before the reload, because CargarFacturas takes its
    ''' filter from that label.
    ''' </summary>
    Public Sub CargarProveedor()
        ConsultasSQL.CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial

        lblCodigoProveedor.Text = Proveedor.Id
        CargarFacturas()
    End Sub
    ''' <summary>
    ''' Builds the same list as CargarFacturas, but it filters in HAVING after grouping and converts
    ''' the column values through their string form.
    ''' </summary>
    Public Sub CargarFacturas_old()
        Dim cadena As String
        Dim comando As MySqlCommand
        Dim registro As MySqlDataReader
        Dim lista2_sub As ListViewItem
        Dim TMPAbono, TMPDebito As Double
        Dim strFecha As String
        Dim TmpTotal As Double
        TMPAbono = 0
        TmpTotal = 0
        ConexionDB.Conectar()
        cadena =
         "SELECT Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, IFNULL(Sum(AbonoCompra.Abono), 0) AS SumaDeAbono, Proveedores.NombreComercial, Compra.IdProveedor
                                     FROM Proveedores INNER JOIN (Compra LEFT JOIN AbonoCompra ON (Compra.Id = AbonoCompra.IdCompra) AND (Compra.IdProveedor = AbonoCompra.IdProveedor)) ON (Proveedores.Id = Compra.IdProveedor)
                                     GROUP BY Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, Proveedores.NombreComercial, Compra.IdProveedor
                                     HAVING (((Compra.Estado)=@Estado) AND ((Compra.IdProveedor)=@IdProveedor));"
        comando = New MySqlCommand(cadena, Conexion)
        comando.Parameters.AddWithValue("@Estado", Pendiente)
        comando.Parameters.AddWithValue("@IdProveedor", lblCodigoProveedor.Text.Trim)
        Try
            Dim FechaDato As Date
            With ListView1
                .Items.Clear()
                .View = View.Details
                .GridLines = True
                .FullRowSelect = True
            End With
            registro = comando.ExecuteReader
            lista2_sub = New ListViewItem
            Do While registro.Read
                TMPAbono = registro("SumaDeAbono").ToString
                lista2_sub = ListView1.Items.Add(CStr(registro("Id")))
                lista2_sub.SubItems.Add(registro("NombreComercial").ToString)
                lista2_sub.SubItems.Add(registro("MedioPago").ToString)
                FechaDato = registro("Fecha").ToString
                lista2_sub.SubItems.Add(Format(FechaDato, "dd/MM/yyyy"))
                lista2_sub.SubItems.Add(registro("Estado").ToString)
                TmpTotal = registro("Total").ToString
                TmpTotal = TmpTotal - TMPAbono
                lista2_sub.SubItems.Add(Format(TmpTotal, "#,###,##0.00"))
            Loop
            ConexionDB.Desconectar()
        Catch ex As MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            comando = Nothing
            registro = Nothing
        End Try
    End Sub
    Public Sub CargarFacturas()
        Dim cadena As String
        Dim comando As MySqlCommand
        Dim registro As MySqlDataReader
        Dim lista2_sub As ListViewItem
        Dim TMPAbono As Double
        Dim TmpTotal As Double
        TMPAbono = 0
        TmpTotal = 0
        ConexionDB.Conectar()
        ' LEFT JOIN keeps invoices with no payment rows, and IFNULL turns their missing sum into
        ' 0. Payments count only when both the invoice Id and the supplier match. WHERE removes
        ' other statuses and suppliers before grouping, so each row returned is one pending
        ' invoice with its total payments.
        cadena =
         "SELECT Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, 
                                     IFNULL(SUM(AbonoCompra.Abono), 0) AS SumaDeAbono, Proveedores.NombreComercial, Compra.IdProveedor
                                     FROM Proveedores 
                                     INNER JOIN (Compra LEFT JOIN AbonoCompra ON Compra.Id = AbonoCompra.IdCompra AND Compra.IdProveedor = AbonoCompra.IdProveedor) 
                                     ON Proveedores.Id = Compra.IdProveedor
                                     WHERE Compra.Estado = @Estado AND Compra.IdProveedor = @IdProveedor
                                     GROUP BY Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, 
                                     Proveedores.NombreComercial, Compra.IdProveedor;"

        comando = New MySqlCommand(cadena, Conexion)

        comando.Parameters.AddWithValue("@Estado", "Pendiente")
        ' The label text is sent as the value. An empty label gives no rows rather than an error.
        comando.Parameters.AddWithValue("@IdProveedor", lblCodigoProveedor.Text.Trim)

        Try
            Dim FechaDato As Date
            With ListView1
                .Items.Clear()
                .View = View.Details
                .GridLines = True
                .FullRowSelect = True
            End With
            registro = comando.ExecuteReader
            Do While registro.Read
                ' Remaining balance is Total minus the summed payments. For example, a Total of
                ' 1500 with payments of 200 and 49.50 shows as 1,250.50 in column 5.
                TMPAbono = Convert.ToDouble(registro("SumaDeAbono"))
                lista2_sub = New ListViewItem(CStr(registro("Id")))
                lista2_sub.SubItems.Add(registro("NombreComercial").ToString)
                lista2_sub.SubItems.Add(registro("MedioPago").ToString)
                FechaDato = Convert.ToDateTime(registro("Fecha"))
                lista2_sub.SubItems.Add(Format(FechaDato, "dd/MM/yyyy"))
                lista2_sub.SubItems.Add(registro("Estado").ToString)
                TmpTotal = Convert.ToDouble(registro("Total"))
                TmpTotal = TmpTotal - TMPAbono
                lista2_sub.SubItems.Add(Format(TmpTotal, "#,###,##0.00"))
                ListView1.Items.Add(lista2_sub)
            Loop
        Catch ex As MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            comando = Nothing
            registro = Nothing
        End Try
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' NombreForm is set to this form's name before the shared supplier list is shown as an MDI
        ' child of Form1.
        NombreForm = "frmPagoFacturasCompra"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub

    ''' <summary>
    ''' Totals are recalculated first, so the payment uses the current ticks rather than a sum
    ''' computed earlier.
    ''' </summary>
    Private Sub cmdPagoVarias_Click(sender As Object, e As EventArgs) Handles cmdPagoVarias.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
        Else
            CalcularTotales()
            ' The label text is converted to a number for the comparison, so nothing is paid
            ' unless the ticked balances add up to more than zero.
            If lblPago.Text > 0 Then
                PagarFacturas()
                ' Stays disabled after paying until cmdActualizar reloads the list, so the same
                ' ticked rows cannot be submitted twice.
                cmdPagoVarias.Enabled = False
            End If

        End If
    End Sub
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No hay datos para procesar")
        Else
            ' Prints whatever the list and totals currently show. If CalcularTotales has not run,
            ' both printed totals are 0.
            Print()

        End If
    End Sub
    Private Sub CargarPagos()
        ConexionDB.Conectar()
        ' Loads the first four mediospago rows by Id into cmbPago, and index 0 is selected so a
        ' payment method is always chosen.
        ConexionDB.cargarCombo("mediospago", "Id,Nombre", "order by Id LIMIT 4", cmbPago)
        cmbPago.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub
    ''' <summary>
    ''' Draws a single receipt page at fixed coordinates: company header, receipt data, one line per
    ''' listed invoice, then the two totals.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles prinTicket.PrintPage
        Try

            Dim PosX, PosY, PosPrecioX, PosDescX As Integer
            Dim formatTipe As New StringFormat
            ' With Far alignment the x given to DrawString is the right edge of the text, so
            ' invoice numbers end at x 70 and totals end at x 250.
            formatTipe.Alignment = StringAlignment.Far
            Dim formatCenter As New StringFormat
            formatCenter.Alignment = StringAlignment.Center
            Dim formatleft As New StringFormat
            formatleft.Alignment = StringAlignment.Near
            Dim Fuente As New Font("Arial", 15, FontStyle.Bold)

            Fuente = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, Fuente, Brushes.Black, 0, 85)
            Fuente = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, Fuente, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, Fuente, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, Fuente, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Fax, Fuente, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion1, Fuente, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, Fuente, Brushes.Black, 0, 180)
            'Datos Sistema
            ''DATOS SUPERIOR FACTURA
            Fuente = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 0, 200)
            e.Graphics.DrawString("RECIBO :", Fuente, Brushes.Black, 0, 215)
            e.Graphics.DrawString(IdDocumento, Fuente, Brushes.Black, 70, 215)
            e.Graphics.DrawString("CLIENTE :", Fuente, Brushes.Black, 0, 230)
            e.Graphics.DrawString(txtNombreProveedor.Text, Fuente, Brushes.Black, 70, 230)
            e.Graphics.DrawString("FECHA :", Fuente, Brushes.Black, 0, 245)
            e.Graphics.DrawString(Date.Now, Fuente, Brushes.Black, 70, 245)
            e.Graphics.DrawString("CAJA :", Fuente, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, Fuente, Brushes.Black, 70, 260)
            e.Graphics.DrawString("CAJERO :", Fuente, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, Fuente, Brushes.Black, 70, 275)
            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 0, 305)
            e.Graphics.DrawString("FACT", Fuente, Brushes.Black, 0, 320)
            e.Graphics.DrawString("ESTADO", Fuente, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", Fuente, Brushes.Black, 200, 320)
            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 10, 335)
            ' Posiciones variables dinamicas
            PosX = 70
            PosY = 350
            PosPrecioX = 100
            PosDescX = 250
            'cuerpo
            Dim strNumero As String
            Dim strEstado As String
            Dim dblTotal As Double
            ' Every listed row is printed, ticked or not. Column 4 shows Cancelado or Pendiente as
            ' set by the last CalcularTotales.
            For i As Integer = 0 To ListView1.Items.Count - 1
                strNumero = ListView1.Items(i).SubItems(0).Text

                strEstado = ListView1.Items(i).SubItems(4).Text
                ' The formatted balance text, such as "1,250.50", is converted back to Double
                ' using the current culture, then reformatted for the ticket.
                dblTotal = Trim(ListView1.Items(i).SubItems(5).Text)
                e.Graphics.DrawString(strNumero, Fuente, Brushes.Black, PosX, PosY, formatTipe)
                e.Graphics.DrawString(strEstado, Fuente, Brushes.Black, PosPrecioX, PosY)
                e.Graphics.DrawString(Format(dblTotal, "###,##0.00"), Fuente, Brushes.Black, PosDescX, PosY, formatTipe)
                PosY = PosY + 15
            Next
            PosX = 10
            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, PosX, PosY)
            PosY = PosY + 15
            e.Graphics.DrawString("TOTAL SALDO", Fuente, Brushes.Black, PosX, PosY)
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), Fuente, Brushes.Black, PosDescX, PosY, formatTipe)
            PosY = PosY + 15
            e.Graphics.DrawString("TOTAL PAGADO", Fuente, Brushes.Black, PosX, PosY)
            e.Graphics.DrawString(Format(TotalPagado, "###,##0.00"), Fuente, Brushes.Black, PosDescX, PosY, formatTipe)

            ' Only one page is produced, so rows drawn past the bottom of the paper are not
            ' carried to another page.
            e.HasMorePages = False
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Works only when the list already has rows. It reloads the pending invoices, so ones just
    ''' paid drop out, and it resets the displayed totals.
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
        Else
            CalcularTotales()
        End If

    End Sub
    ''' <summary>
    ''' For each ticked invoice it writes an abonocompra row for the full remaining balance and
    ''' marks the compra row Cancelado. It then writes one pagoproveedor row with TotalPagado. The
    ''' header values are set once on Abono, and only IdFactura and Abono change per row.
    ''' </summary>
    Private Sub PagarFacturas()
        Abono = New clsAbonoFactura
        Abono.Fecha = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Abono.TipoDocumento = "1"
        Abono.IdProveedor = lblCodigoProveedor.Text
        Abono.IdCaja = Terminal.Id
        Abono.IdCajero = Cajero.Id
        Abono.Saldo = 0
        Abono.MedioPago = cmbPago.Text
        Abono.TotalPagado = TotalPagado
        Dim cmd As MySqlCommand
        Try
            ' The abono rows, the status changes and the payment row are kept together: a failure
            ' part way rolls back what was written before it.
            Using Transaccion As New Transactions.TransactionScope()
            For i As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    Abono.IdFactura = ListView1.Items(i).SubItems(0).Text
                    ' The payment equals the whole balance from column 5, which is why Saldo is
                    ' written as 0 and the invoice is then marked Cancelado.
                    Abono.Abono = ListView1.Items(i).SubItems(5).Text
                    ConexionDB.Conectar()
                    cmd = New MySqlCommand("insert into abonocompra(IdCompra,Fecha,TipoDocumento,IdProveedor,IdCaja,IdCajero,Abono,Saldo,MedioPago)values(@IdCompra,@Fecha,@TipoDocumento,@IdProveedor,@IdCaja,@IdCajero,@Abono,@Saldo,@MedioPago)", Conexion)
                    cmd.Parameters.AddWithValue("@IdCompra", Abono.IdFactura)
                    cmd.Parameters.AddWithValue("@Fecha", Abono.Fecha)
                    cmd.Parameters.AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                    cmd.Parameters.AddWithValue("@IdProveedor", Abono.IdProveedor)
                    cmd.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
                    cmd.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
                    cmd.Parameters.AddWithValue("@Abono", Abono.Abono)
                    cmd.Parameters.AddWithValue("@Saldo", Abono.Saldo)
                    cmd.Parameters.AddWithValue("@MedioPago", Abono.MedioPago)
                    cmd.ExecuteNonQuery()
                    Dim UltimoId As Integer
                    ' LAST_INSERT_ID is per connection in MySQL, so it has to be read on this
                    ' connection before Desconectar.
                    Dim cmd2 As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
                    UltimoId = cmd2.ExecuteScalar
                    IdDocumento = UltimoId
                    ConexionDB.Desconectar()

                    ConexionDB.Conectar()

                    ' The status change is keyed by the invoice Id from column 0, the same Id used
                    ' for the abonocompra row.
                    Dim cmd3 As New MySqlCommand("Update compra set Estado = @Estado where Id = @Id", Conexion)
                    cmd3.Parameters.AddWithValue("@Estado", Cancelado)
                    cmd3.Parameters.AddWithValue("@Id", ListView1.Items(i).SubItems(0).Text)
                    cmd3.ExecuteNonQuery()
                    ConexionDB.Desconectar()

                End If
            Next
            ConexionDB.Conectar()
            ' One supplier payment row records the combined total of every invoice paid in this
            ' run, using the date and the cash register and cashier Ids of the abonos.
            cmd = New MySqlCommand("insert into pagoproveedor(Fecha,IdCaja,IdCajero,IdProveedor,Total)values(@Fecha,@IdCaja,@IdCajero,@IdProveedor,@Total)", Conexion)
            cmd.Parameters.AddWithValue("@Fecha", Abono.Fecha)
            cmd.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
            cmd.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
            cmd.Parameters.AddWithValue("@IdProveedor", Abono.IdProveedor)
            cmd.Parameters.AddWithValue("@Total", Abono.TotalPagado)
            cmd.ExecuteNonQuery()
            ConexionDB.Desconectar()
            Transaccion.Complete()
            End Using
            MessageBox.Show("Proceso realizado con exito : ")
        Catch ex As MySqlException
            MessageBox.Show("Error de Conexión a la Base de Datos: " + ex.Message)
        Finally
            ConexionDB.Desconectar()

        End Try
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Ticked rows get Cancelado in column 4 and add to TotalPagado, and unticked rows get
    ''' Pendiente and add to TotalSaldo. For example, ticked balances of 100.00 and 50.50 with one
    ''' unticked 30.00 give a pago of 150.500 and a saldo of 30.000.
    ''' </summary>
    Private Sub CalcularTotales()
        lblPago.Text = ""
        lblSaldo.Text = ""
        TotalPagado = 0
        TotalSaldo = 0
        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked Then
                ListView1.Items(i).SubItems(4).Text = Cancelado
                TotalPagado = TotalPagado + ListView1.Items(i).SubItems(5).Text
            Else
                TotalSaldo = TotalSaldo + ListView1.Items(i).SubItems(5).Text
                ListView1.Items(i).SubItems(4).Text = Pendiente
            End If
        Next
        lblPago.Text = TotalPagado + TotalPagado
        ' The labels show three decimals, while the list and the ticket show two.
        lblPago.Text = Format(TotalPagado, "#,###,##0.000")
        lblSaldo.Text = Format(TotalSaldo, "#,###,##0.000")
    End Sub
    Public Sub Print()
        'Imprimir a impresora
        prinTicket = New Printing.PrintDocument
        prinTicket.DocumentName = "Print of " & ListView1.Name
        ' The printer is taken from Terminal.ImpPtoVenta, and Print sends the document to it
        ' without showing a dialog.
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        Ratio = 1
        CurrRow = 0
        prinTicket.Print()
    End Sub
End Class
