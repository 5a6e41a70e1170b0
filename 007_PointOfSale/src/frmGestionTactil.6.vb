' Prints the sales ticket and handles line entry, line editing and navigation for the touch sales
' screen. The PrintPage handler lays out a receipt in one of two paper widths. It draws from the
' shared VariablesClases.Ticket settings, the header values in Variables and VariablesClases, the
' dgvDatos grid and the totals fields. A code typed in txtCodigo passes through
' Variables.PasaCodigo to CargarProducto, which adds a grid line; double-clicking a line edits it
' in a dialog, then SumarTotales refreshes the totals. LimpiarFactura resets the sale, and the
' buttons set Variables.NombreForm before opening other forms.
Imports MySql.Data.MySqlClient

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the whole receipt in one call, and Ticket.Medida picks the layout. Only the exact
    ''' values "80MM" and "58MM" draw anything, so any other value prints an empty page. The two
    ''' blocks use the same steps and differ only in font sizes, x offsets and row spacing.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage
        If VariablesClases.Ticket.Medida = "80MM" Then
            ' Called before any drawing starts; the page ends by drawing picQRCode.Image below the
            ' footer.
            GerarQRCode()

            Dim Cant As Double
            Dim Prod As String
            Dim Desc As Double

            Dim SubTotal As Double

            ' TryParse leaves the value at 0 when a total field cannot be parsed, so a bad field
            ' prints as 0.00 and printing goes on.
            Double.TryParse(txtSubTotal, SubTotal)
            Dim Descuento As Double
            Double.TryParse(txtDescuento, Descuento)
            Dim Exento As Double
            Double.TryParse(txtExento, Exento)
            Dim Gravado As Double
            Double.TryParse(txtGravado, Gravado)
            Dim Impuesto As Double
            Double.TryParse(txtImpuesto, Impuesto)
            Dim Totalfac As Double
            Double.TryParse(txtTotal, Totalfac)
            Dim precio As Double
            Dim Asterisco As String
            Dim Linea As String
            Dim NombreFactura As String = ""
            Dim TipoDoc As String = cmbDocumento.SelectedValue
            ' Maps the selected document type value to its printed title. A value outside "1" to
            ' "4" leaves the title empty, so the label prints as just " :".
            Select Case TipoDoc
                Case "1"
                    NombreFactura = "FACTURA"

                Case "2"
                    NombreFactura = "NOTA DEBITO"

                Case "3"
                    NombreFactura = "NOTA CREDITO"

                Case "4"
                    NombreFactura = "TIQUETE"

            End Select

            Dim formato As New StringFormat
            Dim formato1 As New StringFormat
            Dim formato2 As New StringFormat
            Dim f As New Font("Arial", 14, FontStyle.Bold)
            Dim f7 As New Font("Arial", 8, FontStyle.Regular)
            Dim f6 As New Font("Arial", 7, FontStyle.Regular)
            Try
                formato.Alignment = StringAlignment.Far

                formato1.Alignment = StringAlignment.Center

                formato2.Alignment = StringAlignment.Near

                ' top is the right edge of the right-aligned quantity column and topD is the y
                ' position of the first item row; prodDesc and ImpDesc are the x positions of the
                ' description and of the right edge of the amount column.
                Dim top As Integer = 40
                Dim topD As Integer = 365
                Dim prodDesc As Integer = 45
                Dim ImpDesc As Integer = 250
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado1, f, Brushes.Black, 0, 85)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado2, f7, Brushes.Black, 0, 105)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado3, f7, Brushes.Black, 0, 120)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado4, f7, Brushes.Black, 0, 135)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado5, f7, Brushes.Black, 0, 150)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado6, f7, Brushes.Black, 0, 165)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado7, f7, Brushes.Black, 0, 180)

                e.Graphics.DrawString("========================================", f7, Brushes.Black, 0, 200)
                e.Graphics.DrawString(NombreFactura + " :", f7, Brushes.Black, 0, 215)
                e.Graphics.DrawString(Variables.NumeroConsecutivo, f7, Brushes.Black, 70, 215)
                e.Graphics.DrawString("CLAVE NUMERICA :", f7, Brushes.Black, 0, 230)
                e.Graphics.DrawString(Variables.Clave, f6, Brushes.Black, 0, 245)
                e.Graphics.DrawString("CLIENTE :", f7, Brushes.Black, 0, 260)
                e.Graphics.DrawString(VariablesClases.Cliente.NombreComercial, f7, Brushes.Black, 70, 260)
                e.Graphics.DrawString("VENTA :", f7, Brushes.Black, 0, 275)
                ' Prints only the first 8 characters of the payment selection so it fits beside
                ' its label.
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), f7, Brushes.Black, 70, 275)
                e.Graphics.DrawString("FECHA :", f7, Brushes.Black, 0, 290)
                e.Graphics.DrawString(VariablesClases.Factura.Fecha, f7, Brushes.Black, 70, 290)
                e.Graphics.DrawString("CAJERO :", f7, Brushes.Black, 0, 305)
                e.Graphics.DrawString(VariablesClases.Cajero.Nombre, f7, Brushes.Black, 70, 305)

                e.Graphics.DrawString("========================================", f7, Brushes.Black, 0, 320)
                e.Graphics.DrawString("CANT", f7, Brushes.Black, 0, 335)
                e.Graphics.DrawString("DESCRIPCION", f7, Brushes.Black, 70, 335)
                e.Graphics.DrawString("IMPORTE", f7, Brushes.Black, 200, 335)

                e.Graphics.DrawString("========================================", f7, Brushes.Black, 10, 350)

                ' Prints one line per real grid row and skips the new-row placeholder. A cell
                ' whose Value is Nothing makes ToString throw, and the Catch below then shows the
                ' error.
                For Each row As DataGridViewRow In dgvDatos.Rows
                    If Not row.IsNewRow Then
                        Prod = row.Cells(1).Value.ToString
                        Double.TryParse(row.Cells(2).Value.ToString, Cant)
                        ' Column 5 is the value the line-edit dialog shows as the tax rate; any
                        ' value above zero marks the quantity with "*". For example, quantity "2"
                        ' with a rate of 13 prints "2*".
                        Double.TryParse(row.Cells(5).Value.ToString, precio)
                        Double.TryParse(row.Cells(7).Value.ToString, Desc)
                        If precio > 0 Then
                            Asterisco = "*"
                        Else
                            Asterisco = " "
                        End If
                        ' The raw cell text of the quantity is printed, not the parsed Cant value,
                        ' so edited values appear exactly as they were typed.
                        Linea = CStr(row.Cells(2).Value) + Asterisco

                        ' Far alignment with x = 40 makes the quantity end at x 40, so numbers of
                        ' different lengths line up on the right.
                        e.Graphics.DrawString(Linea, f7, Brushes.Black, top, topD, formato)
                        ' The description is cut to 18 characters so it does not run into the
                        ' amount column.
                        e.Graphics.DrawString(Mid(Prod, 1, 18), f7, Brushes.Black, prodDesc, topD)
                        ' Column 7 holds the line total. With the "###,##0.00" pattern, 12345.6
                        ' prints as 12,345.60, using the current culture's separators.
                        e.Graphics.DrawString(Format(Desc, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)

                        ' Each item row moves the cursor down 15 units, so the totals block starts
                        ' right after the last row that was printed.
                        topD = topD + 15
                    End If

                Next
                ' The totals labels and footer start at x 10, not at the quantity column's edge.
                top = 10
                e.Graphics.DrawString("========================================", f7, Brushes.Black, top, topD)
                topD = topD + 15

                ' Every totals row draws a left label and an amount right-aligned to ImpDesc, then
                ' moves topD down 15.
                e.Graphics.DrawString("SUB TOTAL ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(SubTotal, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("DESCUENTO", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Descuento, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)

                topD = topD + 15
                e.Graphics.DrawString("EXENTO  ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Exento, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("GRAVADO ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Gravado, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("IVA", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Impuesto, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("TOTAL", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Totalfac, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15

                e.Graphics.DrawString("========================================", f7, Brushes.Black, 10, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie1, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie2, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie3, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", f7, Brushes.Black, top, topD)

                topD = topD + 30
                ' The QR image is drawn 30 units below the last footer line, with its left edge at
                ' x 60.
                e.Graphics.DrawImage(picQRCode.Image, 60, topD)
                ' The ticket always takes one page, and no further PrintPage call is requested.
                e.HasMorePages = False

            Catch ex As Exception
                ' Any failure while drawing is shown to the user, and the page keeps whatever was
                ' drawn before the failure.
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The fonts and string formats are disposed whether drawing succeeded or failed.
                f.Dispose()
                f7.Dispose()
                f6.Dispose()
                formato.Dispose()
                formato1.Dispose()
                formato2.Dispose()
            End Try
        End If

        ' The narrow layout uses smaller fonts, tighter x offsets and 12-unit item rows.
        If VariablesClases.Ticket.Medida = "58MM" Then
            GerarQRCode()
            Dim Cant As Double
            Dim Prod As String
            Dim Desc As Double

            Dim SubTotal As Double
            Double.TryParse(txtSubTotal, SubTotal)
            Dim Descuento As Double
            Double.TryParse(txtDescuento, Descuento)
            Dim Exento As Double
            Double.TryParse(txtExento, Exento)
            Dim Gravado As Double
            Double.TryParse(txtGravado, Gravado)
            Dim Impuesto As Double
            Double.TryParse(txtImpuesto, Impuesto)
            Dim Totalfac As Double
            Double.TryParse(txtTotal, Totalfac)
            Dim precio As Double
            Dim Asterisco As String
            Dim Linea As String
            Dim NombreFactura As String = ""
            Dim TipoDoc As String = cmbDocumento.SelectedValue
            Select Case TipoDoc
                Case "1"
                    NombreFactura = "FACTURA"

                Case "2"
                    NombreFactura = "NOTA DEBITO"

                Case "3"
                    NombreFactura = "NOTA CREDITO"

                Case "4"
                    NombreFactura = "TIQUETE"

            End Select
            Dim formato As New StringFormat
            Dim formato1 As New StringFormat
            Dim formato2 As New StringFormat
            Dim f As New Font("Arial", 10, FontStyle.Bold)
            Dim f7 As New Font("Arial", 7, FontStyle.Regular)
            Dim f6 As New Font("Arial", 6, FontStyle.Regular)
            Try
                formato.Alignment = StringAlignment.Far

                formato1.Alignment = StringAlignment.Center

                formato2.Alignment = StringAlignment.Near

                Dim top As Integer = 20
                Dim topD As Integer = 345
                Dim prodDesc As Integer = 25
                Dim ImpDesc As Integer = 200

                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado1, f, Brushes.Black, 0, 60)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado2, f7, Brushes.Black, 0, 75)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado3, f7, Brushes.Black, 0, 90)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado4, f7, Brushes.Black, 0, 105)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado5, f7, Brushes.Black, 0, 120)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado6, f7, Brushes.Black, 0, 135)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado7, f7, Brushes.Black, 0, 150)
                e.Graphics.DrawString("================================", f7, Brushes.Black, 0, 170)
                e.Graphics.DrawString(NombreFactura + " :", f7, Brushes.Black, 0, 185)
                e.Graphics.DrawString(Variables.NumeroConsecutivo, f7, Brushes.Black, 60, 185)
                e.Graphics.DrawString("CLAVE NUMERICA :", f7, Brushes.Black, 0, 200)
                ' The numeric key is split over two lines in the narrow layout: characters 1 to 25
                ' go on the first line and up to 50 characters from position 26 go on the second.
                ' A key shorter than 26 characters leaves the second line empty.
                Dim clave As String = Mid(Variables.Clave, 1, 25)
                Dim clave2 As String = Mid(Variables.Clave, 26, 50)
                e.Graphics.DrawString(clave, f6, Brushes.Black, 0, 215)
                e.Graphics.DrawString(clave2, f6, Brushes.Black, 0, 230)
                e.Graphics.DrawString("CLIENTE :", f7, Brushes.Black, 0, 245)
                e.Graphics.DrawString(VariablesClases.Cliente.NombreComercial, f7, Brushes.Black, 60, 245)
                e.Graphics.DrawString("VENTA :", f7, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), f7, Brushes.Black, 60, 260)
                e.Graphics.DrawString("FECHA :", f7, Brushes.Black, 0, 275)
                e.Graphics.DrawString(VariablesClases.Factura.Fecha, f7, Brushes.Black, 60, 275)
                e.Graphics.DrawString("CAJERO :", f7, Brushes.Black, 0, 290)
                e.Graphics.DrawString(VariablesClases.Cajero.Nombre, f7, Brushes.Black, 60, 290)

                e.Graphics.DrawString("================================", f7, Brushes.Black, 0, 305)
                e.Graphics.DrawString("CANT", f7, Brushes.Black, 0, 315)
                e.Graphics.DrawString("DESCRIPCION", f7, Brushes.Black, 50, 315)
                e.Graphics.DrawString("IMPORTE", f7, Brushes.Black, 145, 315)

                e.Graphics.DrawString("================================", f7, Brushes.Black, 10, 330)

                For Each row As DataGridViewRow In dgvDatos.Rows
                    If Not row.IsNewRow Then
                        Prod = row.Cells(1).Value.ToString
                        Double.TryParse(row.Cells(2).Value.ToString, Cant)
                        Double.TryParse(row.Cells(5).Value.ToString, precio)
                        Double.TryParse(row.Cells(7).Value.ToString, Desc)
                        If precio > 0 Then
                            Asterisco = "*"
                        Else
                            Asterisco = " "
                        End If
                        Linea = CStr(row.Cells(2).Value) + Asterisco

                        ' The quantity ends at x 20 here, the description starts at 25 and amounts
                        ' end at 200.
                        e.Graphics.DrawString(Linea, f7, Brushes.Black, top, topD, formato)
                        ' Descriptions are cut to 16 characters for the narrower paper.
                        e.Graphics.DrawString(Mid(Prod, 1, 16), f7, Brushes.Black, prodDesc, topD)
                        e.Graphics.DrawString(Format(Desc, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                        ' Item rows advance 12 units here, tighter than the 15 used for the totals
                        ' below.
                        topD = topD + 12
                    End If

                Next
                top = 10
                e.Graphics.DrawString("================================", f7, Brushes.Black, top, topD)
                topD = topD + 15

                e.Graphics.DrawString("SUB TOTAL ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(SubTotal, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("DESCUENTO", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Descuento, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)

                topD = topD + 15
                e.Graphics.DrawString("EXENTO  ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Exento, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("GRAVADO ", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Gravado, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("IVA", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Impuesto, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15
                e.Graphics.DrawString("TOTAL", f7, Brushes.Black, top, topD)
                e.Graphics.DrawString(Format(Totalfac, "###,##0.00"), f7, Brushes.Black, ImpDesc, topD, formato)
                topD = topD + 15

                e.Graphics.DrawString("================================", f7, Brushes.Black, 10, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie1, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie2, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie3, f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", f7, Brushes.Black, top, topD)
                topD = topD + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", f7, Brushes.Black, top, topD)

                topD = topD + 30
                ' In the narrow layout the QR image is placed at x 50.
                e.Graphics.DrawImage(picQRCode.Image, 50, topD)
                e.HasMorePages = False
            Catch ex As Exception
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                f.Dispose()
                f7.Dispose()
                f6.Dispose()
                formato.Dispose()
                formato1.Dispose()
                formato2.Dispose()
            End Try
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Only Enter, character 13, triggers a lookup; Handled stops the key from reaching the
        ' text box. The trimmed code is passed through the shared PasaCodigo.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Variables.PasaCodigo = txtCodigo.Text.Trim
            CargarProducto()

        End If
    End Sub

    ''' <summary>
    ''' Reads VariablesClases.Producto right after ConsultasSQL.CargarDatosProducto, so that call
    ''' has to fill it from Variables.PasaCodigo first.
    ''' </summary>
    Public Sub CargarProducto()
        ConsultasSQL.CargarDatosProducto()
        txtCodigo.Text = VariablesClases.Producto.Codigo

        Descripcion = VariablesClases.Producto.Detalle
        ' The price is rounded to two decimals through a "0.00" string, so 12.3456 becomes 12.35
        ' before it reaches the line.
        Precio = CDbl(VariablesClases.Producto.Pvp.ToString("0.00"))
        ' A preset quantity is used only when it is positive; 0 or a negative value falls back to
        ' 1.
        If Variables.PasaCantidad > 0 Then
            Cantidad = Variables.PasaCantidad
        Else
            Cantidad = 1
        End If
        ' Descripcion, Precio and Cantidad are set before this call, so the new line uses the
        ' values just loaded.
        AgregarLineaDetalle()
    End Sub

    ''' <summary>
    ''' Replaces VariablesClases.Producto with a new instance and fills only its Detalle from the
    ''' first matching Productos row. Variables.Respuesta reports the result: True when found, False
    ''' when no row matches or an error occurs.
    ''' </summary>
    Public Sub CargarDetalle()
        VariablesClases.Producto = New clsProducto
        Try
            ConexionDB.Conectar()

            ' The code is passed as a separate parameter for the "?" placeholder, not joined into
            ' the WHERE text.
            Dim dr As MySqlDataReader = ConexionDB.buscar("Productos", "*", "WHERE Codigo=?", Variables.PasaCodigo)

            If ConexionDB.hayDatos(dr) Then
                dr.Read()
                Variables.Respuesta = True
                VariablesClases.Producto.Detalle = dr("Detalle").ToString

            Else
                MessageBox.Show("Registro no existe....", "Atención", MessageBoxButtons.OK)
                Variables.Respuesta = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar datos: " & ex.Message)
            Variables.Respuesta = False
        Finally
            ' The connection is closed on every path, including after an error.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the screen for a new sale: it clears the shared flags, sets PasaCodigo to "1",
    ''' reloads the customer, resets the selectors, zeroes the totals and empties the grid.
    ''' </summary>
    Public Sub LimpiarFactura()
        Variables.RespuestaH = ""
        Variables.Reenviado = False
        Variables.PasaCodigo = "1"
        lblActividadReceptor.Text = ""
        ' Runs after PasaCodigo is set to "1", so anything CargarCliente reads from PasaCodigo
        ' sees that value.
        CargarCliente()
        cmbPago.SelectedIndex = 0
        cmbMoneda.SelectedIndex = 0
        cmbDocumento.SelectedIndex = 3
        cmbReferencia.SelectedIndex = 0
        txtSubTotal = 0
        txtDescuento = 0
        txtExento = 0
        txtGravado = 0
        txtImpuesto = 0
        txtImpServicio = 0
        txtTotal = 0
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""
        ' Clearing the grid also clears what btnFacturas checks, so the invoice list can be opened
        ' again.
        dgvDatos.Rows.Clear()
        lblDispley.Text = "0.00"
        lblActividadEmisor.Text = VariablesClases.Empresa.CodigoActividad
    End Sub

    ''' <summary>
    ''' Opens the line editor for the double-clicked row and writes the edited values back into that
    ''' row. Columns are 0 code, 1 detail, 2 quantity, 3 price, 4 discount, 5 tax rate, 6 discount
    ''' amount and 7 line total.
    ''' </summary>
    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick

        Try
            Dim index As Integer = dgvDatos.CurrentRow.Index
            ' Stores the current row index in the form-level row field, where other members can
            ' read it while the dialog is open.
            row = index
            Using fEditar As New frmEditarLineaVenta

                fEditar.txtCodigo.Text = (dgvDatos.Item(0, index).Value.ToString)
                fEditar.txtDetalle.Text = (dgvDatos.Item(1, index).Value.ToString)
                ' The shared Detalle object is rebuilt from the grid cells. An empty cell or a
                ' non-numeric cell makes CDbl throw, and the Catch reports it.
                VariablesClases.Detalle = New clsFactura
                VariablesClases.Detalle.Cantidad = CDbl(dgvDatos.Item(2, index).Value)
                VariablesClases.Detalle.Precio = CDbl(dgvDatos.Item(3, index).Value.ToString)

                VariablesClases.Detalle.Descuento = CDbl(dgvDatos.Item(4, index).Value.ToString)
                VariablesClases.Detalle.Impuesto = CDbl(dgvDatos.Item(5, index).Value.ToString)
                VariablesClases.Detalle.MontoDescuento = CDbl(dgvDatos.Item(6, index).Value.ToString)

                VariablesClases.Detalle.TotalLinea = CDbl(dgvDatos.Item(7, index).Value.ToString)


                ' Values are shown with two decimals, so a quantity of 3 appears as 3.00.
                fEditar.txtCantidad.Text = VariablesClases.Detalle.Cantidad.ToString("0.00")
                fEditar.txtPrecio.Text = VariablesClases.Detalle.Precio.ToString("0.00")
                fEditar.txtDescuento.Text = VariablesClases.Detalle.Descuento.ToString("0.00")
                fEditar.txtTarifa.Text = VariablesClases.Detalle.Impuesto.ToString("0.00")
                fEditar.txtMontoDescuento.Text = VariablesClases.Detalle.MontoDescuento.ToString("0.00")

                fEditar.txtImporte.Text = VariablesClases.Detalle.TotalLinea.ToString("0.00")
                fEditar.ShowDialog()
                ' Whatever the dialog's boxes hold when it closes is written back as text into
                ' columns 2 to 7; the code and detail columns are never changed. Rows are
                ' addressed by e.RowIndex, and a header double-click (-1) throws into the Catch.
                dgvDatos.Rows(e.RowIndex).Cells(2).Value = (fEditar.txtCantidad.Text)
                dgvDatos.Rows(e.RowIndex).Cells(3).Value = (fEditar.txtPrecio.Text)
                dgvDatos.Rows(e.RowIndex).Cells(4).Value = (fEditar.txtDescuento.Text)
                dgvDatos.Rows(e.RowIndex).Cells(5).Value = (fEditar.txtTarifa.Text)
                dgvDatos.Rows(e.RowIndex).Cells(6).Value = (fEditar.txtMontoDescuento.Text)
                dgvDatos.Rows(e.RowIndex).Cells(7).Value = (fEditar.txtImporte.Text)
            End Using

            ' Totals are recomputed only after the Using block has disposed the dialog, so they
            ' reflect the values written back to the grid.
            SumarTotales()
            txtCodigo.Focus()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each navigation button first puts "GestionTactil" into the shared NombreForm, so the form it
    ''' opens can read which screen opened it. Then it shows that form as a non-modal MDI child of
    ''' Form1 and returns focus to the code box.
    ''' </summary>
    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click
        Variables.NombreForm = "GestionTactil"
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()
        txtCodigo.Focus()
    End Sub

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        Variables.NombreForm = "GestionTactil"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
        txtCodigo.Focus()
    End Sub

    Private Sub btnNuevoCliente_Click(sender As Object, e As EventArgs) Handles btnNuevoCliente.Click
        Variables.NombreForm = "GestionTactil"
        frmRegistroClientesNuevo.MdiParent = Form1
        frmRegistroClientesNuevo.Show()
        txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' The cash drawer form is a new instance shown modally and disposed once it closes.
    ''' </summary>
    Private Sub btnAbrirCajon_Click(sender As Object, e As EventArgs) Handles btnAbrirCajon.Click
        Variables.NombreForm = "GestionTactil"
        Dim fAbrirCajon As New frmAbrirCajon
        fAbrirCajon.ShowDialog()
        fAbrirCajon.Dispose()
        txtCodigo.Focus()
    End Sub

    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
        ' The invoice list cannot open while the grid has any rows; the sale must be finished or
        ' cancelled first.
        If dgvDatos.RowCount > 0 Then
            MessageBox.Show("Está en estado de facturación termine el proceso o puede cancelar...!!!", "Atención", MessageBoxButtons.OK)

        Else
            ' The previous response and reference labels are cleared so the list starts without an
            ' earlier selection.
            Variables.RespuestaH = ""
            lblCodigoReferencia.Text = ""
            lblClaveReferencia.Text = ""
            Variables.NombreForm = "GestionTactil"
            frmListaFacturaElectronica.MdiParent = Form1
            frmListaFacturaElectronica.Show()

        End If

    End Sub

    ''' <summary>
    ''' Opens the product viewer the same way as the other lookups: it sets the caller name, makes
    ''' the viewer an MDI child and returns focus to the code box.
    ''' </summary>
    Private Sub btnVerProducto_Click(sender As Object, e As EventArgs) Handles btnVerProducto.Click
        Variables.NombreForm = "GestionTactil"
        frmVerProducto.MdiParent = Form1
        frmVerProducto.Show()
        txtCodigo.Focus()
    End Sub
End Class
