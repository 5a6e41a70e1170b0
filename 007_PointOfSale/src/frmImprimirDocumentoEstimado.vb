' Prints and exports one estimate in three forms: a single-page ticket for a receipt printer, a
' paginated full-size document shown in a preview dialog, and a Letter-size PDF saved next to the
' executable. On load the form reads the code in PasaCodigo, and LlenarDatosFactura fills
' dtEstimado with the header row joined to its client and dtDetalle with the line items. Every
' output path reads only these two tables plus the shared company, ticket and terminal settings.
' The print handlers copy each value into the shared VariablesClases.Factura object before drawing
' it. The full-size print keeps printLine and Contador on the form, so successive PrintPage calls
' continue where the previous page stopped.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports MySql.Data.MySqlClient
Imports System.IO
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Public Class frmImprimirDocumentoEstimado
    ''' <summary>
    ''' Count of detail rows already drawn by printFactura_PrintPage in the current rendering. Once
    ''' it reaches dtDetalle.Rows.Count, the totals block may be drawn.
    ''' </summary>
    Private Contador As Integer = 0
    ''' <summary>
    ''' Index into dtDetalle of the next row for the full-size document. It is reset and incremented
    ''' together with Contador, so within one rendering the two are always equal.
    ''' </summary>
    Private printLine As Integer = 0
    ''' <summary>
    ''' Every consumer reads only Rows(0) and skips the document and client fields when the table is
    ''' empty.
    ''' </summary>
    Private dtEstimado As New DataTable         ' Tabla maestro de Estimado
    ''' <summary>
    ''' One row per line item of the estimate, in the order the query returns them.
    ''' LlenarDatosFactura clears it before each fill.
    ''' </summary>
    Private dtDetalle As New DataTable         ' Tabla detalle de la factura
    Private ValorExonerado As Integer
    Private FormatoDerecha As New StringFormat()
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0

    ''' <summary>
    '''  Botones segun tipo de impresión Estimado .
    ''' </summary>
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        ' Sends the ticket straight to the configured receipt printer, with no preview.
        PrintTiquete()
    End Sub

    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        ' Despite the button name, this shows the full-size estimate in the preview dialog, and
        ' the user prints from there.
        PrintPreview()
    End Sub

    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        Dim rutaArchivo As String = ""
        ' The file name is fixed and lives in the startup folder, so each export replaces the
        ' previous one.
        rutaArchivo = Path.Combine(Application.StartupPath, "Estimado.pdf")
        Try
            ExportarFacturaAPdf(rutaArchivo)
            ' Opens the saved file with the program the system associates with .pdf. A failure
            ' here, like one during the export, is caught below and shown as a message.
            Process.Start(rutaArchivo)
        Catch ex As Exception
            MessageBox.Show("Error al exportar el PDF: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub


    Private Sub frmImprimirDocumentoEstimado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PasaCodigo is shown as is, then trimmed and converted with CInt, which throws if it is
        ' not numeric. Every print and export button depends on the tables this load fills.
        txtIdFactura.Text = PasaCodigo
        LlenarDatosFactura(CInt(PasaCodigo.Trim()))
    End Sub


    ''' <summary>
    ''' Loads the header and line items for numeroFactura with two parameterized queries on the
    ''' shared connection. The tables are cleared only after the connection succeeds, so on a failed
    ''' connection they keep whatever they held before and only a message appears. A query error is
    ''' also shown as a message and can leave the tables partly filled.
    ''' </summary>
    Public Sub LlenarDatosFactura(ByVal numeroFactura As Integer)
        Dim sql As String = ""
        Dim sqlDetalle As String = ""
        If ConexionDB.Conectar() Then
            Try
                ' Clearing first keeps a second load on the same form from appending rows to the
                ' earlier result.
                dtEstimado.Clear()
                dtDetalle.Clear()

                ' 1. Consulta cabecera y cliente (si existe)
                sql = "SELECT e.*, c.* 
                                 FROM estimado e
                                 LEFT JOIN clientes c ON e.IdCliente = c.Id
                                 WHERE e.Id = @Id"
                ' LEFT JOIN keeps the estimate even when no client matches IdCliente, and all
                ' client columns then come back as DBNull. Because e.* is listed first, a column
                ' name shared by both tables, such as Id, keeps its plain name for the estimado
                ' value, while the adapter gives the client copy a suffixed name.
                Using cmd As New MySqlCommand(sql, ConexionDB.Conexion)
                    ' The same @Id value filters both queries, so the header and the detail always
                    ' belong to the same estimate.
                    cmd.Parameters.AddWithValue("@Id", numeroFactura)
                    Using adapter As New MySqlDataAdapter(cmd)
                        adapter.Fill(dtEstimado)
                    End Using
                End Using


                ' Products are joined by Codigo only to fetch their description as
                ' ProductoDetalle. A line whose product is missing still appears, with DBNull in
                ' that column.
                sqlDetalle = "SELECT ed.*, p.Detalle AS ProductoDetalle
                                FROM estimadodetalle ed
                                LEFT JOIN productos p ON ed.IdProducto = p.Codigo
                                WHERE ed.IdEstimado = @Id; "

                Using cmdDet As New MySqlCommand(sqlDetalle, ConexionDB.Conexion)
                    cmdDet.Parameters.AddWithValue("@Id", numeroFactura)
                    Using adapterDet As New MySqlDataAdapter(cmdDet)
                        adapterDet.Fill(dtDetalle)
                    End Using
                End Using

            Catch ex As Exception
                MsgBox("Error al obtener los datos de la factura: " & ex.Message)
            Finally
                ' Runs after success and after a caught error, so this method never leaves the
                ' shared connection open.
                ConexionDB.Desconectar()
            End Try
        Else
            MsgBox("No se pudo establecer conexión con la base de datos.")
        End If
    End Sub

    ''' <summary>
    ''' Builds the PDF with PdfSharp in this order: company and client block, column headings, one
    ''' row per detail line, then a totals block, and saves it to rutaArchivo. Units are points on a
    ''' Letter page of 612 by 792. The code keeps a 50-point bottom margin, so a row goes on the
    ''' current page only while Y + 15 stays at or below 742. A new page repeats the column headings
    ''' but not the company header.
    ''' </summary>
    Public Sub ExportarFacturaAPdf(ByVal rutaArchivo As String)
        Dim doc As New PdfDocument()
        ' The document title uses the estimate Id, or only the prefix when no header row was
        ' loaded.
        doc.Info.Title = "Factura " & If(dtEstimado.Rows.Count > 0, dtEstimado.Rows(0)("Id").ToString(), "")
        Dim pagina As PdfPage = doc.AddPage()
        pagina.Size = PageSize.Letter
        ' Each page needs its own XGraphics. gfx is replaced whenever a page is added, and drawing
        ' with the old object would still target the earlier page.
        Dim gfx As XGraphics = XGraphics.FromPdfPage(pagina)

        Dim fuenteTitulo As New XFont("Courier New", 14, XFontStyle.Bold)
        ' Courier New is monospaced, so the fixed-width descriptions, the 99-character separators
        ' and the space-padded headings line up.
        Dim fuenteNormal As New XFont("Courier New", 9, XFontStyle.Regular)
        ' Despite its name, this format is right-aligned (Far), so numbers end at the right edge
        ' of their rectangle and their decimals line up.
        Dim formatoCentro As New XStringFormat() With {.Alignment = XStringAlignment.Far, .LineAlignment = XLineAlignment.Near}
        Dim formatoIzq As New XStringFormat() With {.Alignment = XStringAlignment.Near, .LineAlignment = XLineAlignment.Near}

        ' Y is the running vertical position and X the left margin, both in points from the
        ' top-left corner. lineHeight is the step between detail rows.
        Dim Y As Double = 40
        Dim X As Double = 40
        Dim lineHeight As Double = 15

        ' --- Encabezado empresa y cliente ---
        Y = DibujarEncabezadoEmpresaYCliente(gfx, fuenteTitulo, fuenteNormal, X, Y)

        ' --- Encabezado detalle ---
        DibujarEncabezadoColumnas(gfx, fuenteNormal, X, Y)

        ' --- Detalle ---
        Y += lineHeight * 2
        ' DibujarEncabezadoColumnas returns no position, so Y is advanced by two lines beforehand
        ' to step past its heading and separator. With a loaded header row, the header block
        ' returns 265, the headings sit at 265 and 280, and the first detail row starts at 295.
        For Each row As DataRow In dtDetalle.Rows
            ' This is checked before each row. With Y at 735, 735 + 15 = 750 exceeds 742, so a
            ' page is added, the headings are redrawn at 40, and the row lands at 70.
            If Y + lineHeight > pagina.Height.Point - 50 Then
                pagina = doc.AddPage()
                pagina.Size = PageSize.Letter
                gfx = XGraphics.FromPdfPage(pagina)
                Y = 40
                DibujarEncabezadoColumnas(gfx, fuenteNormal, X, Y)
                Y += lineHeight * 2
            End If

            ' Detail rows use rectangles with Near line alignment, so Y is the top of the text.
            ' The point-based calls in the header use PdfSharp's default format, where y is the
            ' text baseline. CDec throws on DBNull, and that exception propagates to the caller's
            ' Catch.
            gfx.DrawString(Format(CDec(row("Cantidad")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X, Y, 40, lineHeight), formatoCentro)
            ' PadRight(20) followed by Substring(0, 20) forces exactly 20 characters. "Tornillo"
            ' gets 12 trailing spaces, a longer name is cut after the 20th character, and a DBNull
            ' description becomes 20 spaces.
            gfx.DrawString(row("ProductoDetalle").ToString().PadRight(20).Substring(0, 20), fuenteNormal, XBrushes.Black, New XRect(X + 50, Y, 200, lineHeight), formatoIzq)
            gfx.DrawString(Format(CDec(row("Precio")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 250, Y, 60, lineHeight), formatoCentro)
            ' Columns start at X + 0, 50, 250, 350 and 450. The numeric columns end at the right
            ' edge of their 40-, 60- or 80-point rectangles.
            gfx.DrawString(Format(CDec(row("Impuesto")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 350, Y, 60, lineHeight), formatoCentro)
            gfx.DrawString(Format(CDec(row("TotalLinea")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 450, Y, 80, lineHeight), formatoCentro)

            Y += lineHeight
        Next

        ' Espacio extra antes de los totales
        Y += 10

        ' --- Totales ---
        If Y + lineHeight * 4 > pagina.Height.Point - 50 Then
            ' The totals need a separator plus four lines, so if Y + 60 would pass 742 the whole
            ' block moves to a new page instead of splitting. No column headings are drawn on that
            ' page.
            pagina = doc.AddPage()
            pagina.Size = PageSize.Letter
            gfx = XGraphics.FromPdfPage(pagina)
            Y = 40
        End If

        ' The separator of 99 equals signs is drawn at the baseline Y.
        gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, Y)
        Y += lineHeight

        ' Without a header row, only the separator is written under the details.
        If dtEstimado.Rows.Count > 0 Then
            Dim row = dtEstimado.Rows(0)
            ' SalidaSinConcepto is the label width and SalidaMontos the amount width. Labels
            ' occupy X + 320 to X + 440, and amounts occupy X + 450 to X + 530, directly under the
            ' line-total column.
            Dim SalidaSinConcepto As Double = 120
            Dim SalidaMontos As Double = 80

            gfx.DrawString("SUB-TOTAL", fuenteNormal, XBrushes.Black, New XRect(X + 320, Y, SalidaSinConcepto, lineHeight), formatoIzq)
            gfx.DrawString(Format(CDec(row("SubTotal")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 330 + SalidaSinConcepto, Y, SalidaMontos, lineHeight), formatoCentro)
            Y += lineHeight
            gfx.DrawString("DESCUENTO", fuenteNormal, XBrushes.Black, New XRect(X + 320, Y, SalidaSinConcepto, lineHeight), formatoIzq)
            gfx.DrawString(Format(CDec(row("DescTotal")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 330 + SalidaSinConcepto, Y, SalidaMontos, lineHeight), formatoCentro)
            Y += lineHeight
            gfx.DrawString("IMPUESTO", fuenteNormal, XBrushes.Black, New XRect(X + 320, Y, SalidaSinConcepto, lineHeight), formatoIzq)
            gfx.DrawString(Format(CDec(row("ImpVenta")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 330 + SalidaSinConcepto, Y, SalidaMontos, lineHeight), formatoCentro)
            Y += lineHeight
            gfx.DrawString("TOTAL", fuenteNormal, XBrushes.Black, New XRect(X + 320, Y, SalidaSinConcepto, lineHeight), formatoIzq)
            gfx.DrawString(Format(CDec(row("Total")), "0.00"), fuenteNormal, XBrushes.Black, New XRect(X + 330 + SalidaSinConcepto, Y, SalidaMontos, lineHeight), formatoCentro)

        End If


        ' Writes the whole document, including every added page, to rutaArchivo.
        doc.Save(rutaArchivo)
        doc.Close()
    End Sub

    ''' <summary>
    ''' Draws the company block from VariablesClases.Empresa and, when a header row exists, the
    ''' document and client block. It returns the y where the next content should start. Starting at
    ''' 40, the company lines at 40, 60, 75, 90, 105 and 120 leave y at 135. The document line, two
    ''' separators and five client lines then bring it to 265. With no header row it returns 135.
    ''' </summary>
    Private Function DibujarEncabezadoEmpresaYCliente(ByVal gfx As XGraphics, ByVal fuenteTitulo As XFont, ByVal fuenteNormal As XFont, ByVal X As Double, ByVal y As Double) As Double
        gfx.DrawString(VariablesClases.Empresa.NombreComercial, fuenteTitulo, XBrushes.Black, X, y)
        y += 20
        gfx.DrawString(VariablesClases.Empresa.Representante, fuenteNormal, XBrushes.Black, X, y)
        y += 15
        gfx.DrawString(VariablesClases.Empresa.Cedula, fuenteNormal, XBrushes.Black, X, y)
        y += 15
        gfx.DrawString(VariablesClases.Empresa.Telefono, fuenteNormal, XBrushes.Black, X, y)
        y += 15
        gfx.DrawString("Correo: " & VariablesClases.Empresa.CorreoElectronico, fuenteNormal, XBrushes.Black, X, y)
        y += 15
        gfx.DrawString("Dirección: " & VariablesClases.Empresa.Direccion1, fuenteNormal, XBrushes.Black, X, y)
        y += 15

        If dtEstimado.Rows.Count > 0 Then
            Dim row = dtEstimado.Rows(0)
            ' Fecha is interpolated in its default string form, so its appearance follows the
            ' column type and the current culture.
            gfx.DrawString($"Documento: {row("Id")}   Fecha: {row("Fecha")}", fuenteNormal, XBrushes.Black, X, y)
            y += 20

            gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y)
            y += 10

            ' Client fields come from the joined clientes columns. With no matching client they
            ' are DBNull and interpolate as empty text after the label.
            gfx.DrawString($"Cliente: {row("NombreComercial")}", fuenteNormal, XBrushes.Black, X, y)
            y += 15
            gfx.DrawString($"Cédula: {row("Cedula")}", fuenteNormal, XBrushes.Black, X, y)
            y += 15
            gfx.DrawString($"Tel: {row("Telefono")}", fuenteNormal, XBrushes.Black, X, y)
            y += 15
            gfx.DrawString($"Email: {row("CorreoElectronico")}", fuenteNormal, XBrushes.Black, X, y)
            y += 15
            gfx.DrawString($"Dirección: {row("Direccion")}", fuenteNormal, XBrushes.Black, X, y)
            y += 25

            gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y)
            y += 15
        End If

        Return y
    End Function

    ''' <summary>
    ''' Draws the headings at y and a separator one line below. The headings are a single
    ''' space-padded string that relies on the monospaced font to sit over the detail columns. y is
    ''' a copy, so the caller must advance its own position.
    ''' </summary>
    Private Sub DibujarEncabezadoColumnas(ByVal gfx As XGraphics, ByVal fuenteNormal As XFont, ByVal X As Double, ByVal y As Double)
        gfx.DrawString("Cant         Descripción                            Precio           Impuesto            Sub-Total", fuenteNormal, XBrushes.Black, X, y)
        y += 15
        gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y)
    End Sub
    ''' <summary>
    ''' Resets the page counters and shows printFactura in a maximized preview. Printing from the
    ''' dialog renders the document a second time, and BeginPrint resets the counters again before
    ''' that run.
    ''' </summary>
    Public Sub PrintPreview()
        Try
            Contador = 0
            printLine = 0
            ' This is the only place the preview dialog gets a document, so the ticket is never
            ' previewed.
            PrintPreviewDialog1.Document = printFactura
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("Error al mostrar vista previa: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Without this reset, printing from the preview after it has been shown would find printLine
    ''' already at the end of dtDetalle and output only the header and totals.
    ''' </summary>
    Private Sub printFactura_BeginPrint(sender As Object, e As PrintEventArgs) Handles printFactura.BeginPrint
        Contador = 0
        printLine = 0
    End Sub


    ''' <summary>
    ''' Draws the whole ticket as one page. VariablesClases.Ticket.Medida selects an 80 mm or a
    ''' narrower 58 mm layout, and any other value draws nothing. Both layouts put the header at
    ''' fixed y positions, then let Z grow by 15 for each detail row and each totals line with no
    ''' page break, so a long estimate just makes the ticket taller. Header and footer text come
    ''' from the ticket settings, not the company record.
    ''' </summary>
    Private Sub prinTicket_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prinTicket.PrintPage
        ' A fresh shared Factura object is filled from the tables on each page, so values from an
        ' earlier print do not carry over.
        VariablesClases.Factura = New clsFactura()

        ' Only the exact value "80MM" selects this layout.
        If VariablesClases.Ticket.Medida = "80MM" Then
            Dim TituloF As String = "ESTIMADO"
            Try

                'Darle alineación deseada al texto
                Dim AlineaciontextoDerecha As New System.Drawing.StringFormat
                ' With Far alignment and a point position, DrawString ends the text at that x, so
                ' quantities and amounts below are right-aligned to Y and X.
                AlineaciontextoDerecha.Alignment = System.Drawing.StringAlignment.Far
                'Darle alineación deseada al texto
                Dim AlineaciontextoCentro As New System.Drawing.StringFormat
                AlineaciontextoCentro.Alignment = System.Drawing.StringAlignment.Center
                'Darle alineación deseada al texto
                Dim AlineaciontextoIzquierda As New System.Drawing.StringFormat
                AlineaciontextoIzquierda.Alignment = System.Drawing.StringAlignment.Near

                'imprimimos el encabezado.
                Dim imFontEncabezado As System.Drawing.Font = New System.Drawing.Font("Arial", 15, System.Drawing.FontStyle.Bold)
                ' The first header line is 14-point bold, and the remaining lines switch to
                ' 8-point regular.
                imFontEncabezado = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado1, imFontEncabezado, System.Drawing.Brushes.Black, 0, 85)
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado2, imFontEncabezado, System.Drawing.Brushes.Black, 0, 105)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado3, imFontEncabezado, System.Drawing.Brushes.Black, 0, 120)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado4, imFontEncabezado, System.Drawing.Brushes.Black, 0, 135)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado5, imFontEncabezado, System.Drawing.Brushes.Black, 0, 150)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado6, imFontEncabezado, System.Drawing.Brushes.Black, 0, 165)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado7, imFontEncabezado, System.Drawing.Brushes.Black, 0, 180)

                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                ' The header lines are at fixed positions 85 to 180, so this separator at 200 and
                ' everything below stay put whatever the header strings contain.
                e.Graphics.DrawString("========================================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 200)

                ' Document fields are filled and drawn only when a header row exists. Otherwise
                ' the ticket goes from the separator straight to the column headings, and the
                ' totals use the values of a fresh clsFactura.
                If dtEstimado.Rows.Count > 0 Then
                    Dim row As DataRow = dtEstimado.Rows(0)

                    'datos de la factura
                    VariablesClases.Factura.ConsecutivoHacienda = row("Id").ToString
                    VariablesClases.Factura.Fecha = row("Fecha").ToString
                    VariablesClases.Factura.Condicion = row("Condicion").ToString
                    VariablesClases.Factura.Estado = row("Estado").ToString 'nuevo
                    VariablesClases.Factura.Plazo = row("Plazo").ToString 'nuevo
                    ' ClaveHacienda receives the estimate Id, the same value as
                    ' ConsecutivoHacienda.
                    VariablesClases.Factura.ClaveHacienda = row("Id").ToString
                    VariablesClases.Factura.NombreComercial = row("NombreComercial").ToString
                    VariablesClases.Factura.MedioPago = row("MedioPago").ToString
                    VariablesClases.Factura.IdCajero = row("IdCajero").ToString
                    ' Totals are stored as the row values' strings and later passed through Format
                    ' with a thousands pattern.
                    VariablesClases.Factura.SubTotal = row("SubTotal").ToString
                    VariablesClases.Factura.TotalDescuento = row("DescTotal").ToString
                    VariablesClases.Factura.TotalExento = row("Exento").ToString  'nuevo
                    VariablesClases.Factura.TotalGravado = row("Gravado").ToString 'nuevo
                    VariablesClases.Factura.TotalImpuesto = row("ImpVenta").ToString
                    VariablesClases.Factura.TotalFactura = row("Total").ToString

                    'Imprimimos el numero de la factura
                    e.Graphics.DrawString(TituloF & " : ", imFontEncabezado, System.Drawing.Brushes.Black, 0, 215)
                    ' The Id appears beside the title at x = 70 and again, in 7-point type, under
                    ' CLAVE NUMERICA.
                    e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, imFontEncabezado, System.Drawing.Brushes.Black, 70, 215)

                    e.Graphics.DrawString("CLAVE NUMERICA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 230)
                    imFontEncabezado = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, imFontEncabezado, System.Drawing.Brushes.Black, 0, 245)
                    imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString("CLIENTE :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 260)
                    e.Graphics.DrawString(VariablesClases.Factura.NombreComercial, imFontEncabezado, System.Drawing.Brushes.Black, 70, 260)
                    e.Graphics.DrawString("VENTA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 275)
                    ' Mid keeps at most the first 8 characters of the payment method and, two
                    ' calls below, the first 10 characters of the date string, so both fit side by
                    ' side on the 80 mm line.
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.MedioPago, 1, 8), imFontEncabezado, System.Drawing.Brushes.Black, 70, 275)
                    e.Graphics.DrawString("FECHA :", imFontEncabezado, System.Drawing.Brushes.Black, 150, 275)
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.Fecha, 1, 10), imFontEncabezado, System.Drawing.Brushes.Black, 190, 275)
                    e.Graphics.DrawString("CAJERO :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 290)
                    e.Graphics.DrawString(VariablesClases.Factura.IdCajero, imFontEncabezado, System.Drawing.Brushes.Black, 70, 290)
                End If
                ' Drawn whether or not a header row exists, so the column headings always sit at y
                ' = 320.
                e.Graphics.DrawString("========================================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 305)

                e.Graphics.DrawString("CANT", imFontEncabezado, System.Drawing.Brushes.Black, 0, 320)
                e.Graphics.DrawString("DESCRIPCION", imFontEncabezado, System.Drawing.Brushes.Black, 70, 320)
                e.Graphics.DrawString("IMPORTE", imFontEncabezado, System.Drawing.Brushes.Black, 200, 320)
                e.Graphics.DrawString("========================================", imFontEncabezado, System.Drawing.Brushes.Black, 10, 335)

                ' Detail anchors: quantities end at x = 40, descriptions start at 45, amounts end
                ' at 250, and the first row is at y = 350. For example, three rows go at 350, 365
                ' and 380, leaving Z at 395 for the separator.
                Y = 40 : Z = 350 : p = 45 : X = 250
                For Each row As DataRow In dtDetalle.Rows
                    VariablesClases.Factura.Detalle = row("ProductoDetalle").ToString()
                    VariablesClases.Factura.Cantidad = row("Cantidad")
                    VariablesClases.Factura.Impuesto = row("Impuesto")
                    VariablesClases.Factura.TotalLinea = row("TotalLinea")

                    e.Graphics.DrawString(VariablesClases.Factura.Cantidad.ToString, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z, AlineaciontextoDerecha)
                    ' Descriptions are cut to 18 characters so they do not run into the amount
                    ' column that ends at 250.
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.Detalle, 1, 18), imFontEncabezado, System.Drawing.Brushes.Black, p, Z)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.TotalLinea, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)
                    Z = Z + 15
                Next

                ' Y is reused as the left edge of the totals labels. X still holds 250, so the
                ' totals stay right-aligned with the line amounts.
                Y = 10
                e.Graphics.DrawString("========================================", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("SUB TOTAL ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.SubTotal, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalDescuento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalExento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalGravado, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("IVA", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalImpuesto, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalFactura, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("========================================", imFontEncabezado, System.Drawing.Brushes.Black, 10, Z)
                ' Y goes to 0 so the Pie lines start at the left edge, each 15 units below the
                ' last.
                Y = 0
                Z = Z + 15
                'Fuente para el pie de pagina.
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString(VariablesClases.Ticket.Pie1, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie2, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie3, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                ' A ticket is always one page, whatever the number of rows.
                e.HasMorePages = False
            Catch ex As Exception
                ' An exception anywhere in the drawing shows a message and leaves whatever was
                ' already drawn on the page.
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error) 'avisamos si hubiera error.
            End Try
        End If
        '***********************************************************************************
        If VariablesClases.Ticket.Medida = "58MM" Then
            ' The 58 mm layout uses the same data as the 80 mm branch, but labels and values are
            ' stacked on separate lines and the columns are narrower.
            Dim TituloF As String = "ESTIMADO"
            Try

                'Darle alineación deseada al texto
                Dim AlineaciontextoDerecha As New System.Drawing.StringFormat
                AlineaciontextoDerecha.Alignment = System.Drawing.StringAlignment.Far
                'Darle alineación deseada al texto
                Dim AlineaciontextoCentro As New System.Drawing.StringFormat
                AlineaciontextoCentro.Alignment = System.Drawing.StringAlignment.Center
                'Darle alineación deseada al texto
                Dim AlineaciontextoIzquierda As New System.Drawing.StringFormat
                AlineaciontextoIzquierda.Alignment = System.Drawing.StringAlignment.Near

                'imprimimos el encabezado.
                Dim imFontEncabezado As System.Drawing.Font = New System.Drawing.Font("Arial", 15, System.Drawing.FontStyle.Bold)
                imFontEncabezado = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado1, imFontEncabezado, System.Drawing.Brushes.Black, 0, 85)
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado2, imFontEncabezado, System.Drawing.Brushes.Black, 0, 105)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado3, imFontEncabezado, System.Drawing.Brushes.Black, 0, 120)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado4, imFontEncabezado, System.Drawing.Brushes.Black, 0, 135)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado5, imFontEncabezado, System.Drawing.Brushes.Black, 0, 150)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado6, imFontEncabezado, System.Drawing.Brushes.Black, 0, 165)
                e.Graphics.DrawString(VariablesClases.Ticket.Encabezado7, imFontEncabezado, System.Drawing.Brushes.Black, 0, 180)

                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString("=============================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 200)

                If dtEstimado.Rows.Count > 0 Then
                    Dim row As DataRow = dtEstimado.Rows(0)

                    'datos de la factura
                    VariablesClases.Factura.Fecha = row("Fecha").ToString
                    VariablesClases.Factura.Condicion = row("Condicion").ToString
                    VariablesClases.Factura.Estado = row("Estado").ToString 'nuevo
                    VariablesClases.Factura.Plazo = row("Plazo").ToString 'nuevo
                    VariablesClases.Factura.ConsecutivoHacienda = row("Id").ToString
                    VariablesClases.Factura.ClaveHacienda = row("Id").ToString
                    VariablesClases.Factura.NombreComercial = row("NombreComercial").ToString
                    VariablesClases.Factura.MedioPago = row("MedioPago").ToString
                    VariablesClases.Factura.IdCajero = row("IdCajero").ToString
                    VariablesClases.Factura.SubTotal = row("SubTotal").ToString
                    VariablesClases.Factura.TotalDescuento = row("DescTotal").ToString
                    VariablesClases.Factura.TotalExento = row("Exento").ToString             'nuevo
                    VariablesClases.Factura.TotalGravado = row("Gravado").ToString           'nuevo
                    VariablesClases.Factura.TotalImpuesto = row("ImpVenta").ToString
                    VariablesClases.Factura.TotalFactura = row("Total").ToString

                    'Imprimimos el numero de la factura
                    e.Graphics.DrawString(TituloF & " :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 215)
                    e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, imFontEncabezado, System.Drawing.Brushes.Black, 0, 230)

                    e.Graphics.DrawString("CLAVE NUMERICA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 245)
                    imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                    ' The key is split across two lines to fit the narrow paper: characters 1 to
                    ' 25, then up to 50 characters starting at 26. A 30-character key prints 25
                    ' and then 5 characters. A key of 25 or fewer leaves the second line empty,
                    ' because Mid returns an empty string when the start is past the end.
                    Dim ClaveHacienda1 As String = Mid(VariablesClases.Factura.ClaveHacienda, 1, 25)
                    Dim ClaveHacienda2 As String = Mid(VariablesClases.Factura.ClaveHacienda, 26, 50)

                    e.Graphics.DrawString(ClaveHacienda1, imFontEncabezado, System.Drawing.Brushes.Black, 0, 260)
                    e.Graphics.DrawString(ClaveHacienda2, imFontEncabezado, System.Drawing.Brushes.Black, 0, 275)

                    imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString("CLIENTE :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 290)
                    ' Here each value goes on the line under its label, unlike the 80 mm layout,
                    ' where it sits to the right.
                    e.Graphics.DrawString(VariablesClases.Factura.NombreComercial, imFontEncabezado, System.Drawing.Brushes.Black, 0, 305)
                    e.Graphics.DrawString("VENTA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 320)
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.MedioPago, 1, 8), imFontEncabezado, System.Drawing.Brushes.Black, 60, 320)
                    e.Graphics.DrawString("FECHA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 335)
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.Fecha, 1, 10), imFontEncabezado, System.Drawing.Brushes.Black, 60, 335)
                    e.Graphics.DrawString("CAJERO :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 350)
                    e.Graphics.DrawString(VariablesClases.Factura.IdCajero, imFontEncabezado, System.Drawing.Brushes.Black, 0, 365)
                End If
                ' Drawn whether or not a header row exists, so on this layout the column headings
                ' always sit at y = 395.
                e.Graphics.DrawString("=============================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 380)

                e.Graphics.DrawString("CANT", imFontEncabezado, System.Drawing.Brushes.Black, 0, 395)
                e.Graphics.DrawString("DESCRIPCION", imFontEncabezado, System.Drawing.Brushes.Black, 50, 395)
                e.Graphics.DrawString("IMPORTE", imFontEncabezado, System.Drawing.Brushes.Black, 145, 395)
                e.Graphics.DrawString("=============================", imFontEncabezado, System.Drawing.Brushes.Black, 10, 410)

                ' Narrower anchors: quantities end at x = 20, descriptions start at 25 and are cut
                ' to 15 characters, and amounts end at 200. The taller header pushes the first
                ' detail row to y = 425.
                Y = 20 : Z = 425 : p = 25 : X = 200
                For Each row As DataRow In dtDetalle.Rows
                    VariablesClases.Factura.Detalle = row("ProductoDetalle").ToString()
                    VariablesClases.Factura.Cantidad = row("Cantidad")
                    VariablesClases.Factura.Impuesto = row("Impuesto")
                    VariablesClases.Factura.TotalLinea = row("TotalLinea")

                    e.Graphics.DrawString(VariablesClases.Factura.Cantidad, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.Detalle, 1, 15), imFontEncabezado, System.Drawing.Brushes.Black, p, Z)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.TotalLinea, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)
                    Z = Z + 15
                Next

                ' Y becomes the left edge of the totals labels, and X stays at 200 so the totals
                ' line up with the line amounts.
                Y = 10
                e.Graphics.DrawString("=============================", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("SUB TOTAL ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.SubTotal, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalDescuento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalExento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalGravado, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("IVA", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalImpuesto, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalFactura, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, X, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("============================", imFontEncabezado, System.Drawing.Brushes.Black, 10, Z)
                Y = 0
                Z = Z + 15
                'Fuente para el pie de pagina.
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString(VariablesClases.Ticket.Pie1, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie2, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(VariablesClases.Ticket.Pie3, imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                ' A 58 mm ticket is also a single page.
                e.HasMorePages = False
            Catch ex As Exception
                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error) 'avisamos si hubiera error.
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws one page of the full-size estimate: company header, document and client fields, column
    ''' headings, as many detail rows as fit, and finally the totals and footer. Every call redraws
    ''' the whole header and then continues the detail at printLine. The page ends with HasMorePages
    ''' = True when the next row would cross MarginBounds.Bottom or when the totals block does not
    ''' fit under the last row.
    ''' </summary>
    Private Sub printFactura_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles printFactura.PrintPage
        Dim TituloF As String = "ESTIMADO"
        ' Rebuilt on every page. Header fields are refilled from dtEstimado each time, so the
        ' totals are available on whichever page they land, while the detail fields are
        ' overwritten row by row.
        VariablesClases.Factura = New clsFactura()
        Try
            Dim AlineaciontextoDerecha As New StringFormat With {.Alignment = StringAlignment.Far}

            ' Cabecera empresa
            Dim imFontEncabezado As System.Drawing.Font = New System.Drawing.Font("Arial", 15, System.Drawing.FontStyle.Bold)
            imFontEncabezado = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, imFontEncabezado, Brushes.Black, 0, 85)
            imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, imFontEncabezado, System.Drawing.Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, imFontEncabezado, System.Drawing.Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, imFontEncabezado, System.Drawing.Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, imFontEncabezado, System.Drawing.Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, imFontEncabezado, System.Drawing.Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, imFontEncabezado, System.Drawing.Brushes.Black, 0, 180)
            imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 200)

            ' Datos cliente y factura
            e.Graphics.DrawString(TituloF & " : ", imFontEncabezado, System.Drawing.Brushes.Black, 0, 215)

            ' Without a header row only the title is drawn here, and the totals later use the
            ' values of a fresh clsFactura.
            If dtEstimado.Rows.Count > 0 Then
                Dim row As DataRow = dtEstimado.Rows(0)
                VariablesClases.Factura.ConsecutivoHacienda = row("Id").ToString
                VariablesClases.Factura.Fecha = row("Fecha").ToString
                VariablesClases.Factura.Condicion = row("Condicion").ToString
                VariablesClases.Factura.Estado = row("Estado").ToString
                VariablesClases.Factura.Plazo = row("Plazo").ToString
                VariablesClases.Factura.ClaveHacienda = row("Id").ToString
                VariablesClases.Factura.NombreComercial = row("NombreComercial").ToString
                VariablesClases.Factura.MedioPago = row("MedioPago").ToString
                VariablesClases.Factura.IdCajero = row("IdCajero").ToString
                VariablesClases.Factura.SubTotal = row("SubTotal").ToString
                VariablesClases.Factura.TotalDescuento = row("DescTotal").ToString
                VariablesClases.Factura.TotalExento = row("Exento").ToString
                VariablesClases.Factura.TotalGravado = row("Gravado").ToString
                VariablesClases.Factura.TotalImpuesto = row("ImpVenta").ToString
                VariablesClases.Factura.TotalFactura = row("Total").ToString

                e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, imFontEncabezado, System.Drawing.Brushes.Black, 70, 215)

                ' CDate parses the date string with the current culture, and Format rewrites it as
                ' day/month/year. If the string cannot be parsed, CDate throws and the Catch ends
                ' this page with a message.
                Dim fechaFormateada As DateTime = CDate(VariablesClases.Factura.Fecha)
                VariablesClases.Factura.Fecha = Format(fechaFormateada, "dd/MM/yyyy")               'se agrega para tener formato de fecha dd/mm/yyyy
                ' Date, condition, state and term form a right-hand column, with labels at x = 650
                ' and values at x = 735, on the same rows as the left-hand fields.
                e.Graphics.DrawString("FECHA :", imFontEncabezado, System.Drawing.Brushes.Black, 650, 215)
                e.Graphics.DrawString(Mid(VariablesClases.Factura.Fecha, 1, 10), imFontEncabezado, System.Drawing.Brushes.Black, 735, 215)
                e.Graphics.DrawString("CONDICION : ", imFontEncabezado, System.Drawing.Brushes.Black, 650, 230)
                e.Graphics.DrawString(VariablesClases.Factura.Condicion, imFontEncabezado, System.Drawing.Brushes.Black, 735, 230)
                e.Graphics.DrawString("ESTADO : ", imFontEncabezado, System.Drawing.Brushes.Black, 650, 245)
                e.Graphics.DrawString(VariablesClases.Factura.Estado, imFontEncabezado, System.Drawing.Brushes.Black, 735, 245)
                e.Graphics.DrawString("PLAZO : ", imFontEncabezado, System.Drawing.Brushes.Black, 650, 260)
                e.Graphics.DrawString(VariablesClases.Factura.Plazo, imFontEncabezado, System.Drawing.Brushes.Black, 735, 260)

                e.Graphics.DrawString("CLAVE NUMERICA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 230)
                imFontEncabezado = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
                ' The key is drawn in 7-point type. The font switches back to 8-point right after,
                ' and the detail and totals inherit it.
                e.Graphics.DrawString(VariablesClases.Factura.ClaveHacienda, imFontEncabezado, System.Drawing.Brushes.Black, 0, 245)
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString("CLIENTE :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 260)
                e.Graphics.DrawString(VariablesClases.Factura.NombreComercial, imFontEncabezado, System.Drawing.Brushes.Black, 70, 260)
                e.Graphics.DrawString("VENTA :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 275)
                e.Graphics.DrawString(Mid(VariablesClases.Factura.MedioPago, 1, 8), imFontEncabezado, System.Drawing.Brushes.Black, 70, 275)
                e.Graphics.DrawString("CAJERO :", imFontEncabezado, System.Drawing.Brushes.Black, 0, 290)
                e.Graphics.DrawString(VariablesClases.Factura.IdCajero, imFontEncabezado, System.Drawing.Brushes.Black, 70, 290)
            End If

            ' Drawn even without a header row, so the headings are always at y = 320 and the
            ' detail always starts at y = 350.
            e.Graphics.DrawString("==========================================================================================================================", imFontEncabezado, System.Drawing.Brushes.Black, 0, 305)
            e.Graphics.DrawString("CODIGO", imFontEncabezado, System.Drawing.Brushes.Black, 0, 320)
            e.Graphics.DrawString("DETALLE", imFontEncabezado, System.Drawing.Brushes.Black, 100, 320)
            e.Graphics.DrawString("CANT.", imFontEncabezado, System.Drawing.Brushes.Black, 430, 320)
            e.Graphics.DrawString("PRECIO", imFontEncabezado, System.Drawing.Brushes.Black, 500, 320)
            e.Graphics.DrawString("DESC%", imFontEncabezado, System.Drawing.Brushes.Black, 550, 320)
            e.Graphics.DrawString("TARIFA", imFontEncabezado, System.Drawing.Brushes.Black, 600, 320)
            e.Graphics.DrawString("M.DESC.", imFontEncabezado, System.Drawing.Brushes.Black, 650, 320)
            e.Graphics.DrawString("IMPORTE", imFontEncabezado, System.Drawing.Brushes.Black, 750, 320)
            e.Graphics.DrawString("=========================================================================================================================", imFontEncabezado, System.Drawing.Brushes.Black, 10, 335)
            ' Z is the y of the next detail row. It restarts at 350 on every page because the
            ' header is redrawn above it.
            Y = 50 : Z = 350 : p = 100 : X = 300

            ' currentY runs 5 units above Z and is used only for the fit test. With
            ' MarginBounds.Bottom at 1000, a row is drawn while currentY + 15 is at most 1000, so
            ' currentY takes 345, 360 and so on up to 975: 43 rows per page.
            Dim currentY As Integer = 345   ' Inicialmente la primera posición de Y para el detalle

            ' printLine and Contador live on the form, so each PrintPage call resumes at the first
            ' row the previous page did not print. BeginPrint zeroes them before each rendering,
            ' so every run starts at the first row.
            While printLine < dtDetalle.Rows.Count
                ' Si el siguiente texto se sale de los límites de la página, salimos
                If currentY + 15 > e.MarginBounds.Bottom Then
                    ' printLine still points at this unprinted row, so the next PrintPage call
                    ' draws it first, below a freshly drawn header.
                    e.HasMorePages = True
                    Exit While
                End If

                ' Accede la fila de la tabla y almacenama cada registro en las respectivas variables para imprimir en el detalle de la factura.
                If dtDetalle.Rows.Count > 0 Then
                    Dim row As DataRow = dtDetalle.Rows(printLine)

                    ' Each column is read with a DBNull check, so a missing product, description
                    ' or amount prints as empty text or 0.00 instead of throwing.
                    VariablesClases.Factura.IdProducto = If(IsDBNull(row("IdProducto")), "", row("IdProducto").ToString())
                    VariablesClases.Factura.Detalle = If(IsDBNull(row("ProductoDetalle")), "", row("ProductoDetalle").ToString())
                    VariablesClases.Factura.Cantidad = If(IsDBNull(row("Cantidad")), 0, Convert.ToDouble(row("Cantidad")))
                    VariablesClases.Factura.Precio = If(IsDBNull(row("Precio")), 0, Convert.ToDouble(row("Precio")))
                    VariablesClases.Factura.Descuento = If(IsDBNull(row("Descuento")), 0, Convert.ToDouble(row("Descuento")))
                    VariablesClases.Factura.Impuesto = If(IsDBNull(row("Impuesto")), 0, Convert.ToDouble(row("Impuesto")))
                    VariablesClases.Factura.MontoDescuento = If(IsDBNull(row("MontoDescuento")), 0, Convert.ToDouble(row("MontoDescuento")))
                    VariablesClases.Factura.TotalLinea = If(IsDBNull(row("TotalLinea")), 0, Convert.ToDouble(row("TotalLinea")))

                    'ASIGNAMOS TODOS LOS DATOS DEL DETALLE DE LA FACTURA
                    e.Graphics.DrawString(VariablesClases.Factura.IdProducto, imFontEncabezado, System.Drawing.Brushes.Black, 0, Z)
                    ' Descriptions are cut to 38 characters to stay left of the quantity column,
                    ' which ends at x = 465.
                    e.Graphics.DrawString(Mid(VariablesClases.Factura.Detalle, 1, 38), imFontEncabezado, System.Drawing.Brushes.Black, 100, Z)
                    ' Numeric columns are right-aligned to fixed x positions of 465, 545, 595,
                    ' 645, 700 and 800, just right of their headings.
                    e.Graphics.DrawString(Format(VariablesClases.Factura.Cantidad, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 465, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.Precio, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 545, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.Descuento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 595, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.Impuesto, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 645, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.MontoDescuento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 700, Z, AlineaciontextoDerecha)
                    e.Graphics.DrawString(Format(VariablesClases.Factura.TotalLinea, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)
                End If

                ' Actualizamos la posición en el eje Z para la siguiente línea de detalle
                Z = Z + 15
                currentY += 15  ' Incrementamos la posición para la siguiente línea de detalle

                printLine += 1  ' Siguiente línea
                ' Moves in step with printLine. The totals test below uses it to know that every
                ' row has been drawn.
                Contador += 1
            End While

            ' Si todas las filas han sido procesadas, imprimimos los totales
            ' (en la página siguiente si no caben en esta)
            If Contador >= dtDetalle.Rows.Count AndAlso Z > 350 AndAlso Z + 195 > e.MarginBounds.Bottom Then
                ' The totals and footer need 195 units below Z: a separator, six amount lines, a
                ' second separator and five footer lines, at 15 each. For example, after 40 rows Z
                ' is 950, and 950 + 195 exceeds a bottom of 1000, so this page ends and the next
                ' one draws no rows and puts the totals at 350. The Z > 350 test makes that page
                ' draw the totals even if they would not fit, so pages cannot be requested without
                ' end.
                e.HasMorePages = True
            ElseIf Contador >= dtDetalle.Rows.Count Then
                ' Reached on the page where the last row was drawn, or on the extra page that has
                ' no rows. With an empty dtDetalle it runs on the first page, directly under the
                ' headings at y = 350.
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                ' Labels start at x = 600, and amounts end at 800, under the IMPORTE column.
                e.Graphics.DrawString("SUB TOTAL ", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.SubTotal, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)
                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalDescuento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalExento, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalGravado, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("IVA", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalImpuesto, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", imFontEncabezado, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalFactura, "###,##0.00"), imFontEncabezado, System.Drawing.Brushes.Black, 800, Z, AlineaciontextoDerecha)
                Z = Z + 15
                e.Graphics.DrawString("==========================================================================================================================", imFontEncabezado, System.Drawing.Brushes.Black, 10, Z)
                Y = 0
                Z = Z + 15
                imFontEncabezado = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                ' These footer lines are fixed text, not the Pie lines from the ticket settings
                ' that the ticket uses.
                e.Graphics.DrawString("GRACIAS POR SU COMPRA", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("*=PRODUCTO GRAVADO", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("REVISAR VUELTO ANTES DE SALIR", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", imFontEncabezado, System.Drawing.Brushes.Black, Y, Z)
            End If

        Catch ex As Exception
            ' If the exception comes before HasMorePages is set, it stays False and printing ends
            ' with this page.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the ticket directly to the terminal's configured receipt printer. An empty or missing
    ''' printer name stops before anything is sent. Otherwise PrinterName is set on every call, so a
    ''' changed setting takes effect on the next print without reopening the form. An unknown
    ''' printer name makes Print throw, which the Catch shows as a message, while drawing errors are
    ''' reported by prinTicket_PrintPage itself.
    ''' </summary>
    Public Sub PrintTiquete()

        If String.IsNullOrEmpty(VariablesClases.Terminal.ImpPtoVenta) Then
            MessageBox.Show("No se ha configurado la impresora de tiquetes.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        prinTicket.PrinterSettings.PrinterName = VariablesClases.Terminal.ImpPtoVenta
        Try
            prinTicket.Print()
        Catch ex As Exception
            MessageBox.Show("Error al imprimir el tiquete: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
