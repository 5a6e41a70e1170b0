' Lists one supplier's pending credit purchases with each purchase's remaining balance. It opens
' the payment dialog for a chosen purchase and prints a ticket summarising the list. cmdBuscar
' opens the supplier list form. CargarProveedor fills the supplier name and code, then calls
' CargarFacturas, which queries MySQL for that code and fills ListView1 and the totals TotalSaldo
' and TotalPagado. The payment dialog and the ticket both read ListView1 by column index, so they
' depend on the column order that CargarFacturas builds.
Imports MySql.Data.MySqlClient

Public Class frmListaComprasCredito

    ''' <summary>
    ''' Print resets Ratio to 1 and CurrRow to 0 before each print job.
    ''' </summary>
    Protected Ratio As Single = 0 '*** para el ticket
    Protected CurrRow As Integer = 0 '*** ticket
    ''' <summary>
    ''' Sum of remaining balances and of payments over the rows from the last CargarFacturas. The
    ''' ticket prints both at its foot, so they match what is on screen.
    ''' </summary>
    Dim TotalSaldo As Double '*** Reportes
    Dim TotalPagado As Double '*** Reportes

    Dim Cancelado As String = "Cancelado"
    ''' <summary>
    ''' Estado value that CargarFacturas_old filters on; CargarFacturas passes the same text as a
    ''' literal.
    ''' </summary>
    Dim Pendiente As String = "Pendiente"

    ''' <summary>
    ''' Win32 calls that the Load handler uses to take Close out of this window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, _
    ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, _
    ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "frmListaComprasCredito"
        ' frmListaProveedores is the default form instance, opened as an MDI child of Form1, after
        ' this form's name is stored in the shared NombreForm.
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub
    Private Sub frmListaComprasCredito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim lResult As Integer
        ' Removing Close from the system menu also disables the title-bar close button, so
        ' cmdSalir is the way out of this form.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        lResult = RemoveMenu(hMenu, &HF060, 0)
    End Sub
    Sub CargarProveedor()
        ' CargarDatosProveedor fills the shared Proveedor record. Its Id must be in
        ' lblCodigoProveedor before CargarFacturas runs, because the query filters on that label.
        CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
        CargarFacturas()
    End Sub

    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        ' FocusedItem is read below, so the handler stops unless a row is selected.
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Seleccione factura.....!!!!")
            Exit Sub
        End If
        Dim Abonos As New frmAbonoCompra
        Abonos.lblCodigoProveedor.Text = lblCodigoProveedor.Text
        Abonos.lblNumero.Text = ListView1.FocusedItem.Text
        Abonos.lblNombre.Text = ListView1.FocusedItem.SubItems(1).Text
        ' Column 5 is the balance (Total minus payments) as formatted by CargarFacturas, not the
        ' original purchase total.
        Abonos.lblTotal.Text = ListView1.FocusedItem.SubItems(5).Text
        ' ShowDialog blocks until the payment dialog closes. The list is not reloaded afterwards;
        ' cmdActualizar does that.
        Abonos.ShowDialog()
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Print()
    End Sub

    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click
        CargarFacturas()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws the whole ticket: company header, document data, one line per ListView1 row (purchase
    ''' id, state, balance), then the totals. Coordinates use the printer's default unit of
    ''' hundredths of an inch.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage
        Try
            Dim Codigo As String
            Dim Producto As String
            Dim Precio As String

            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Far

            Dim sfa As New StringFormat
            sfa.Alignment = StringAlignment.Center

            Dim df As New StringFormat
            df.Alignment = StringAlignment.Near

            Dim _Font As New Font("Arial", 15, FontStyle.Bold)

            _Font.Dispose()
            _Font = New Font("Arial", 14, FontStyle.Bold)
            ' Empresa, Terminal and Cajero are shared records; their values are printed as they
            ' stand when the page is drawn.
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, _Font, Brushes.Black, 0, 85)
            _Font.Dispose()
            _Font = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, _Font, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, _Font, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, _Font, Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Fax, _Font, Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, _Font, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, _Font, Brushes.Black, 0, 180)

            _Font.Dispose()
            _Font = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("========================================", _Font, Brushes.Black, 0, 200)
            e.Graphics.DrawString("DOCUMENTO :", _Font, Brushes.Black, 0, 215)
            e.Graphics.DrawString("100", _Font, Brushes.Black, 70, 215)

            e.Graphics.DrawString("PROVEEDOR :", _Font, Brushes.Black, 0, 230)
            e.Graphics.DrawString(txtNombreProveedor.Text, _Font, Brushes.Black, 70, 230)

            e.Graphics.DrawString("FECHA :", _Font, Brushes.Black, 0, 245)
            e.Graphics.DrawString(Date.Now, _Font, Brushes.Black, 70, 245)

            e.Graphics.DrawString("CAJA :", _Font, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, _Font, Brushes.Black, 70, 260)

            e.Graphics.DrawString("CAJERO :", _Font, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, _Font, Brushes.Black, 70, 275)

            e.Graphics.DrawString("========================================", _Font, Brushes.Black, 0, 305)

            e.Graphics.DrawString("FACT", _Font, Brushes.Black, 0, 320)
            e.Graphics.DrawString("ESTADO", _Font, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", _Font, Brushes.Black, 200, 320)

            e.Graphics.DrawString("========================================", _Font, Brushes.Black, 10, 335)

            Dim x As Integer = 70
            Dim y As Integer = 350
            Dim x1 As Integer = 100
            Dim x2 As Integer = 250
            ' Each row moves y down by 15. With three rows, y ends at 395, so the separator prints
            ' at 395, TOTAL SALDO at 410 and TOTAL PAGADO at 425.
            For I As Integer = 0 To ListView1.Items.Count - 1 Step 1
                Codigo = ListView1.Items(I).SubItems(0).Text
                ' Column 4 holds Estado, which is printed under the ESTADO heading.
                Producto = ListView1.Items(I).SubItems(4).Text
                Precio = Trim(ListView1.Items(I).SubItems(5).Text)

                ' With a point origin and Far alignment the text ends at x, so ids right-align on
                ' 70 and amounts on x2 = 250.
                e.Graphics.DrawString(Codigo, _Font, Brushes.Black, x, y, sf)
                e.Graphics.DrawString(Producto, _Font, Brushes.Black, x1, y)
                ' Column 5 is already formatted text. CDbl parses it back so it can be
                ' reformatted, and a value that fails to parse ends the page in the Catch.
                e.Graphics.DrawString(Format(CDbl(Precio), "###,##0.00"), _Font, Brushes.Black, x2, y, sf)
                y += 15
            Next

            x = 10
            e.Graphics.DrawString("========================================", _Font, Brushes.Black, x, y)
            y += 15
            e.Graphics.DrawString("TOTAL SALDO", _Font, Brushes.Black, x, y)
            ' TotalSaldo and TotalPagado are the values left by the last CargarFacturas, not
            ' recomputed from the rows drawn above.
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), _Font, Brushes.Black, x2, y, sf)

            y += 15
            e.Graphics.DrawString("TOTAL PAGADO", _Font, Brushes.Black, x, y)
            e.Graphics.DrawString(Format(TotalPagado, "###,##0.00"), _Font, Brushes.Black, x2, y, sf)

            ' The ticket is one page, however many rows ListView1 holds.
            e.HasMorePages = False
            _Font.Dispose()
            sf.Dispose()
            sfa.Dispose()
            df.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The inner join to AbonoCompra lists only purchases with at least one payment row. This
    ''' routine does not reset or add to TotalSaldo or TotalPagado.
    ''' </summary>
    Sub CargarFacturas_old()
        Dim resta As Double = 0
        Dim Total As Double = 0
        ConexionDB.Conectar()
        Dim cmd As MySqlCommand = New MySqlCommand("SELECT Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, Sum(AbonoCompra.Abono) AS SumaDeAbono, Proveedores.NombreComercial, Compra.IdProveedor
                                     FROM Proveedores INNER JOIN (Compra INNER JOIN AbonoCompra ON Compra.Id = AbonoCompra.IdCompra) ON (Proveedores.Id = Compra.IdProveedor) AND (Proveedores.Id = AbonoCompra.IdProveedor)
                                     GROUP BY Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, Proveedores.NombreComercial, Compra.IdProveedor
                                     HAVING (((Compra.Estado)=@Pendiente) AND ((Compra.IdProveedor)=@IdProveedor));", Conexion)
        cmd.Parameters.AddWithValue("@Pendiente", Pendiente)
        cmd.Parameters.AddWithValue("@IdProveedor", lblCodigoProveedor.Text.Trim)
        Dim dr As MySqlDataReader

        Try
            With ListView1
                .Items.Clear()
                .View = View.Details
                .GridLines = True
                .FullRowSelect = True
            End With
            dr = cmd.ExecuteReader
            Dim Item As ListViewItem
            Item = New ListViewItem
            Dim dFecha As DateTime
            While dr.Read
                resta = dr.Item("SumaDeAbono").ToString
                Total = dr.Item("Total").ToString
                Item = ListView1.Items.Add(CStr(dr.Item("Id")))
                Item.SubItems.Add(dr.Item("NombreComercial").ToString)
                Item.SubItems.Add(dr.Item("MedioPago").ToString)
                dFecha = CDate(dr.Item("Fecha").ToString)
                Item.SubItems.Add(Format(dFecha, "dd/MM/yyyy"))
                Item.SubItems.Add(dr.Item("Estado").ToString)
                ' Balance is the purchase total minus the sum of its payments, as in
                ' CargarFacturas.
                Total = Total - resta
                Item.SubItems.Add(Format(Total, "#,###,##0.00"))
            End While
            ConexionDB.Desconectar()
        Catch ex As MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            cmd = Nothing
            dr = Nothing
        End Try
    End Sub
    Public Sub CargarFacturas()
        Dim resta As Double = 0
        Dim Total As Double = 0

        Try
            ' Opening the connection inside Try lets Finally disconnect even when the query fails.
            ConexionDB.Conectar()

            ' Purchases with no AbonoCompra row are listed too, because of the left join;
            ' HAVING then keeps this supplier's rows whose Estado is "Pendiente".
            Dim cmd As New MySqlCommand("SELECT Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, Sum(AbonoCompra.Abono) AS SumaDeAbono, Proveedores.NombreComercial, Compra.IdProveedor " &
                                    "FROM Proveedores INNER JOIN (Compra LEFT JOIN AbonoCompra ON (Compra.Id = AbonoCompra.IdCompra) AND (Compra.IdProveedor = AbonoCompra.IdProveedor)) ON (Proveedores.Id = Compra.IdProveedor) " &
                                    "GROUP BY Compra.Id, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total, Proveedores.NombreComercial, Compra.IdProveedor " &
                                    "HAVING Compra.Estado = @Pendiente AND Compra.IdProveedor = @IdProveedor;", Conexion)
            cmd.Parameters.AddWithValue("@Pendiente", "Pendiente")
            cmd.Parameters.AddWithValue("@IdProveedor", lblCodigoProveedor.Text.Trim())

            ' Using closes the reader before Finally disconnects the connection.
            Using dr As MySqlDataReader = cmd.ExecuteReader()
                With ListView1
                    .Items.Clear()
                    .View = View.Details
                    .GridLines = True
                    .FullRowSelect = True
                End With

                Dim Item As ListViewItem
                Dim dFecha As DateTime
                ' The totals are reset only after ExecuteReader succeeds, so a failed query keeps
                ' the previous totals and rows.
                TotalSaldo = 0
                TotalPagado = 0

                While dr.Read
                    ' SUM over no matched payment rows is NULL, so resta becomes 0 and the full
                    ' total is the balance. Example: Total 1000 with payments of 300 and 200 gives
                    ' resta 500 and a balance of 500, adding 500 to both TotalSaldo and
                    ' TotalPagado.
                    resta = If(IsDBNull(dr.Item("SumaDeAbono")), 0, Convert.ToDouble(dr.Item("SumaDeAbono")))
                    Total = Convert.ToDouble(dr.Item("Total"))
                    Item = New ListViewItem(CStr(dr.Item("Id")))
                    Item.SubItems.Add(dr.Item("NombreComercial").ToString)
                    Item.SubItems.Add(dr.Item("MedioPago").ToString)
                    dFecha = Convert.ToDateTime(dr.Item("Fecha"))
                    ' The column order built here (Id, NombreComercial, MedioPago, Fecha, Estado,
                    ' balance) is what the payment dialog and the ticket index into.
                    Item.SubItems.Add(dFecha.ToString("dd/MM/yyyy"))
                    Item.SubItems.Add(dr.Item("Estado").ToString)
                    Total = Total - resta
                    TotalSaldo += Total
                    TotalPagado += resta
                    Item.SubItems.Add(Total.ToString("#,###,##0.00"))
                    ListView1.Items.Add(Item)
                End While
            End Using

        Catch ex As MySqlException
            ' Only MySqlException is caught here; other exceptions propagate, but Finally still
            ' disconnects.
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as cmdAbonos: it opens the payment dialog for the
    ''' focused row.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Seleccione factura.....!!!!")
            Exit Sub
        End If
        Dim Abonos As New frmAbonoCompra
        Abonos.lblCodigoProveedor.Text = lblCodigoProveedor.Text
        Abonos.lblNumero.Text = ListView1.FocusedItem.Text
        Abonos.lblNombre.Text = ListView1.FocusedItem.SubItems(1).Text
        Abonos.lblTotal.Text = ListView1.FocusedItem.SubItems(5).Text
        Abonos.ShowDialog()
    End Sub
    Public Sub Print()
        ' Because prinTicket is wired with Handles, assigning a new PrintDocument moves the
        ' PrintPage handler to the new instance.
        prinTicket = New Drawing.Printing.PrintDocument
        prinTicket.DocumentName = "Print of " & ListView1.Name
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        Ratio = 1
        CurrRow = 0
        ' Print runs the job, raising PrintPage once since the handler sets HasMorePages to False.
        prinTicket.Print()
    End Sub
End Class
