' Records a partial or full payment against the credit invoice shown on the form, and prints a
' receipt for it. On load, the window's Close command is removed, the payment-method combo is
' filled and the shared Abono object is created. Clicking cmdAbonos works out the new balance and
' inserts an abonoventa row. It keeps that row's generated Id in IdDocumento and marks the invoice
' Cancelado when the balance reaches zero. Printing reads that Id, plus the balance and payment
' from the form's controls, so the receipt's document number is only set once a payment has been
' posted.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Management
Imports PointOfSale.ConexionDB
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Public Class frmAbonoFactura

    '//BAJAR ITEM DEL MENU DEL FORM
    <DllImport("USER32", EntryPoint:="GetSystemMenu", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function GetSystemMenu(ByVal hwnd As Integer, ByVal bRevert As Integer) _
    As Integer
    End Function

    <DllImport("USER32", EntryPoint:="RemoveMenu", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function RemoveMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    End Function

    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0
    ''' <summary>
    ''' Id generated for the abonoventa row of the last payment posted from this form; it stays 0
    ''' until one is posted and is printed as DOC on the receipt.
    ''' </summary>
    Dim IdDocumento As Integer
    ''' <summary>
    ''' Totals shared between the payment handler and the ticket printer; the printer reloads
    ''' balance and payment from the form's controls instead of trusting these values.
    ''' </summary>
    Dim TotalFactura As Double = 0.0
    Dim TotalAbono As Double = 0.0
    Dim TotalSaldo As Double = 0.0
    ''' <summary>
    ''' Invoice state written when a payment brings the balance to zero.
    ''' </summary>
    Dim Cancelado As String = "Cancelado"
    Dim Pendiente As String = "Pendiente"

    '//****************************************
    Private Sub frmAbonoFactura_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)  '// The X button 
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dim result As Integer = RemoveMenu(hMenu, &HF060, 0)

        ' Payment methods must be loaded before posting, since MedioPago is taken from the combo's
        ' text.
        CargarPagos()
        ' Abono is not declared in this class; each load replaces any earlier instance with a new
        ' one.
        Abono = New clsAbonoFactura
        Abono.IdFactura = lblNumero.Text

    End Sub

    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click

        ' Cleared before parsing; TryParse also sets each value to 0 when its text is not a
        ' number.
        TotalAbono = 0.0
        TotalSaldo = 0.0
        TotalFactura = 0.0


        ' Both the invoice amount and the typed payment must parse as Double, otherwise nothing is
        ' posted.
        If Not Double.TryParse(lblTotal.Text, TotalFactura) OrElse Not Double.TryParse(txtAbono.Text, TotalAbono) Then
            MessageBox.Show("ABONO NO VALIDO: ")
            Exit Sub
        End If
        ' Example: total 100.00 and payment 40 give a balance of 60.00; a payment of 100 gives
        ' 0.00, which later closes the invoice.
        TotalSaldo = Val(TotalFactura) - Val(TotalAbono)
        lblSaldo.Text = TotalSaldo.ToString("0.00")


        Abono.IdFactura = lblNumero.Text
        ' Stored as text in MySQL's datetime layout.
        Abono.Fecha = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Abono.TipoDocumento = "1"
        Abono.IdCliente = lblCodigoCliente.Text
        Abono.IdCaja = Terminal.Id
        Abono.IdCajero = Cajero.Id
        Abono.Abono = TotalAbono.ToString("0.00")
        Abono.Saldo = TotalSaldo.ToString("0.00")
        Abono.MedioPago = cmbPago.Text

        ' Rejects a payment larger than the amount due; an equal amount is allowed and settles the
        ' invoice.
        If TotalAbono > TotalFactura Then
            MessageBox.Show("ABONO NO PUEDE SER MAYOR AL SALDO: ")
            Exit Sub
        End If

        Try

            If TotalAbono <= TotalFactura Then
                ConexionDB.Conectar()
                Dim Cmd As New MySqlCommand("insert into abonoventa(IdFactura,Fecha,TipoDocumento,IdCliente,IdCaja,IdCajero,Abono,Saldo,MedioPago)values(@IdFactura,@Fecha,@TipoDocumento,@IdCliente,@IdCaja,@IdCajero,@Abono,@Saldo,@MedioPago)", Conexion)
                Cmd.Parameters.AddWithValue("@IdFactura", Abono.IdFactura)
                Cmd.Parameters.AddWithValue("@Fecha", Abono.Fecha)
                Cmd.Parameters.AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                Cmd.Parameters.AddWithValue("@IdCliente", Abono.IdCliente)
                Cmd.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
                Cmd.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
                Cmd.Parameters.AddWithValue("@Abono", Abono.Abono)
                Cmd.Parameters.AddWithValue("@Saldo", Abono.Saldo)
                Cmd.Parameters.AddWithValue("@MedioPago", Abono.MedioPago)
                Cmd.ExecuteNonQuery()

                ' MySQL keeps LAST_INSERT_ID per connection, so this must run on the same
                ' connection as the insert and before Desconectar.
                Dim comm As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
                IdDocumento = comm.ExecuteScalar
                ConexionDB.Desconectar()
            End If

            ' The label text is converted to Double for this comparison, so "0.00" counts as zero
            ' and the invoice is marked Cancelado.
            If lblSaldo.Text = 0.0 Then
                ConexionDB.Conectar()
                Dim Cmd As New MySqlCommand("Update factura set Estado = @Estado where Id = @Id", Conexion)
                Cmd.Parameters.AddWithValue("@Estado", Cancelado)
                Cmd.Parameters.AddWithValue("@Id", Abono.IdFactura)
                Cmd.ExecuteNonQuery()
                ConexionDB.Desconectar()
            End If

            MessageBox.Show("Proceso realizado con exito : ")

        Catch ex As MySqlException
            MessageBox.Show("Error de Conexión a la Base de Datos: " & ex.Message)
        Finally
            ' Closes the connection even when a query throws partway through.
            ConexionDB.Desconectar()
        End Try

        ' Refreshes the credit invoice list through its default form instance so the new payment
        ' state shows there.
        frmListaFacturasCredito.CargarFacturas()

        ' Disabled after every attempt that reaches the database, so the same payment is not
        ' posted twice from this form; nothing here enables it again.
        cmdAbonos.Enabled = False

    End Sub


    Private Sub prinTicket_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prinTicket.PrintPage

        ' Balance and payment are read back from the controls by implicit conversion, so both must
        ' hold numeric text when the page is drawn.
        TotalSaldo = lblSaldo.Text
        TotalAbono = txtAbono.Text

        Try
            Dim strFormat As New StringFormat()
            strFormat.Alignment = StringAlignment.Far
            Dim drawFormat As New StringFormat()
            drawFormat.Alignment = StringAlignment.Center
            Dim NearFormat As New StringFormat()
            NearFormat.Alignment = StringAlignment.Near

            Dim fuente As New Drawing.Font("Arial", 15, FontStyle.Bold)

            fuente.Dispose()
            fuente = New Drawing.Font("Arial", 14, FontStyle.Bold)
            ' Header lines come from the shared Empresa settings, spaced 15 units apart down the
            ' page.
            e.Graphics.DrawString(Empresa.NombreComercial, fuente, Brushes.Black, 0, 85)

            fuente.Dispose()
            fuente = New Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, fuente, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, fuente, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, fuente, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Fax, fuente, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion1, fuente, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, fuente, Brushes.Black, 0, 180)

            fuente.Dispose()
            fuente = New Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("========================================", fuente, Brushes.Black, 0, 200)

            e.Graphics.DrawString("DOC :", fuente, Brushes.Black, 0, 215)
            ' Prints 0 when no payment has been posted since the form opened.
            e.Graphics.DrawString(IdDocumento, fuente, Brushes.Black, 70, 215)
            e.Graphics.DrawString("CLIENTE :", fuente, Brushes.Black, 0, 230)
            e.Graphics.DrawString(lblNombre.Text, fuente, Brushes.Black, 70, 230)
            e.Graphics.DrawString("FECHA :", fuente, Brushes.Black, 0, 245)
            e.Graphics.DrawString(Date.Now, fuente, Brushes.Black, 70, 245)
            e.Graphics.DrawString("CAJA :", fuente, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, fuente, Brushes.Black, 70, 260)
            e.Graphics.DrawString("CAJERO :", fuente, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, fuente, Brushes.Black, 70, 275)
            e.Graphics.DrawString("========================================", fuente, Brushes.Black, 0, 305)

            e.Graphics.DrawString("FACT", fuente, Brushes.Black, 0, 320)
            e.Graphics.DrawString("CLIENTE", fuente, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", fuente, Brushes.Black, 200, 320)
            e.Graphics.DrawString("========================================", fuente, Brushes.Black, 10, 335)

            Dim Pos As Integer = 50
            Dim PosY As Integer = 350
            Dim PosIni As Integer = 60
            Dim PosFin As Integer = 250
            ' strFormat right-aligns, so the invoice number ends at x 50 and the total ends at x
            ' 250, while the name starts at x 60 and is cut to its first 15 characters.
            e.Graphics.DrawString(lblNumero.Text, fuente, Brushes.Black, Pos, PosY, strFormat)
            e.Graphics.DrawString(Mid(lblNombre.Text, 1, 15), fuente, Brushes.Black, PosIni, PosY)
            e.Graphics.DrawString(lblTotal.Text, fuente, Brushes.Black, PosFin, PosY, strFormat)

            PosY = PosY + 15

            Pos = 10
            e.Graphics.DrawString("========================================", fuente, Brushes.Black, Pos, PosY)
            PosY = PosY + 15

            e.Graphics.DrawString("SALDO ", fuente, Brushes.Black, Pos, PosY)
            ' Example: a balance of 1234.5 prints as 1,234.50.
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), fuente, Brushes.Black, PosFin, PosY, strFormat)
            PosY = PosY + 15
            e.Graphics.DrawString("TOTAL PAGADO", fuente, Brushes.Black, Pos, PosY)
            e.Graphics.DrawString(Format(TotalAbono, "###,##0.00"), fuente, Brushes.Black, PosFin, PosY, strFormat)

            fuente.Dispose()
            strFormat.Dispose()
            drawFormat.Dispose()
            NearFormat.Dispose()

            ' The whole receipt fits on a single page.
            e.HasMorePages = False
        Catch ex As Exception
            ' Drawing errors are shown to the user instead of propagating out of the print call.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    '//CARGAR PAGOS
    Private Sub CargarPagos()

        ConexionDB.Conectar()

        Dim Tabla As String = "mediospago"
        Dim Campos As String = "Id,Nombre"
        ' Only the first four payment methods by Id are offered.
        Dim Condicion As String = "order by Id LIMIT 4"
        ConexionDB.cargarCombo(Tabla, Campos, Condicion, cmbPago)
        ' Selects the first method by default; the table needs at least one row, or this
        ' assignment throws.
        cmbPago.SelectedIndex = 0

        ConexionDB.Desconectar()

    End Sub
    '//************************************************

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click

        Print()

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        Close()

    End Sub

    Sub Print()

        ' A fresh PrintDocument is assigned on each print; because the handler is wired with
        ' Handles, PrintPage follows the new instance.
        prinTicket = New System.Drawing.Printing.PrintDocument
        prinTicket.DocumentName = "Print of "
        ' Sends the ticket to the point-of-sale printer configured for this terminal.
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta

        Ratio = 1
        CurrRow = 0
        ' Print raises PrintPage, which draws the receipt.
        prinTicket.Print()

    End Sub

End Class
