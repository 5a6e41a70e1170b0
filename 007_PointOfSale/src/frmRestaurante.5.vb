' Prints a sales ticket for either 80MM or 58MM paper. The ticket is drawn from the document-type
' combo, the rows of dgvDatos, the form's total values and the Ticket, Cliente, Cajero and Factura
' data. The file also builds a 20-character consecutive number and a 50-character numeric key. It
' does this in a fixed order through shared fields: the company and invoice values are copied
' first, then the consecutive number is built, then an eight-digit random code is made, and
' finally the key is assembled from all of them. A separate routine loads a stored key into the
' reference labels and calls the lookup by key.
Imports System.Data
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports System.Text
Imports System.Net.Mime.MediaTypeNames
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports ZXing
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole ticket in one PrintPage pass, choosing the branch by the exact text of
    ''' Ticket.Medida. The 80MM and 58MM branches repeat the same steps and differ only in font
    ''' sizes, x and y positions, row spacing and truncation lengths. Any other Medida value draws
    ''' nothing on the page.
    ''' </summary>
    Private Sub prinTicket_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        ' 80MM layout: a 14 pt bold title, 8 pt body text and a 7 pt font for the long key.
        If Ticket.Medida = "80MM" Then
            ' Called before any drawing. The image drawn at the bottom of the ticket is read from
            ' picQRCode.Image.
            GerarQRCode()
            Dim Cantidad, Monto, Subtotal, Descuento, Exento, Gravado, IVA, Total As Double
            Dim DetallePro As String
            ' When TryParse fails, it sets the output to 0, so any unparsable total prints as 0.00
            ' instead of stopping the print.
            Double.TryParse(txtSubTotal, Subtotal)
            Double.TryParse(txtDescuento, Descuento)
            Double.TryParse(txtExento, Exento)
            Double.TryParse(txtGravado, Gravado)
            Double.TryParse(txtImpuesto, IVA)
            Double.TryParse(txtTotal, Total)
            Dim Impuesto As Double
            Dim Consumido As String
            Dim NombreImp As String = ""
            Dim iCodTipoDoc As String = cmbDocumento.SelectedValue
            ' Maps document-type codes "1" to "4" to a printed label. Any other value leaves
            ' NombreImp empty, so the ticket shows just " :" before the consecutive number.
            Select Case iCodTipoDoc
                Case "1"
                    NombreImp = "FACTURA"
                Case "2"
                    NombreImp = "NOTA DEBITO"
                Case "3"
                    NombreImp = "NOTA CREDITO"
                Case "4"
                    NombreImp = "TIQUETE"
            End Select


            Try
                Dim LineaDerecha As New StringFormat With {.Alignment = StringAlignment.Far}
                Dim LineaCentro As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim LineaIzquierda As New StringFormat With {.Alignment = StringAlignment.Near}
                Dim Arial16b As New Font("Arial", 14, FontStyle.Bold)
                Dim Arial10b As New Font("Arial", 8, FontStyle.Regular)
                Dim Arial8b As New Font("Arial", 7, FontStyle.Regular)
                ' Cantidadb is the right edge of the quantity column and Productob is the left
                ' edge of the description. Precio1b is the right edge of the amount. Valorb is the
                ' running y position, which starts just below the column header.
                Dim Cantidadb As Integer = 40
                Dim Valorb As Integer = 365
                Dim Productob As Integer = 45
                Dim Precio1b As Integer = 250

                ' Header lines use fixed y positions 15 units apart, so an empty Encabezado value
                ' leaves a blank gap instead of shifting the lines below it up.
                e.Graphics.DrawString(Ticket.Encabezado1, Arial16b, Brushes.Black, 0, 85)
                e.Graphics.DrawString(Ticket.Encabezado2, Arial10b, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado3, Arial10b, Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado4, Arial10b, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado5, Arial10b, Brushes.Black, 0, 150)
                e.Graphics.DrawString(Ticket.Encabezado6, Arial10b, Brushes.Black, 0, 165)
                e.Graphics.DrawString(Ticket.Encabezado7, Arial10b, Brushes.Black, 0, 180)
                e.Graphics.DrawString("========================================", Arial10b, Brushes.Black, 0, 200)
                e.Graphics.DrawString(NombreImp + " :", Arial10b, Brushes.Black, 0, 215)
                e.Graphics.DrawString(Variables.NumeroConsecutivo, Arial10b, Brushes.Black, 70, 215)
                e.Graphics.DrawString("CLAVE NUMERICA :", Arial10b, Brushes.Black, 0, 230)
                ' The key is printed on a single line in the smaller font. The 58MM branch splits
                ' it in two instead.
                e.Graphics.DrawString(Variables.Clave, Arial8b, Brushes.Black, 0, 245)
                e.Graphics.DrawString("CLIENTE :", Arial10b, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Cliente.NombreComercial, Arial10b, Brushes.Black, 70, 260)
                e.Graphics.DrawString("VENTA :", Arial10b, Brushes.Black, 0, 275)
                ' Only the first 8 characters of the payment text fit after the label.
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), Arial10b, Brushes.Black, 70, 275)
                e.Graphics.DrawString("FECHA :", Arial10b, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Factura.Fecha, Arial10b, Brushes.Black, 70, 290)
                e.Graphics.DrawString("CAJERO :", Arial10b, Brushes.Black, 0, 305)
                e.Graphics.DrawString(Cajero.Nombre, Arial10b, Brushes.Black, 70, 305)
                e.Graphics.DrawString("========================================", Arial10b, Brushes.Black, 0, 320)
                e.Graphics.DrawString("CANT", Arial10b, Brushes.Black, 0, 335)
                e.Graphics.DrawString("DESCRIPCION", Arial10b, Brushes.Black, 70, 335)
                e.Graphics.DrawString("IMPORTE", Arial10b, Brushes.Black, 200, 335)
                e.Graphics.DrawString("========================================", Arial10b, Brushes.Black, 10, 350)
                ' Skips the grid's placeholder new row. Every other row prints one line, in grid
                ' order.
                For Each rFila As DataGridViewRow In Me.dgvDatos.Rows
                    If (Not rFila.IsNewRow) Then
                        ' Cells 1, 2, 5 and 7 are read as description, quantity, tax and amount. A
                        ' cell whose Value is Nothing makes ToString throw, which jumps to the
                        ' Catch and stops the rest of the ticket.
                        DetallePro = rFila.Cells(1).Value.ToString()
                        Double.TryParse(rFila.Cells(2).Value.ToString(), Cantidad)
                        Double.TryParse(rFila.Cells(5).Value.ToString(), Impuesto)
                        Double.TryParse(rFila.Cells(7).Value.ToString(), Monto)

                        ' A line with a tax value above zero gets a trailing "*" after its
                        ' quantity. For example, quantity 2 with tax 13 prints "2*", while tax 0
                        ' prints "2 ".
                        Dim Validador As String = If(Impuesto > 0, "*", " ")
                        Consumido = CStr(rFila.Cells(2).Value) & Validador

                        ' With Far alignment, the drawing point is the right edge, so quantities
                        ' of any width end at x=Cantidadb.
                        e.Graphics.DrawString(Consumido, Arial10b, Brushes.Black, Cantidadb, Valorb, LineaDerecha)
                        e.Graphics.DrawString(Mid(DetallePro, 1, 18), Arial10b, Brushes.Black, Productob, Valorb)
                        ' The amount is right-aligned at Precio1b with thousands separators and
                        ' two decimals. For example, 1234.5 prints as "1,234.50" and 0 prints as
                        ' "0.00".
                        e.Graphics.DrawString(Format(Monto, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                        ' Each row moves the cursor down 15. With three rows, lines land at y=365,
                        ' 380 and 395, and the totals separator starts at 410.
                        Valorb += 15
                    End If
                Next
                ' From here Cantidadb is used as the left x for the totals labels, not as a right
                ' edge.
                Cantidadb = 10
                e.Graphics.DrawString("========================================", Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("SUB TOTAL ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Subtotal, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("DESCUENTO", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Descuento, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("EXENTO  ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Exento, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("GRAVADO ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Gravado, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("IVA", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(IVA, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("TOTAL", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Total, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("========================================", Arial10b, Brushes.Black, 10, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie1, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie2, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie3, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", Arial10b, Brushes.Black, Cantidadb, Valorb)
                ' A larger 30-unit gap separates the text from the image.
                Valorb += 30
                e.Graphics.DrawImage(picQRCode.Image, 60, Valorb)

                ' The ticket is always a single page, whatever the number of rows.
                e.HasMorePages = False
                Arial16b.Dispose()
                Arial10b.Dispose()
                Arial8b.Dispose()
                LineaDerecha.Dispose()
                LineaCentro.Dispose()
                LineaIzquierda.Dispose()

            Catch ex As Exception
                ' Any drawing or cell error is reported in a message box instead of escaping the
                ' print event.
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' 58MM layout: the same sequence as 80MM, with 10/7/6 pt fonts, a header starting higher
        ' and narrower columns.
        If Ticket.Medida = "58MM" Then
            GerarQRCode()
            Dim Cantidad, Monto, Subtotal, Descuento, Exento, Gravado, IVA, Total As Double
            Dim DetallePro As String
            Double.TryParse(txtSubTotal, Subtotal)
            Double.TryParse(txtDescuento, Descuento)
            Double.TryParse(txtExento, Exento)
            Double.TryParse(txtGravado, Gravado)
            Double.TryParse(txtImpuesto, IVA)
            Double.TryParse(txtTotal, Total)
            Dim Impuesto As Double
            Dim Consumido As String
            Dim NombreImp As String = ""
            Dim iCodTipoDoc As String = cmbDocumento.SelectedValue
            Select Case iCodTipoDoc
                Case "1"
                    NombreImp = "FACTURA"
                Case "2"
                    NombreImp = "NOTA DEBITO"
                Case "3"
                    NombreImp = "NOTA CREDITO"
                Case "4"
                    NombreImp = "TIQUETE"
            End Select


            Try
                Dim LineaDerecha As New StringFormat With {.Alignment = StringAlignment.Far}
                Dim LineaCentro As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim LineaIzquierda As New StringFormat With {.Alignment = StringAlignment.Near}
                Dim Arial16b As New Font("Arial", 10, FontStyle.Bold)
                Dim Arial10b As New Font("Arial", 7, FontStyle.Regular)
                Dim Arial8b As New Font("Arial", 6, FontStyle.Regular)
                Dim Cantidadb As Integer = 20
                ' Rows start at y=345 and advance 12 per row instead of 15, to fit more lines on
                ' the narrower ticket.
                Dim Valorb As Integer = 345
                Dim Productob As Integer = 25
                Dim Precio1b As Integer = 200

                e.Graphics.DrawString(Ticket.Encabezado1, Arial16b, Brushes.Black, 0, 60)
                e.Graphics.DrawString(Ticket.Encabezado2, Arial10b, Brushes.Black, 0, 75)
                e.Graphics.DrawString(Ticket.Encabezado3, Arial10b, Brushes.Black, 0, 90)
                e.Graphics.DrawString(Ticket.Encabezado4, Arial10b, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado5, Arial10b, Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado6, Arial10b, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado7, Arial10b, Brushes.Black, 0, 150)
                e.Graphics.DrawString("================================", Arial10b, Brushes.Black, 0, 170)
                e.Graphics.DrawString(NombreImp + " :", Arial10b, Brushes.Black, 0, 185)
                e.Graphics.DrawString(Variables.NumeroConsecutivo, Arial10b, Brushes.Black, 60, 185)
                e.Graphics.DrawString("CLAVE NUMERICA :", Arial10b, Brushes.Black, 0, 200)
                ' The 50-character key does not fit on one line here, so it is printed as
                ' characters 1–25 and then 26–50. Asking Mid for 50 characters from position 26
                ' simply returns the 25 that remain.
                Dim cadena1 As String = Mid(Variables.Clave, 1, 25)
                Dim cadena2 As String = Mid(Variables.Clave, 26, 50)
                e.Graphics.DrawString(cadena1, Arial8b, Brushes.Black, 0, 215)
                e.Graphics.DrawString(cadena2, Arial8b, Brushes.Black, 0, 230)
                e.Graphics.DrawString("CLIENTE :", Arial10b, Brushes.Black, 0, 245)
                e.Graphics.DrawString(Cliente.NombreComercial, Arial10b, Brushes.Black, 60, 245)
                e.Graphics.DrawString("VENTA :", Arial10b, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), Arial10b, Brushes.Black, 60, 260)
                e.Graphics.DrawString("FECHA :", Arial10b, Brushes.Black, 0, 275)
                e.Graphics.DrawString(Factura.Fecha, Arial10b, Brushes.Black, 60, 275)
                e.Graphics.DrawString("CAJERO :", Arial10b, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Cajero.Nombre, Arial10b, Brushes.Black, 60, 290)
                e.Graphics.DrawString("================================", Arial10b, Brushes.Black, 0, 305)
                e.Graphics.DrawString("CANT", Arial10b, Brushes.Black, 0, 315)
                e.Graphics.DrawString("DESCRIPCION", Arial10b, Brushes.Black, 50, 315)
                e.Graphics.DrawString("IMPORTE", Arial10b, Brushes.Black, 145, 315)
                e.Graphics.DrawString("================================", Arial10b, Brushes.Black, 10, 330)
                For Each rFila As DataGridViewRow In Me.dgvDatos.Rows
                    If (Not rFila.IsNewRow) Then
                        DetallePro = rFila.Cells(1).Value.ToString()
                        Double.TryParse(rFila.Cells(2).Value.ToString(), Cantidad)
                        Double.TryParse(rFila.Cells(5).Value.ToString(), Impuesto)
                        Double.TryParse(rFila.Cells(7).Value.ToString(), Monto)

                        Dim Validador As String = If(Impuesto > 0, "*", " ")
                        Consumido = CStr(rFila.Cells(2).Value) & Validador

                        e.Graphics.DrawString(Consumido, Arial10b, Brushes.Black, Cantidadb, Valorb, LineaDerecha)
                        ' The description is cut to 16 characters, against 18 on 80MM, so it does
                        ' not run into the amount column.
                        e.Graphics.DrawString(Mid(DetallePro, 1, 16), Arial10b, Brushes.Black, Productob, Valorb)
                        e.Graphics.DrawString(Format(Monto, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                        ' Rows are 12 units apart. For example, three rows print at y=345, 357 and
                        ' 369, and the separator then starts at 381.
                        Valorb += 12
                    End If
                Next
                Cantidadb = 10
                e.Graphics.DrawString("================================", Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("SUB TOTAL ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Subtotal, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("DESCUENTO", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Descuento, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("EXENTO  ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Exento, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("GRAVADO ", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Gravado, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("IVA", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(IVA, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("TOTAL", Arial10b, Brushes.Black, Cantidadb, Valorb)
                e.Graphics.DrawString(Format(Total, "###,##0.00"), Arial10b, Brushes.Black, Precio1b, Valorb, LineaDerecha)
                Valorb += 15
                e.Graphics.DrawString("================================", Arial10b, Brushes.Black, 10, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie1, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie2, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString(Ticket.Pie3, Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", Arial10b, Brushes.Black, Cantidadb, Valorb)
                Valorb += 30
                ' The image is placed at x=50 instead of 60 to suit the narrower paper.
                e.Graphics.DrawImage(picQRCode.Image, 50, Valorb)

                e.HasMorePages = False
                Arial16b.Dispose()
                Arial10b.Dispose()
                Arial8b.Dispose()
                LineaDerecha.Dispose()
                LineaCentro.Dispose()
                LineaIzquierda.Dispose()

            Catch ex As Exception
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when Factura.Consecutivo is empty. Otherwise it copies company and invoice
    ''' values into shared fields and then builds the consecutive number before the key. That order
    ''' is required, because CrearClaveNumerica checks and embeds NumeroConsecutivo. It also needs
    ''' the CodigoSeguridad made just before it.
    ''' </summary>
    Sub CrearClaveNumeroCosecutivo()
        If Factura.Consecutivo <> "" Then
            NumeroCedula = Empresa.Cedula
            CodigoPais = Empresa.CodigoPais
            TerminalPos = Empresa.Terminal
            CasaMatriz = Empresa.CasaMatriz
            NumeroFactura = Factura.Consecutivo.Trim
            TipoDocumento = Factura.TipoDocumento
            ' A fixed one-character value, which passes CrearClaveNumerica's single-character
            ' check.
            SituacionComprobante = "3"
            CrearNumeroConsecutivo()
            CodigoSeguridad = CrearCodigoSeguridad(8)
            CrearClaveNumerica()
        End If

    End Sub


    ''' <summary>
    ''' Checks the maximum length of each part, left-pads each with zeros and joins them into a
    ''' 20-character number. Errors are thrown with a message naming the part that is too long.
    ''' </summary>
    Sub CrearNumeroConsecutivo()
        Try
            If CasaMatriz.Trim.Length > 3 Then
                Throw New Exception("Casa Matiz no debe de superar los 3 caracteres")
            End If
            If TerminalPos.Trim.Length > 5 Then
                Throw New Exception("Número de terminal no debe de superar los 5 caracteres")
            End If
            If TipoDocumento.Trim.Length > 2 Then
                Throw New Exception("Tipo Comprobante no debe de superar los 2 caracteres")
            End If
            If NumeroFactura.Trim.Length > 10 Then
                Throw New Exception("Número Factura no debe de superar los 10 caracteres")
            End If
            ' Example: CasaMatriz "1", TerminalPos "1", TipoDocumento "1" and NumeroFactura "25"
            ' become "001", "00001", "01" and "0000000025". These join to "00100001010000000025",
            ' which is 3+5+2+10 = 20 characters.
            CasaMatriz = CasaMatriz.Trim.PadLeft(3, "0")
            TerminalPos = TerminalPos.Trim.PadLeft(5, "0")
            TipoDocumento = TipoDocumento.Trim.PadLeft(2, "0")
            NumeroFactura = NumeroFactura.Trim.PadLeft(10, "0")
            ' The parts are appended to whatever NumeroConsecutivo already holds. The result is 20
            ' characters only if it was empty before the call. Otherwise CrearClaveNumerica
            ' rejects it for not having exactly 20.
            NumeroConsecutivo = NumeroConsecutivo & CasaMatriz & TerminalPos & TipoDocumento & NumeroFactura
            If NumeroConsecutivo.Trim.Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds Clave from the date in dtpFecha and the shared fields filled by
    ''' CrearClaveNumeroCosecutivo. It fails with an exception when any piece has the wrong length
    ''' or the total is not exactly 50.
    ''' </summary>
    Sub CrearClaveNumerica()
        Try
            ' The day, month and year numbers are stored in fields that are used as text below,
            ' through Trim, Substring and PadLeft.
            Dia = dtpFecha.Value.Day
            Mes = dtpFecha.Value.Month
            Anno = dtpFecha.Value.Year
            ' A four-digit year keeps only its last two digits. For example, 2024 becomes "24".
            If Anno.Trim.Length = 4 Then
                Anno = Anno.Substring(2, 2)
            End If
            If CodigoPais.Trim.Length <> 3 Then
                Throw New Exception("Código país debe tener 3 caracteres")
            End If
            If Dia.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")
            End If
            If Mes.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")
            End If
            If Anno.Trim.Length > 2 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")
            End If
            If NumeroCedula.Trim.Length > 12 Then
                Throw New Exception("Número Identifiaccion de superar los 12 caracteres")
            End If
            If NumeroConsecutivo.Trim.Length <> 20 Then
                Throw New Exception("Número Consecutivo debe tener 20 caracteres")
            End If
            If SituacionComprobante.Trim.Length > 1 Then
                Throw New Exception("Situacion Comprobante debe tener un caracter")
            End If
            If CodigoSeguridad.Trim.Length > 8 Then
                Throw New Exception("Codigo seguridad no debe de superar los 8 caracteres")
            End If
            ' Single-digit days and months gain a leading zero; for example, day 5 becomes "05".
            ' The cedula is padded to 12, so a 9-digit cedula gets three leading zeros.
            Dia = Dia.PadLeft(2, "0")
            Mes = Mes.PadLeft(2, "0")
            Anno = Anno.PadLeft(2, "0")
            NumeroCedula = NumeroCedula.PadLeft(12, "0")
            ' Lengths add up as 3 country + 2 day + 2 month + 2 year + 12 cedula + 20 consecutive
            ' + 1 situation + 8 security code = 50.
            Clave = CodigoPais & Dia & Mes & Anno & NumeroCedula & NumeroConsecutivo & SituacionComprobante & CodigoSeguridad
            ' The earlier checks only limit maximum lengths, so short pieces are caught here. For
            ' example, a 7-digit security code gives 49 characters and throws.
            If Clave.Length <> 50 Then
                Throw New Exception("Clave inválida, debe de tener 50 caracteres")
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns longitud random decimal digits taken from cryptographic random bytes. A longitud of
    ''' zero or less returns an empty string.
    ''' </summary>
    Private Function CrearCodigoSeguridad(ByVal longitud As Integer) As String
        Dim caracteres As String = "1234567890"
        Dim resultado As New StringBuilder
        Dim num As New RNGCryptoServiceProvider
        Dim bytes(0) As Byte

        ' Interlocked.Decrement lowers longitud and returns the new value. The second argument,
        ' longitud + 1, is then evaluated on the lowered value, so it equals the old value. The
        ' loop therefore runs while the old value is above zero. For longitud 8, the old values
        ' are 8 down to 1, giving 8 digits, and the loop stops when the old value is 0.
        While 0 < Math.Max(Threading.Interlocked.Decrement(longitud), longitud + 1)
            Do
                num.GetBytes(bytes)
            Loop While bytes(0) >= 250
            ' The remainder picks a digit from the string by position. For example, byte 37 gives
            ' 37 Mod 10 = 7, which selects "8", because the string begins with "1".
            resultado.Append(caracteres(bytes(0) Mod caracteres.Length))
        End While
        Return resultado.ToString
    End Function
    ''' <summary>
    ''' Clears the form, shows PasaClave as the reference key, derives the reference code from that
    ''' key, runs the lookup by key and then returns focus to the product code box.
    ''' </summary>
    Sub BuscarFacturasRechazadas()
        LimpiarParaReenevio()
        lblClaveReferencia.Text = PasaClave
        ' In the key layout built by CrearClaveNumerica, positions 22–41 hold the consecutive
        ' number. Within it, positions 30–31 are its two-digit document type, for example "01"
        ' from the 20-character example above.
        lblCodigoReferencia.Text = Mid(lblClaveReferencia.Text.Trim, 30, 2)
        ConsultaFacturaClave()
        txtCodigo.Focus()
    End Sub
End Class
