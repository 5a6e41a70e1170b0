' Prints a sales ticket for the current document on 80 mm or 58 mm paper, and builds the
' 20-character consecutive number and 50-character numeric key that the ticket shows.
' CrearClaveNumeroCosecutivo validates the company and invoice fields and copies them into shared
' form-level variables. It then calls CrearNumeroConsecutivo, CrearCodigoSeguridad and
' CrearClaveNumerica in that order, because the key embeds both the consecutive number and the
' security code. The PrintPage handler later reads NumeroConsecutivo and Clave from those same
' variables, together with the grid rows and the total text boxes. BuscarFacturasRechazadas loads
' a stored key into the reference labels and takes the document type code from it.
Imports MessagingToolkit.QRCode.Codec
Imports System.Text
Imports System.Math

Partial Public Class frmFactura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole ticket on a single page, and Ticket.Medida picks one of two layouts, "80MM"
    ''' or "58MM"; any other value draws nothing. Both layouts follow the same sequence of sections
    ''' but differ in fonts, coordinates, name truncation, row spacing, key wrapping and footer
    ''' lines. Totals are read from the form's text boxes rather than summed from the grid, so the
    ''' printed totals are whatever those boxes show.
    ''' </summary>
    Private Sub prinTicket_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        If Ticket.Medida = "80MM" Then
            ' Runs before any drawing; the QR image placed at the foot of the ticket is taken from
            ' picQRCode.Image.
            GerarQRCode()
            Dim sNombre As String
            Dim nCantidad As Double
            Dim nPreciOriginal As Double
            Dim nDescuento As Double
            Dim fImporte As Double
            Dim nSubTotal As Double
            Dim nTotalExento As Double
            Dim nTotalGravado As Double
            Dim nImpuesto As Double
            Dim nTotalLinea As Double
            ' TryParse leaves a total at 0 when its text box is empty or not a number, so a bad
            ' total prints as 0.00 instead of stopping the print.
            Double.TryParse(txtSubTotal.Text, nSubTotal)
            Double.TryParse(txtDescuento.Text, nDescuento)
            Double.TryParse(txtExento.Text, nTotalExento)
            Double.TryParse(txtGravado.Text, nTotalGravado)
            Double.TryParse(txtImpuesto.Text, nImpuesto)
            Double.TryParse(txtTotal.Text, nTotalLinea)
            Dim sExentoTXT As String
            Dim sExentoLinea As String

            Dim Titulo As String = ""
            ' Document type codes 1 to 4 map to the printed title; any other selected value leaves
            ' Titulo empty, so that header line shows only " :".
            Select Case CStr(cmbDocumento.SelectedValue)
                Case "1"
                    Titulo = "FACTURA"
                Case "2"
                    Titulo = "NOTA DEBITO"
                Case "3"
                    Titulo = "NOTA CREDITO"
                Case "4"
                    Titulo = "TIQUETE"
            End Select


            Try
                ' This will align characters to the right 
                Dim stringFormatRight As New StringFormat
                ' With a point origin, Far alignment makes the x coordinate the right edge of the
                ' text, which is how quantities end at nX and amounts end at nX2.
                stringFormatRight.Alignment = StringAlignment.Far
                Dim stringFormatLeft As New StringFormat
                stringFormatLeft.Alignment = StringAlignment.Center
                Dim stringFormatCentro As New StringFormat
                stringFormatCentro.Alignment = StringAlignment.Near

                Dim MyFontEncabezado As New Font("Arial", 14, FontStyle.Bold)
                Dim MyFontNormal As New Font("Arial", 8, FontStyle.Regular)
                Dim MyFontPie As New Font("Arial", 7, FontStyle.Regular)
                ' nX is the right edge of the quantity column, nX1 the left edge of the
                ' description and nX2 the right edge of the amount column; nY starts just below
                ' the rule drawn at y 350 and moves down 15 units per item.
                Dim nX As Integer = 40
                Dim nY As Integer = 365
                Dim nX1 As Integer = 45
                Dim nX2 As Integer = 250

                'Encabezado
                e.Graphics.DrawString(Ticket.Encabezado1, MyFontEncabezado, Brushes.Black, 0, 85)
                e.Graphics.DrawString(Ticket.Encabezado2, MyFontNormal, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado3, MyFontNormal, Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado4, MyFontNormal, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado5, MyFontNormal, Brushes.Black, 0, 150)
                e.Graphics.DrawString(Ticket.Encabezado6, MyFontNormal, Brushes.Black, 0, 165)
                e.Graphics.DrawString(Ticket.Encabezado7, MyFontNormal, Brushes.Black, 0, 180)
                e.Graphics.DrawString("========================================", MyFontNormal, Brushes.Black, 0, 200)
                e.Graphics.DrawString(Titulo & " :", MyFontNormal, Brushes.Black, 0, 215)
                e.Graphics.DrawString(NumeroConsecutivo, MyFontNormal, Brushes.Black, 70, 215)
                e.Graphics.DrawString("CLAVE NUMERICA :", MyFontNormal, Brushes.Black, 0, 230)
                ' The key is drawn whole in the smaller footer font on its own line, while the 58
                ' mm layout splits it across two lines.
                e.Graphics.DrawString(Clave, MyFontPie, Brushes.Black, 0, 245)
                e.Graphics.DrawString("CLIENTE :", MyFontNormal, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Cliente.NombreComercial, MyFontNormal, Brushes.Black, 70, 260)
                e.Graphics.DrawString("VENTA :", MyFontNormal, Brushes.Black, 0, 275)
                ' Only the first 8 characters of the payment type text are printed.
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), MyFontNormal, Brushes.Black, 70, 275)
                e.Graphics.DrawString("FECHA :", MyFontNormal, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Factura.Fecha, MyFontNormal, Brushes.Black, 70, 290)
                e.Graphics.DrawString("CAJERO :", MyFontNormal, Brushes.Black, 0, 305)
                e.Graphics.DrawString(Cajero.Nombre, MyFontNormal, Brushes.Black, 70, 305)
                e.Graphics.DrawString("========================================", MyFontNormal, Brushes.Black, 0, 320)

                e.Graphics.DrawString("CANT", MyFontNormal, Brushes.Black, 0, 335)
                e.Graphics.DrawString("DESCRIPCION", MyFontNormal, Brushes.Black, 70, 335)

                e.Graphics.DrawString("IMPORTE", MyFontNormal, Brushes.Black, 200, 335)

                e.Graphics.DrawString("========================================", MyFontNormal, Brushes.Black, 10, 350)


                ' Cells are read by position: 1 is the description, 2 the quantity, 5 the original
                ' price and 7 the line amount, so reordering the grid columns changes what is
                ' printed. A cell whose Value is Nothing makes ToString throw; the Catch below
                ' reports it, and the page keeps only what was drawn before that row.
                For Each rRow As DataGridViewRow In dgvDatos.Rows

                    If Not rRow.IsNewRow Then
                        sNombre = rRow.Cells(1).Value.ToString
                        Double.TryParse(rRow.Cells(2).Value.ToString, nCantidad)
                        Double.TryParse(rRow.Cells(5).Value.ToString, nPreciOriginal)
                        Double.TryParse(rRow.Cells(7).Value.ToString, fImporte)

                        ' A line is marked with * when its original price parses to more than 0:
                        ' quantity "3" with price 1500 prints "3*", and with price 0 it prints "3
                        ' ".
                        sExentoTXT = If(nPreciOriginal > 0, "*", " ")
                        sExentoLinea = CStr(rRow.Cells(2).Value) & sExentoTXT

                        e.Graphics.DrawString(sExentoLinea, MyFontNormal, Brushes.Black, nX, nY, stringFormatRight)
                        e.Graphics.DrawString(Mid(sNombre, 1, 18), MyFontNormal, Brushes.Black, nX1, nY)
                        ' Amounts use thousands separators and two decimals, so 1234.5 prints as
                        ' 1,234.50 and 0 as 0.00, each ending at x 250.
                        e.Graphics.DrawString(Format(fImporte, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                        nY = nY + 15
                    End If
                Next

                ' The summary block starts at the left margin wherever the last item row left nY,
                ' so a long item list pushes the totals, footer and QR image further down the same
                ' page.
                nX = 10
                e.Graphics.DrawString("========================================", MyFontNormal, Brushes.Black, nX, nY)
                nY = nY + 15
                e.Graphics.DrawString("SUB TOTAL ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nSubTotal, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("DESCUENTO", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nDescuento, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("EXENTO  ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalExento, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("GRAVADO ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalGravado, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("IVA", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nImpuesto, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("TOTAL", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalLinea, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("========================================", MyFontNormal, Brushes.Black, 10, nY)
                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie1, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie2, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie3, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie4, MyFontPie, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie5, MyFontPie, Brushes.Black, nX, nY)


                ' A double step leaves a gap before the QR image, whose top-left corner sits at x
                ' 60.
                nY = nY + 30
                e.Graphics.DrawImage(picQRCode.Image, 60, nY)
                ' Setting this to False ends the job after this page, so anything pushed past the
                ' bottom edge is not carried onto a second page.
                e.HasMorePages = False
                MyFontEncabezado.Dispose()
                MyFontNormal.Dispose()
                MyFontPie.Dispose()
                stringFormatRight.Dispose()
                stringFormatLeft.Dispose()
                stringFormatCentro.Dispose()

            Catch ex As Exception

                ' Any error during drawing is shown to the user and swallowed, and the print event
                ' still completes with whatever was already drawn.
                MessageBox.Show("ERROR: " & ex.Message, "Administrador",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
        ' Same sequence as the 80 mm layout, with smaller fonts, tighter coordinates and 12-unit
        ' item rows.
        If Ticket.Medida = "58MM" Then
            GerarQRCode()
            Dim sNombre As String
            Dim nCantidad As Double
            Dim nPreciOriginal As Double
            Dim nDescuento As Double
            Dim fImporte As Double
            Dim nSubTotal As Double
            Dim nTotalExento As Double
            Dim nTotalGravado As Double
            Dim nImpuesto As Double
            Dim nTotalLinea As Double
            Double.TryParse(txtSubTotal.Text, nSubTotal)
            Double.TryParse(txtDescuento.Text, nDescuento)
            Double.TryParse(txtExento.Text, nTotalExento)
            Double.TryParse(txtGravado.Text, nTotalGravado)
            Double.TryParse(txtImpuesto.Text, nImpuesto)
            Double.TryParse(txtTotal.Text, nTotalLinea)
            Dim sExentoTXT As String
            Dim sExentoLinea As String
            Dim sClave1 As String
            Dim sClave2 As String

            Dim Titulo As String = ""
            Select Case CStr(cmbDocumento.SelectedValue)
                Case "1"
                    Titulo = "FACTURA"
                Case "2"
                    Titulo = "NOTA DEBITO"
                Case "3"
                    Titulo = "NOTA CREDITO"
                Case "4"
                    Titulo = "TIQUETE"
            End Select


            Try
                ' This will align characters to the right 
                Dim stringFormatRight As New StringFormat
                stringFormatRight.Alignment = StringAlignment.Far
                Dim stringFormatLeft As New StringFormat
                stringFormatLeft.Alignment = StringAlignment.Center
                Dim stringFormatCentro As New StringFormat
                stringFormatCentro.Alignment = StringAlignment.Near

                Dim MyFontEncabezado As New Font("Arial", 10, FontStyle.Bold)
                Dim MyFontNormal As New Font("Arial", 7, FontStyle.Regular)
                Dim MyFontPie As New Font("Arial", 6, FontStyle.Regular)

                '58 mm
                Dim nX As Integer = 20
                ' Item rows start at y 345, below the rule at y 330; quantities end at x 20,
                ' descriptions start at x 25 and amounts end at x 200.
                Dim nY As Integer = 345
                Dim nX1 As Integer = 25
                Dim nX2 As Integer = 200
                'Encabezado
                e.Graphics.DrawString(Ticket.Encabezado1, MyFontEncabezado, Brushes.Black, 0, 60)
                e.Graphics.DrawString(Ticket.Encabezado2, MyFontNormal, Brushes.Black, 0, 75)
                e.Graphics.DrawString(Ticket.Encabezado3, MyFontNormal, Brushes.Black, 0, 90)
                e.Graphics.DrawString(Ticket.Encabezado4, MyFontNormal, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado5, MyFontNormal, Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado6, MyFontNormal, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado7, MyFontNormal, Brushes.Black, 0, 150)
                e.Graphics.DrawString("================================", MyFontNormal, Brushes.Black, 0, 170)
                e.Graphics.DrawString(Titulo & " :", MyFontNormal, Brushes.Black, 0, 185)
                e.Graphics.DrawString(NumeroConsecutivo, MyFontNormal, Brushes.Black, 60, 185)
                e.Graphics.DrawString("CLAVE NUMERICA :", MyFontNormal, Brushes.Black, 0, 200)

                ' The key is printed as two lines: Mid from position 1 takes characters 1 to 25,
                ' and Mid from position 26 takes characters 26 to 50, because Mid stops at the end
                ' of the 50-character string.
                sClave1 = Mid(Clave, 1, 25)
                sClave2 = Mid(Clave, 26, 50)
                e.Graphics.DrawString(sClave1, MyFontPie, Brushes.Black, 0, 215)
                e.Graphics.DrawString(sClave2, MyFontPie, Brushes.Black, 0, 230)

                e.Graphics.DrawString("CLIENTE :", MyFontNormal, Brushes.Black, 0, 245)
                e.Graphics.DrawString(Cliente.NombreComercial, MyFontNormal, Brushes.Black, 60, 245)
                e.Graphics.DrawString("VENTA :", MyFontNormal, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), MyFontNormal, Brushes.Black, 60, 260)
                e.Graphics.DrawString("FECHA :", MyFontNormal, Brushes.Black, 0, 275)
                e.Graphics.DrawString(Factura.Fecha, MyFontNormal, Brushes.Black, 60, 275)
                e.Graphics.DrawString("CAJERO :", MyFontNormal, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Cajero.Nombre, MyFontNormal, Brushes.Black, 60, 290)
                e.Graphics.DrawString("================================", MyFontNormal, Brushes.Black, 0, 305)

                e.Graphics.DrawString("CANT", MyFontNormal, Brushes.Black, 0, 315)
                e.Graphics.DrawString("DESCRIPCION", MyFontNormal, Brushes.Black, 50, 315)

                e.Graphics.DrawString("IMPORTE", MyFontNormal, Brushes.Black, 145, 315)

                e.Graphics.DrawString("================================", MyFontNormal, Brushes.Black, 10, 330)


                For Each rRow As DataGridViewRow In dgvDatos.Rows

                    If Not rRow.IsNewRow Then
                        sNombre = rRow.Cells(1).Value.ToString
                        Double.TryParse(rRow.Cells(2).Value.ToString, nCantidad)
                        Double.TryParse(rRow.Cells(5).Value.ToString, nPreciOriginal)
                        Double.TryParse(rRow.Cells(7).Value.ToString, fImporte)

                        sExentoTXT = If(nPreciOriginal > 0, "*", " ")
                        sExentoLinea = CStr(rRow.Cells(2).Value) & sExentoTXT

                        e.Graphics.DrawString(sExentoLinea, MyFontNormal, Brushes.Black, nX, nY, stringFormatRight)
                        ' Descriptions are cut to 16 characters here instead of 18, to fit the
                        ' narrower column.
                        e.Graphics.DrawString(Mid(sNombre, 1, 16), MyFontNormal, Brushes.Black, nX1, nY)
                        e.Graphics.DrawString(Format(fImporte, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                        nY = nY + 12
                    End If
                Next

                nX = 10
                e.Graphics.DrawString("================================", MyFontNormal, Brushes.Black, nX, nY)
                nY = nY + 15
                e.Graphics.DrawString("SUB TOTAL ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nSubTotal, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("DESCUENTO", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nDescuento, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("EXENTO  ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalExento, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("GRAVADO ", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalGravado, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("IVA", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nImpuesto, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("TOTAL", MyFontNormal, Brushes.Black, nX, nY)
                e.Graphics.DrawString(Format(nTotalLinea, "###,##0.00"), MyFontNormal, Brushes.Black, nX2, nY, stringFormatRight)
                nY = nY + 15
                e.Graphics.DrawString("================================", MyFontNormal, Brushes.Black, 10, nY)
                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie1, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie2, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString(Ticket.Pie3, MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                ' This layout prints two fixed text lines where the 80 mm layout prints
                ' Ticket.Pie4 and Ticket.Pie5.
                e.Graphics.DrawString("Autorizada mediante resolucion No.", MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", MyFontNormal, Brushes.Black, nX, nY)

                nY = nY + 30
                e.Graphics.DrawImage(picQRCode.Image, 50, nY)
                e.HasMorePages = False
                MyFontEncabezado.Dispose()
                MyFontNormal.Dispose()
                MyFontPie.Dispose()
                stringFormatRight.Dispose()
                stringFormatLeft.Dispose()
                stringFormatCentro.Dispose()

            Catch ex As Exception

                MessageBox.Show("ERROR: " & ex.Message, "Administrador",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub
#Region "Clave y Consecutivo"

    'Este metodo crea la clave Numerica y el Numero Consecutivo
    Public Sub CrearClaveNumeroCosecutivo()
        ' Every missing field is collected before reporting, so a single message lists all the
        ' problems at once. Bandera becomes True only in that validation branch; exceptions thrown
        ' by the three builders below are not caught here and reach the caller with Bandera still
        ' False.
        Dim sValidaciones As String = ""

        ' Clave and NumeroConsecutivo are cleared first because CrearNumeroConsecutivo appends to
        ' NumeroConsecutivo; without this, a second call would build a 40-character value and fail
        ' the 20-character check in CrearClaveNumerica.
        Bandera = False
        Clave = ""
        NumeroConsecutivo = ""

        If String.IsNullOrWhiteSpace(Factura.Consecutivo) Then sValidaciones &= "- Consecutivo no puede estar vacío." & vbNewLine
        If String.IsNullOrWhiteSpace(Empresa.Terminal) Then sValidaciones &= "- Terminal no puede estar vacío." & vbNewLine
        If String.IsNullOrWhiteSpace(Empresa.CasaMatriz) Then sValidaciones &= "- CasaMatriz no puede estar vacío." & vbNewLine
        If String.IsNullOrWhiteSpace(Factura.TipoDocumento) Then sValidaciones &= "- TipoDocumento no puede estar vacío." & vbNewLine
        If String.IsNullOrWhiteSpace(Empresa.Cedula) Then sValidaciones &= "- Cedula Emisor no puede estar vacío." & vbNewLine
        If String.IsNullOrWhiteSpace(Empresa.CodigoPais) Then sValidaciones &= "- Código País no puede estar vacío." & vbNewLine
        If sValidaciones <> "" Then
            MsgBox("Error al validar variables:" & vbNewLine & sValidaciones, MsgBoxStyle.Critical)
            Bandera = True
            Exit Sub
        End If
        NumeroCedula = Empresa.Cedula
        CodigoPais = Empresa.CodigoPais
        TerminalPos = Empresa.Terminal
        CasaMatriz = Empresa.CasaMatriz
        NumeroFactura = Factura.Consecutivo.Trim
        TipoDocumento = Factura.TipoDocumento
        ' SituacionComprobante is always the single character "3" on this path. The calls below
        ' must keep their order, because CrearClaveNumerica checks NumeroConsecutivo and
        ' CodigoSeguridad, and the two earlier steps set them.
        SituacionComprobante = "3"


        'Consecutivo 
        CrearNumeroConsecutivo()

        'Crear Código de Seguridad
        CodigoSeguridad = CrearCodigoSeguridad(8)

        'Crear Clave
        CrearClaveNumerica()

    End Sub

    ''' <summary>
    ''' Builds the 20-character consecutive number as casa matriz (3) + terminal (5) + document type
    ''' (2) + invoice number (10), each left-padded with zeros. For example, casa matriz "1",
    ''' terminal "1", type "4" and invoice "25" give 00100001040000000025. A field longer than its
    ''' slot throws instead of being truncated.
    ''' </summary>
    Public Sub CrearNumeroConsecutivo()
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
            CasaMatriz = CasaMatriz.Trim.PadLeft(3, "0"c)
            TerminalPos = TerminalPos.Trim.PadLeft(5, "0"c)
            TipoDocumento = TipoDocumento.Trim.PadLeft(2, "0"c)
            NumeroFactura = NumeroFactura.Trim.PadLeft(10, "0"c)
            ' Appends to the current NumeroConsecutivo, so the caller must set it to an empty
            ' string first; from an empty start, the padded fields give exactly 3 + 5 + 2 + 10 =
            ' 20 characters.
            NumeroConsecutivo = NumeroConsecutivo & CasaMatriz & TerminalPos & TipoDocumento & NumeroFactura

            If NumeroConsecutivo.Trim.Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")
            End If

        Catch ex As Exception
            ' The Catch only rethrows, so each validation message reaches the caller as the
            ' exception's message.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Assembles the 50-character key from today's date and the shared fields: country (3) + day
    ''' (2) + month (2) + year (2) + identification (12) + consecutive (20) + situation (1) +
    ''' security code (8) = 50. CrearNumeroConsecutivo and CrearCodigoSeguridad must run before this
    ''' method.
    ''' </summary>
    Public Sub CrearClaveNumerica()
        Try
            ' Day, month and year come from the clock at the moment the key is built;
            ' Factura.Fecha is not used here.
            Dim fecha As DateTime = DateTime.Now
            Dia = fecha.Day.ToString
            Mes = fecha.Month.ToString
            Anno = fecha.Year.ToString
            ' A four-digit year keeps only its last two digits, and single-digit days and months
            ' are zero-padded further down, so day 5 becomes "05".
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
            ' Each slot is checked before padding. Only the country code and the consecutive
            ' number must already have their exact length; the other values may be shorter and are
            ' padded or left as they are.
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

            Dia = Dia.PadLeft(2, "0"c)
            Mes = Mes.PadLeft(2, "0"c)
            Anno = Anno.PadLeft(2, "0"c)

            ' A 9-digit identification number gains three leading zeros to fill its 12-character
            ' slot.
            NumeroCedula = NumeroCedula.PadLeft(12, "0"c)

            Clave = CodigoPais & Dia & Mes & Anno & NumeroCedula & NumeroConsecutivo & SituacionComprobante & CodigoSeguridad
            ' The final length check catches a security code shorter than 8 characters or an empty
            ' situation code, since neither of them is padded.
            If Clave.Length <> 50 Then
                Throw New Exception("Clave inválida, debe de tener 50 caracteres")
            End If
        Catch ex As Exception
            ' Throw without an argument passes the caught exception on unchanged.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns longitud random decimal digits, each picked by index from the ten-digit string; this
    ''' file calls it with 8 for the security code.
    ''' </summary>
    Private Function CrearCodigoSeguridad(longitud As Integer) As String
        Dim caracteres As String = "1234567890"
        Dim res As New StringBuilder()
        Dim rnd As New Random()
        ' The decrement returns the new value, and longitud + 1 then equals the value before it,
        ' so Max yields the old value. For 8, the loop sees 8, 7, down to 1 and appends 8 digits;
        ' for 0 or less it appends none.
        While 0 < Math.Max(System.Threading.Interlocked.Decrement(longitud), longitud + 1)
            res.Append(caracteres(rnd.Next(caracteres.Length)))
        End While
        Return res.ToString()
    End Function
#End Region

    ''' <summary>
    ''' Prepares the form to resend a rejected document. The form is cleared first, then the key
    ''' passed in PasaClave is shown as the reference, and only after that does ConsultaFacturaClave
    ''' run, with the reference labels already filled.
    ''' </summary>
    Public Sub BuscarFacturasRechazadas()

        LimpiarParaReenevio()

        lblClaveReferencia.Text = PasaClave
        ' Characters 30 and 31 of the 50-character key are the document type. Country (3), date
        ' (6) and identification (12) place the consecutive number at characters 22 to 41; inside
        ' it, casa matriz (22 to 24) and terminal (25 to 29) come before the two-digit type.
        lblCodigoReferencia.Text = Mid(lblClaveReferencia.Text.Trim, 30, 2)

        ConsultaFacturaClave()

        txtCodigo.Focus()

    End Sub
End Class
