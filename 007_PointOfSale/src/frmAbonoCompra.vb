' Records a partial payment against a credit purchase and prints a receipt for it. On load, the
' form removes the window's Close command, fills the payment-method combo and prepares the shared
' Abono object with the purchase number shown in lblNumero. cmdAbonos computes the remaining
' balance and inserts one AbonoCompra row. It keeps that row's Id in IdDocumento and, when the
' balance reaches zero, marks the purchase Cancelado before refreshing the credit-purchase list.
' Print sends a PrintDocument to the terminal's printer, and its PrintPage handler draws the
' receipt from the form's labels and IdDocumento, so printing after a payment shows that payment's
' document number.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Public Class frmAbonoCompra
    ''' <summary>
    ''' Win32 imports used only during Load to strip the Close command, so the window is closed
    ''' through cmdSalir.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Int32, ByVal bRevert As Int32) As Int32
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Int32, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32

    Protected Ratio As Single = 0
    Protected CurrRow As Int32 = 0

    ''' <summary>
    ''' Set from LAST_INSERT_ID after a successful insert and printed as the receipt's document
    ''' number; it stays 0 until a payment is saved.
    ''' </summary>
    Dim IdDocumento As Integer
    ''' <summary>
    ''' Totals shared between the payment handler and the receipt; cmdAbonos resets them to 0 before
    ''' each attempt.
    ''' </summary>
    Dim TotalFactura As Double = 0
    Dim TotalAbono As Double = 0
    Dim TotalSaldo As Double = 0

    ''' <summary>
    ''' Written to compra.Estado once a payment leaves the balance at zero.
    ''' </summary>
    Dim Cancelado As String = "Cancelado"
    Dim Pendiente As String = "Pendiente"
    Private Sub frmAbonoCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dim hMenu As Int32 = GetSystemMenu(Me.Handle, 0)
        Dim retval As Int32 = RemoveMenu(hMenu, &HF060, 0)


        ' Setting SelectedIndex to 0 inside CargarPagos throws if no payment methods were loaded.
        CargarPagos()

        Abono = New clsAbonoFactura
        ' lblNumero must already hold an integer when the form loads, or CInt throws here.
        Abono.IdFactura = CInt(lblNumero.Text)

    End Sub

    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        TotalAbono = 0
        TotalSaldo = 0
        TotalFactura = 0

        Try
            ' CDbl throws InvalidCastException for empty or non-numeric text, so a bad amount
            ' stops the handler before anything is saved.
            TotalFactura = CDbl(lblTotal.Text)
            TotalAbono = CDbl(txtAbono.Text)
        Catch ex As InvalidCastException
            MessageBox.Show("MONTO NO VALIDO: " & ex.Message)
            Exit Sub
        End Try
        ' Example: total 100.00 and abono 40.00 give a saldo of 60.00, shown with two decimals.
        TotalSaldo = Val(TotalFactura) - Val(TotalAbono)

        lblSaldo.Text = TotalSaldo.ToString("0.00")

        Abono.IdFactura = CInt(lblNumero.Text)
        ' Formatted as a MySQL-style datetime literal and sent as text.
        Abono.Fecha = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")


        Abono.TipoDocumento = "1"

        Abono.IdProveedor = CInt(lblCodigoProveedor.Text)
        Abono.IdCaja = Terminal.Id
        Abono.IdCajero = Cajero.Id
        Abono.Abono = TotalAbono.ToString("0.00")
        Abono.Saldo = TotalSaldo.ToString("0.00")
        Abono.MedioPago = cmbPago.Text

        ' The payment is checked against the purchase total in lblTotal, and anything larger is
        ' rejected without touching the database.
        If TotalAbono > TotalFactura Then
            MessageBox.Show("ABONO NO PUEDE SER MAYOR AL SALDO: ")
        Else
            Try

                If TotalAbono <= TotalFactura Then

                    'abonomosss
                    Conectar()
                    Dim comando As New MySqlCommand("insert into AbonoCompra(IdCompra,Fecha,TipoDocumento,IdProveedor,IdCaja,IdCajero,Abono,Saldo,MedioPago)" _
& "values(@IdCompra,@Fecha,@TipoDocumento,@IdProveedor,@IdCaja,@IdCajero,@Abono,@Saldo,@MedioPago)", Conexion)
                    comando.Parameters.AddWithValue("@IdCompra", Abono.IdFactura)
                    comando.Parameters.AddWithValue("@Fecha", Abono.Fecha)
                    comando.Parameters.AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                    comando.Parameters.AddWithValue("@IdProveedor", Abono.IdProveedor)
                    comando.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
                    comando.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
                    comando.Parameters.AddWithValue("@Abono", Abono.Abono)
                    comando.Parameters.AddWithValue("@Saldo", Abono.Saldo)
                    comando.Parameters.AddWithValue("@MedioPago", Abono.MedioPago)
                    comando.ExecuteNonQuery()


                    ' LAST_INSERT_ID is tracked per connection, so it must run on the same
                    ' Conexion as the insert and before Desconectar.
                    Dim comando4 As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
                    IdDocumento = CInt(comando4.ExecuteScalar())

                    Desconectar()
                End If


                ' The saldo text is converted to a number for this comparison, so "0.00" equals 0.
                ' Example: total 100.00 paid with 100.00 marks the purchase Cancelado.
                If lblSaldo.Text = 0 Then
                    Conectar()
                    Dim comand35 As New MySqlCommand("Update compra set Estado =@Estado where Id =@Id", Conexion)
                    comand35.Parameters.AddWithValue("@Estado", Cancelado)
                    comand35.Parameters.AddWithValue("@Id", Abono.IdFactura)
                    comand35.ExecuteNonQuery()
                    Desconectar()
                End If

                MessageBox.Show("Proceso realizado con exito : ")


            Catch ex As MySqlException
                ' Only MySqlException is caught here; other exception types leave the handler from
                ' inside the Try.
                MessageBox.Show("Error de Conexión a la Base de Datos: " & ex.Message)
            Finally
                ' Closes the connection even when a command throws partway through.
                Desconectar()
            End Try

            ' These steps also run after a database error, so the button is disabled after any
            ' completed save attempt.
            frmListaComprasCredito.CargarFacturas()

            cmdAbonos.Enabled = False


        End If
    End Sub


    Private Sub prinTicket_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        ' Amounts are re-read from the form, so the receipt shows the last computed saldo and the
        ' amount still in the text box.
        TotalSaldo = CDbl(lblSaldo.Text)
        TotalAbono = CDbl(txtAbono.Text)


        Dim p1 As Integer
        Dim y As Integer

        Dim p2 As Integer
        Dim p3 As Integer


        Try
            'Titulo
            Dim p As New StringFormat

            ' With Far alignment, the x passed to DrawString is the right edge of the text, which
            ' right-aligns the number and total columns.
            p.Alignment = StringAlignment.Far
            'Centrar
            Dim FormatoCentro As New StringFormat
            FormatoCentro.Alignment = StringAlignment.Center


            Dim FormatoIzquierda As New StringFormat
            FormatoIzquierda.Alignment = StringAlignment.Near


            Dim Fuente As New Font("Arial", 15, FontStyle.Bold)

            ' Each Font is disposed before the variable is reassigned, so the GDI resources of the
            ' replaced font are released.
            Fuente.Dispose()
            Fuente = New Font("Arial", 14, FontStyle.Bold)

            e.Graphics.DrawString(Empresa.NombreComercial, Fuente, Brushes.Black, 0, 85)

            Fuente.Dispose()
            Fuente = New Font("Arial", 8, FontStyle.Regular)

            e.Graphics.DrawString(Empresa.Representante, Fuente, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, Fuente, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, Fuente, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Fax, Fuente, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion1, Fuente, Brushes.Black, 0, 165)

            e.Graphics.DrawString(Empresa.CorreoElectronico, Fuente, Brushes.Black, 0, 180)


            '=======================================================================================================================
            Fuente.Dispose()
            Fuente = New Font("Arial", 8, FontStyle.Regular)

            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 0, 200)

            e.Graphics.DrawString("DOC :", Fuente, Brushes.Black, 0, 215)
            e.Graphics.DrawString(IdDocumento, Fuente, Brushes.Black, 70, 215)

            e.Graphics.DrawString("PROVEEDOR :", Fuente, Brushes.Black, 0, 230)
            e.Graphics.DrawString(lblNombre.Text, Fuente, Brushes.Black, 70, 230)

            e.Graphics.DrawString("FECHA :", Fuente, Brushes.Black, 0, 245)
            e.Graphics.DrawString(Date.Now, Fuente, Brushes.Black, 70, 245)

            e.Graphics.DrawString("CAJA :", Fuente, Brushes.Black, 0, 260)
            e.Graphics.DrawString(Terminal.Nombre, Fuente, Brushes.Black, 70, 260)

            e.Graphics.DrawString("CAJERO :", Fuente, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Cajero.Nombre, Fuente, Brushes.Black, 70, 275)

            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 0, 305)

            e.Graphics.DrawString("FACT", Fuente, Brushes.Black, 0, 320)
            e.Graphics.DrawString("CLIENTE", Fuente, Brushes.Black, 100, 320)
            e.Graphics.DrawString("TOTAL", Fuente, Brushes.Black, 200, 320)

            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, 10, 335)

            p1 = 50
            y = 350

            p2 = 60
            p3 = 250


            e.Graphics.DrawString(lblNumero.Text, Fuente, Brushes.Black, p1, y, p)
            ' The name is cut to its first 15 characters so it fits between the number and total
            ' columns.
            e.Graphics.DrawString(Mid(lblNombre.Text, 1, 15), Fuente, Brushes.Black, p2, y)
            e.Graphics.DrawString(lblTotal.Text, Fuente, Brushes.Black, p3, y, p)

            y += 15

            p1 = 10

            e.Graphics.DrawString("========================================", Fuente, Brushes.Black, p1, y)
            y += 15

            e.Graphics.DrawString("SALDO ", Fuente, Brushes.Black, p1, y)
            ' Format groups thousands and keeps two decimals, e.g. 1234.5 prints as 1,234.50.
            e.Graphics.DrawString(Format(TotalSaldo, "###,##0.00"), Fuente, Brushes.Black, p3, y, p)

            y += 15
            e.Graphics.DrawString("TOTAL PAGADO", Fuente, Brushes.Black, p1, y)
            e.Graphics.DrawString(Format(TotalAbono, "###,##0.00"), Fuente, Brushes.Black, p3, y, p)

            ' The receipt is always a single page.
            e.HasMorePages = False
            Fuente.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Print()
    End Sub

    Private Sub CargarPagos()
        Conectar()
        ' Loads the payment methods ordered by Id, limited to four, into cmbPago and selects the
        ' first one.
        cargarCombo("MediosPago", "Id,Nombre", "order by Id LIMIT 4", cmbPago)
        cmbPago.SelectedIndex = 0
        Desconectar()

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub
    Public Sub Print()

        ' A new PrintDocument is created on each print; because the field is handled with Handles,
        ' prinTicket_PrintPage stays attached to the new instance.
        prinTicket = New PrintDocument()
        prinTicket.DocumentName = "Print of "
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta

        Ratio = 1
        CurrRow = 0
        ' Print raises PrintPage, where the receipt is drawn.
        prinTicket.Print()

    End Sub
End Class
