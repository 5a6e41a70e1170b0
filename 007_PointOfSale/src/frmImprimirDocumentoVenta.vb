' Prints a stored sale document (invoice, debit note, credit note or ticket), either straight to a
' receipt printer in an 80 mm or 58 mm layout or as a full-page preview. The caller sets
' PasaCodigo, PasaTipoDocumento and NombreCliente before the form loads. The form copies them into
' text boxes, and every later step reads the document id and type from those boxes. Each print
' handler calls BuscarFactura at the start of a page; it rebuilds Factura and dt from one joined
' MySQL query, and the handler then draws from those two. The full-page layout spreads the detail
' lines over several pages using printLine and Contador, which PrintPreview and BeginPrint reset
' before each run.
Imports Zen.Barcode
Imports System.Drawing.Printing
Imports LibPrintTicket
Imports System.Management
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

''' <summary>
''' Form-level state is only dt and the two page counters. The document itself lives in Factura,
''' which each lookup replaces with a new clsFactura, so other code reading Factura afterwards sees
''' the last document loaded here.
''' </summary>
Public Class frmImprimirDocumentoVenta
    ''' <summary>
    ''' Detail lines of the document last loaded by BuscarFactura, one row per product line. Each
    ''' call replaces it with a new table, so it is Nothing until the first lookup has run.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Number of detail lines drawn so far in the current full-page run. Once it reaches the row
    ''' count, the totals block may be drawn.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next detail row to draw. It carries over between pages, so each page resumes
    ''' where the previous one stopped.
    ''' </summary>
    Dim printLine As Integer = 0

#Region "Api Close Form"
    ''' <summary>
    ''' GetSystemMenu with bRevert 0 returns the window's own system menu handle so it can be
    ''' edited, and RemoveMenu deletes one entry from that menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    ''' <summary>
    ''' Removing the Close entry also disables the title bar close button, which leaves btnSalir as
    ''' the form's own way to close itself.
    ''' </summary>
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
#End Region ' Api Close Form

    ''' <summary>
    ''' Strips the Close command and copies the document id, type and customer name into the text
    ''' boxes. BuscarFactura and both print handlers read those boxes, not the original values, so
    ''' the values must be set before the form is shown.
    ''' </summary>
    Private Sub frmImprimirDocumentoVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Evita que lo cierre con Alt + F4
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' The flag 0 is MF_BYCOMMAND, so &HF060 is the SC_CLOSE command id rather than a
        ' position. The Close entry goes whatever the menu's current item order.
        Dim q As Integer = RemoveMenu(hMenu, &HF060, 0)

        txtIdFactura.Text = PasaCodigo
        txtTipoDocumento.Text = PasaTipoDocumento
        txtNombreCliente.Text = NombreCliente

    End Sub
    ''' <summary>
    ''' Sends the receipt straight to the terminal's printer, with no preview and no printer dialog.
    ''' </summary>
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click

        PrintTiquete()
    End Sub
    ''' <summary>
    ''' PrintDocument.Print runs the whole job before returning. prinTicket_PrintPage is raised
    ''' once, because that handler never leaves HasMorePages True.
    ''' </summary>
    Public Sub PrintTiquete()

        ' The printer is chosen by name. If the name is not an installed printer, the settings
        ' become invalid and Print raises InvalidPrinterException to the caller.
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
        prinTicket.Print()
    End Sub
    ''' <summary>
    ''' Draws the whole receipt on a single page at fixed y offsets, with the layout chosen by
    ''' Ticket.Medida. For a value other than "80MM" or "58MM" neither block runs, and a blank page
    ''' is printed.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prinTicket.PrintPage
        ' 80 mm layout: each value sits on the same line as its label, with labels at x 0 and
        ' values mostly at x 70.
        If Ticket.Medida = "80MM" Then
            Dim TipoDocumento As String = ""
            '--------------------------------------Contador---------------------------------------------------
            'Aqui validar si es factura o nota credito...

            If txtTipoDocumento.Text = "1" Then
                TipoDocumento = "FACTURA"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text = "2" Then
                TipoDocumento = "NOTA DEBITO"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text = "3" Then
                TipoDocumento = "NOTA CREDITO"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text.Trim = "4" Then
                TipoDocumento = "TIQUETE"
                BuscarFactura()
            End If


            ' Any failure while drawing stops the page at that point and shows the message, for
            ' example a missing column or a value that will not convert. The partial page is still
            ' sent to the printer.
            Try
                'formateo
                ' espacio y alineacion a la derecha
                Dim far As New StringFormat()
                ' With a point origin, Far alignment makes the text end at the given x. The
                ' quantity and amount columns therefore line up on their right edges.
                far.Alignment = StringAlignment.Far
                'espacio y alineacion al centro
                Dim center As New StringFormat()
                center.Alignment = StringAlignment.Center
                'espacio y alineacion a la izquierda
                Dim near As New StringFormat()
                near.Alignment = StringAlignment.Near
                'encabezado--------------------------------------------------------------------------

                Dim drawFont = New System.Drawing.Font("Arial", 15, FontStyle.Bold)
                drawFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                ' Header lines from the Ticket settings sit 15 units apart starting at y 85. The
                ' printer page's default unit is hundredths of an inch, so each step is 0.15 in.
                e.Graphics.DrawString(Ticket.Encabezado1, drawFont, System.Drawing.Brushes.Black, 0, 85)
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString(Ticket.Encabezado2, drawFont, System.Drawing.Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado3, drawFont, System.Drawing.Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado4, drawFont, System.Drawing.Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado5, drawFont, System.Drawing.Brushes.Black, 0, 150)
                e.Graphics.DrawString(Ticket.Encabezado6, drawFont, System.Drawing.Brushes.Black, 0, 165)
                e.Graphics.DrawString(Ticket.Encabezado7, drawFont, System.Drawing.Brushes.Black, 0, 180)
                ' hasta aqui llega el encabezado-------------------------------------------------------------------------

                'Armando el cuerpo de la factura------------------------------------------------------------------
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString("========================================", drawFont, System.Drawing.Brushes.Black, 0, 200)

                e.Graphics.DrawString(TipoDocumento + " : ", drawFont, System.Drawing.Brushes.Black, 0, 215)
                e.Graphics.DrawString(Factura.ConsecutivoHacienda, drawFont, System.Drawing.Brushes.Black, 70, 215)

                e.Graphics.DrawString("CLAVE NUMERICA :", drawFont, System.Drawing.Brushes.Black, 0, 230)
                drawFont = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                ' The numeric key is drawn in 7 pt on a single line, whereas the 58 mm layout
                ' splits it over two lines.
                e.Graphics.DrawString(Factura.ClaveHacienda, drawFont, System.Drawing.Brushes.Black, 0, 245)

                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString("CLIENTE :", drawFont, System.Drawing.Brushes.Black, 0, 260)
                ' In this layout the customer name comes from the text box filled at load, not
                ' from the database row.
                e.Graphics.DrawString(txtNombreCliente.Text, drawFont, System.Drawing.Brushes.Black, 70, 260)
                e.Graphics.DrawString("VENTA :", drawFont, System.Drawing.Brushes.Black, 0, 275)
                ' Mid keeps at most the first 8 characters of the payment method, and the date
                ' below keeps at most 10. A 12-character value prints only its first 10
                ' characters.
                e.Graphics.DrawString(Mid(Factura.MedioPago, 1, 8), drawFont, System.Drawing.Brushes.Black, 70, 275)

                e.Graphics.DrawString("FECHA :", drawFont, System.Drawing.Brushes.Black, 150, 275)
                e.Graphics.DrawString(Mid(Factura.Fecha, 1, 10), drawFont, System.Drawing.Brushes.Black, 190, 275)

                e.Graphics.DrawString("CAJERO :", drawFont, System.Drawing.Brushes.Black, 0, 290)
                e.Graphics.DrawString(Factura.IdCajero, drawFont, System.Drawing.Brushes.Black, 70, 290)

                e.Graphics.DrawString("========================================", drawFont, System.Drawing.Brushes.Black, 0, 305)
                e.Graphics.DrawString("CANT", drawFont, System.Drawing.Brushes.Black, 0, 320)
                e.Graphics.DrawString("DESCRIPCION", drawFont, System.Drawing.Brushes.Black, 70, 320)
                e.Graphics.DrawString("IMPORTE", drawFont, System.Drawing.Brushes.Black, 200, 320)
                e.Graphics.DrawString("========================================", drawFont, System.Drawing.Brushes.Black, 10, 335)

                ' Row layout for this width: quantities end at x 40, descriptions start at x 45,
                ' and line totals end at x 250. Z is the running y position and starts at 350,
                ' just below the column header rule.
                Y = 40 : Z = 350 : p = 45 : X = 250

                ' Rows are read back by column name. The table's column is named Totallinea, but a
                ' DataTable name lookup falls back to a case-insensitive match, so "TotalLinea"
                ' still finds it.
                For Each FilaActual As DataRow In dt.Rows

                    ' Each row overwrites the line fields of Factura, so after the loop those
                    ' fields hold the last line's values.
                    Factura.Detalle = FilaActual("Detalle")
                    Factura.Cantidad = FilaActual("Cantidad")
                    Factura.Impuesto = FilaActual("Impuesto")
                    Factura.TotalLinea = FilaActual("TotalLinea")

                    ' No page break is made: each line adds 15 to Z. A document with n lines puts
                    ' the totals rule at 350 + 15·n, so 20 lines start the totals at 650.
                    e.Graphics.DrawString(Factura.Cantidad.ToString, drawFont, System.Drawing.Brushes.Black, Y, Z, far)
                    e.Graphics.DrawString(Mid(Factura.Detalle, 1, 18), drawFont, System.Drawing.Brushes.Black, p, Z)
                    ' The pattern "###,##0.00" always shows two decimals and at least one integer
                    ' digit, with the current culture's separators. Under en-US, 1234.5 prints as
                    ' 1,234.50 and 0.5 as 0.50.
                    e.Graphics.DrawString(Format(Factura.TotalLinea, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                    Z = Z + 15
                Next

                'Continua--------------------------------------------
                Y = 10
                ' The totals are the document's header fields as stored, not sums of the lines
                ' drawn above.
                e.Graphics.DrawString("========================================", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("SUB TOTAL ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.SubTotal, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalDescuento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalExento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalGravado, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("IVA", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalImpuesto, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalFactura, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("========================================", drawFont, System.Drawing.Brushes.Black, 10, Z)

                'Fin ---
                Y = 0 : Z = Z + 15
                ' Footer lines come from the Ticket settings, with the last two in 7 pt. Z keeps
                ' growing, so the footer follows however many lines were printed.
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString(Ticket.Pie1, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(Ticket.Pie2, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(Ticket.Pie3, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                'Font mas pequeno 
                drawFont = New System.Drawing.Font("Arial", 7, FontStyle.Regular)

                e.Graphics.DrawString(Ticket.Pie4, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(Ticket.Pie5, drawFont, System.Drawing.Brushes.Black, Y, Z)
                ' False ends the print job after this page.
                e.HasMorePages = False

            Catch ex As Exception
                MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' 58 mm layout: the paper is narrower, so most values go on the line under their label and
        ' the separator rules are shorter. The whole block sits lower on the page than in the 80
        ' mm version.
        If Ticket.Medida = "58MM" Then
            Dim TipoDocumento As String = ""

            '--------------------------------------Contador---------------------------------------------------
            'Aqui validar si es factura o nota credito...

            If txtTipoDocumento.Text = "1" Then
                TipoDocumento = "FACTURA"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text = "2" Then
                TipoDocumento = "NOTA DEBITO"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text = "3" Then
                TipoDocumento = "NOTA CREDITO"
                BuscarFactura()
            ElseIf txtTipoDocumento.Text.Trim = "4" Then
                TipoDocumento = "TIQUETE"
                BuscarFactura()
            End If


            Try
                'formateo
                ' espacio y alineacion a la derecha
                Dim far As New StringFormat()
                far.Alignment = StringAlignment.Far
                'espacio y alineacion al centro
                Dim center As New StringFormat()
                center.Alignment = StringAlignment.Center
                'espacio y alineacion a la izquierda
                Dim near As New StringFormat()
                near.Alignment = StringAlignment.Near
                'encabezado--------------------------------------------------------------------------

                Dim drawFont = New System.Drawing.Font("Arial", 15, FontStyle.Bold)
                drawFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                e.Graphics.DrawString(Ticket.Encabezado1, drawFont, System.Drawing.Brushes.Black, 0, 85)
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString(Ticket.Encabezado2, drawFont, System.Drawing.Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado3, drawFont, System.Drawing.Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado4, drawFont, System.Drawing.Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado5, drawFont, System.Drawing.Brushes.Black, 0, 150)
                e.Graphics.DrawString(Ticket.Encabezado6, drawFont, System.Drawing.Brushes.Black, 0, 165)
                e.Graphics.DrawString(Ticket.Encabezado7, drawFont, System.Drawing.Brushes.Black, 0, 180)
                ' hasta aqui llega el encabezado-------------------------------------------------------------------------

                'Armando el cuerpo de la factura------------------------------------------------------------------
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString("=============================", drawFont, System.Drawing.Brushes.Black, 0, 200)

                e.Graphics.DrawString(TipoDocumento + " :", drawFont, System.Drawing.Brushes.Black, 0, 215)
                e.Graphics.DrawString(Factura.ConsecutivoHacienda, drawFont, System.Drawing.Brushes.Black, 0, 230)

                e.Graphics.DrawString("CLAVE NUMERICA :", drawFont, System.Drawing.Brushes.Black, 0, 245)
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                ' Mid splits the key at character 25. For a 50-character key, Ticket1 gets
                ' characters 1 to 25 and Ticket2 gets 26 to 50. Ticket2 takes at most 50
                ' characters, so anything past character 75 is not printed.
                Dim Ticket1 As String = Mid(Factura.ClaveHacienda, 1, 25)
                Dim Ticket2 As String = Mid(Factura.ClaveHacienda, 26, 50)

                e.Graphics.DrawString(Ticket1, drawFont, System.Drawing.Brushes.Black, 0, 260)
                e.Graphics.DrawString(Ticket2, drawFont, System.Drawing.Brushes.Black, 0, 275)

                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString("CLIENTE :", drawFont, System.Drawing.Brushes.Black, 0, 290)
                ' Unlike the 80 mm layout, this prints NombreComercial from the database row, not
                ' the text box value.
                e.Graphics.DrawString(Factura.NombreComercial, drawFont, System.Drawing.Brushes.Black, 0, 305)
                e.Graphics.DrawString("VENTA :", drawFont, System.Drawing.Brushes.Black, 0, 320)
                e.Graphics.DrawString(Mid(Factura.MedioPago, 1, 8), drawFont, System.Drawing.Brushes.Black, 60, 320)

                e.Graphics.DrawString("FECHA :", drawFont, System.Drawing.Brushes.Black, 0, 335)
                e.Graphics.DrawString(Mid(Factura.Fecha, 1, 10), drawFont, System.Drawing.Brushes.Black, 60, 335)

                e.Graphics.DrawString("CAJERO :", drawFont, System.Drawing.Brushes.Black, 0, 350)
                e.Graphics.DrawString(Factura.IdCajero, drawFont, System.Drawing.Brushes.Black, 0, 365)

                e.Graphics.DrawString("=============================", drawFont, System.Drawing.Brushes.Black, 0, 380)
                e.Graphics.DrawString("CANT", drawFont, System.Drawing.Brushes.Black, 0, 395)
                e.Graphics.DrawString("DESCRIPCION", drawFont, System.Drawing.Brushes.Black, 50, 395)
                e.Graphics.DrawString("IMPORTE", drawFont, System.Drawing.Brushes.Black, 145, 395)
                e.Graphics.DrawString("=============================", drawFont, System.Drawing.Brushes.Black, 10, 410)

                ' Narrower row positions: quantities end at x 20, descriptions start at x 25, and
                ' line totals end at x 200. The first row starts at 425, below the taller two-line
                ' header block.
                Y = 20 : Z = 425 : p = 25 : X = 200

                For Each FilaActual As DataRow In dt.Rows

                    Factura.Detalle = FilaActual("Detalle")
                    Factura.Cantidad = FilaActual("Cantidad")
                    Factura.Impuesto = FilaActual("Impuesto")
                    Factura.TotalLinea = FilaActual("TotalLinea")

                    e.Graphics.DrawString(Factura.Cantidad, drawFont, System.Drawing.Brushes.Black, Y, Z, far)
                    ' Descriptions are cut to 15 characters here, against 18 in the 80 mm layout
                    ' and 38 on the full page.
                    e.Graphics.DrawString(Mid(Factura.Detalle, 1, 15), drawFont, System.Drawing.Brushes.Black, p, Z)
                    e.Graphics.DrawString(Format(Factura.TotalLinea, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                    Z = Z + 15
                Next

                'Continua--------------------------------------------
                Y = 10
                e.Graphics.DrawString("=============================", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("SUB TOTAL ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.SubTotal, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalDescuento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalExento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalGravado, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("IVA", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalImpuesto, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", drawFont, System.Drawing.Brushes.Black, Y, Z)
                e.Graphics.DrawString(Format(Factura.TotalFactura, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, X, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("============================", drawFont, System.Drawing.Brushes.Black, 10, Z)
                '------ Pie de factura ---------------

                Y = 0 : Z = Z + 15
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                e.Graphics.DrawString(Ticket.Pie1, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(Ticket.Pie2, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString(Ticket.Pie3, drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15

                ' The resolution text is fixed in this layout, while the 80 mm layout prints Pie4
                ' and Pie5 from the settings at this point.
                e.Graphics.DrawString("Autorizada mediante resolucion No.", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", drawFont, System.Drawing.Brushes.Black, Y, Z)

                e.HasMorePages = False

            Catch ex As Exception
                MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads one document by id and type. It picks the SQL for the type code and runs it with both
    ''' values as parameters. It then fills the header fields of a new Factura and a new dt with one
    ''' row per detail line. All joins are inner joins, so a document missing its details, customer,
    ''' a product or its electronic record returns no rows at all.
    ''' </summary>
    Private Sub BuscarFactura()
        Conectar()
        Dim Sql As String = ""
        ' The four branches differ only in the header and detail tables. The selected column names
        ' are the same in each, so the reading loop below works for every type.
        If txtTipoDocumento.Text = "1" Then
            ' Filtering on TipoDocumento keeps only the electronic record of the requested type
            ' when more than one record points at the same internal number.
            Sql = "SELECT Factura.Id, Factura.IdCliente, Factura.MedioPago, Factura.Fecha, Factura.Hora, Factura.Condicion, Factura.Estado, Factura.IdCaja, Factura.IdCajero, Factura.SubTotal, Factura.DescTotal, Factura.Exento, Factura.Gravado, Factura.ImpVenta, Factura.Total, Factura.CodigoReferencia, Factura.ClaveReferencia, Factura.CodigoMoneda, Factura.CodigoPago, Factura.Plazo, FacturaDetalle.IdProducto, FacturaDetalle.Cantidad, FacturaDetalle.Precio, FacturaDetalle.Impuesto, FacturaDetalle.Descuento, FacturaDetalle.MontoDescuento, FacturaDetalle.TotalLinea, Clientes.NombreComercial, Clientes.Representante, Clientes.Cedula, Clientes.TipoCedula, Clientes.Telefono, Clientes.CorreoElectronico, Clientes.Direccion, Productos.Detalle, Productos.Cabys, Productos.Tarifa, Productos.UnidadMedida, Productos.CodigoImpuesto, Productos.CodigoTarifa, Productos.CodigoPs, FacturaElectronica.TipoDocumento, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
            FROM ((Clientes 
            INNER JOIN Factura ON Clientes.Id = Factura.IdCliente) 
            INNER JOIN FacturaElectronica ON Factura.Id = FacturaElectronica.ConsecutivoInterno) 
            INNER JOIN (Productos 
            INNER JOIN FacturaDetalle ON Productos.Codigo = FacturaDetalle.IdProducto) 
            ON Factura.Id = FacturaDetalle.IdFactura 
            WHERE Factura.Id = @Id 
            AND FacturaElectronica.TipoDocumento = @TipoDocumento;"
        ElseIf txtTipoDocumento.Text = "2" Then
            Sql = "SELECT NotaDebito.Id, NotaDebito.IdCliente, NotaDebito.MedioPago, NotaDebito.Fecha, NotaDebito.Hora, NotaDebito.Condicion, NotaDebito.Estado, NotaDebito.IdCaja, NotaDebito.IdCajero, NotaDebito.SubTotal, NotaDebito.DescTotal, NotaDebito.Exento, NotaDebito.Gravado, NotaDebito.ImpVenta, NotaDebito.Total, NotaDebito.CodigoReferencia, NotaDebito.ClaveReferencia, NotaDebito.CodigoMoneda, NotaDebito.CodigoPago, NotaDebito.Plazo, NotaDebitoDetalle.IdProducto, NotaDebitoDetalle.Cantidad, NotaDebitoDetalle.Precio, NotaDebitoDetalle.Impuesto, NotaDebitoDetalle.Descuento, NotaDebitoDetalle.MontoDescuento, NotaDebitoDetalle.TotalLinea, Clientes.NombreComercial, Clientes.Representante, Clientes.Cedula, Clientes.TipoCedula, Clientes.Telefono, Clientes.CorreoElectronico, Clientes.Direccion, Productos.Detalle, Productos.Cabys, Productos.Tarifa, Productos.UnidadMedida, Productos.CodigoImpuesto, Productos.CodigoTarifa, Productos.CodigoPs, FacturaElectronica.TipoDocumento, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
            FROM ((Clientes 
            INNER JOIN NotaDebito ON Clientes.Id = NotaDebito.IdCliente) 
            INNER JOIN FacturaElectronica ON NotaDebito.Id = FacturaElectronica.ConsecutivoInterno) 
            INNER JOIN (Productos 
            INNER JOIN NotaDebitoDetalle ON Productos.Codigo = NotaDebitoDetalle.IdProducto) 
            ON NotaDebito.Id = NotaDebitoDetalle.IdNotaDebito 
            WHERE NotaDebito.Id = @Id 
            AND FacturaElectronica.TipoDocumento = @TipoDocumento;"
        ElseIf txtTipoDocumento.Text = "3" Then
            Sql = "SELECT NotaCredito.Id, NotaCredito.IdCliente, NotaCredito.MedioPago, NotaCredito.Fecha, NotaCredito.Hora, NotaCredito.Condicion, NotaCredito.Estado, NotaCredito.IdCaja, NotaCredito.IdCajero, NotaCredito.SubTotal, NotaCredito.DescTotal, NotaCredito.Exento, NotaCredito.Gravado, NotaCredito.ImpVenta, NotaCredito.Total, NotaCredito.CodigoReferencia, NotaCredito.ClaveReferencia, NotaCredito.CodigoMoneda, NotaCredito.CodigoPago, NotaCredito.Plazo, NotaCreditoDetalle.IdProducto, NotaCreditoDetalle.Cantidad, NotaCreditoDetalle.Precio, NotaCreditoDetalle.Impuesto, NotaCreditoDetalle.Descuento, NotaCreditoDetalle.MontoDescuento, NotaCreditoDetalle.TotalLinea, Clientes.NombreComercial, Clientes.Representante, Clientes.Cedula, Clientes.TipoCedula, Clientes.Telefono, Clientes.CorreoElectronico, Clientes.Direccion, Productos.Detalle, Productos.Cabys, Productos.Tarifa, Productos.UnidadMedida, Productos.CodigoImpuesto, Productos.CodigoTarifa, Productos.CodigoPs, FacturaElectronica.TipoDocumento, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
            FROM ((Clientes 
            INNER JOIN NotaCredito ON Clientes.Id = NotaCredito.IdCliente) 
            INNER JOIN FacturaElectronica ON NotaCredito.Id = FacturaElectronica.ConsecutivoInterno) 
            INNER JOIN (Productos 
            INNER JOIN NotaCreditoDetalle ON Productos.Codigo = NotaCreditoDetalle.IdProducto) 
            ON NotaCredito.Id = NotaCreditoDetalle.IdNotaCredito 
            WHERE NotaCredito.Id = @Id 
            AND FacturaElectronica.TipoDocumento = @TipoDocumento;"
        ElseIf txtTipoDocumento.Text = "4" Then
            Sql = "SELECT Tiquete.Id, Tiquete.IdCliente, Tiquete.MedioPago, Tiquete.Fecha, Tiquete.Hora, Tiquete.Condicion, Tiquete.Estado, Tiquete.IdCaja, Tiquete.IdCajero, Tiquete.SubTotal, Tiquete.DescTotal, Tiquete.Exento, Tiquete.Gravado, Tiquete.ImpVenta, Tiquete.Total, Tiquete.CodigoReferencia, Tiquete.ClaveReferencia, Tiquete.CodigoMoneda, Tiquete.CodigoPago, Tiquete.Plazo, TiqueteDetalle.IdProducto, TiqueteDetalle.Cantidad, TiqueteDetalle.Precio, TiqueteDetalle.Impuesto, TiqueteDetalle.Descuento, TiqueteDetalle.MontoDescuento, TiqueteDetalle.TotalLinea, Clientes.NombreComercial, Clientes.Representante, Clientes.Cedula, Clientes.TipoCedula, Clientes.Telefono, Clientes.CorreoElectronico, Clientes.Direccion, Productos.Detalle, Productos.Cabys, Productos.Tarifa, Productos.UnidadMedida, Productos.CodigoImpuesto, Productos.CodigoTarifa, Productos.CodigoPs, FacturaElectronica.TipoDocumento, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
            FROM ((Clientes 
            INNER JOIN Tiquete ON Clientes.Id = Tiquete.IdCliente) 
            INNER JOIN FacturaElectronica ON Tiquete.Id = FacturaElectronica.ConsecutivoInterno) 
            INNER JOIN (Productos 
            INNER JOIN TiqueteDetalle ON Productos.Codigo = TiqueteDetalle.IdProducto) 
            ON Tiquete.Id = TiqueteDetalle.IdTiquete 
            WHERE Tiquete.Id = @Id 
            AND FacturaElectronica.TipoDocumento = @TipoDocumento;"
        End If

        ' Toca crear este objeto para tener toda la factura
        Factura = New clsFactura()
        ' A new table on every call keeps rows from an earlier lookup out of this one. The column
        ' names must match those read back in the print handlers and through dgvDatos.
        dt = New DataTable()
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Detalle")
        dt.Columns.Add("Cantidad")
        dt.Columns.Add("Precio")
        dt.Columns.Add("Descuento")
        dt.Columns.Add("Impuesto")
        dt.Columns.Add("MontoDescuento")
        dt.Columns.Add("Totallinea")

        ' Conectar is called first, and the command is bound to Conexion. @Id gets the trimmed
        ' text and @TipoDocumento the raw code, which leaves converting them to the column types
        ' to MySQL.
        Dim _oMysqlCommand As MySqlCommand = New MySqlCommand(Sql, Conexion)
        _oMysqlCommand.Parameters.AddWithValue("@Id", txtIdFactura.Text.Trim())
        _oMysqlCommand.Parameters.AddWithValue("@TipoDocumento", txtTipoDocumento.Text)
        Dim _MySqlDataReader As MySqlDataReader
        Try
            _MySqlDataReader = _oMysqlCommand.ExecuteReader
            ' Respuesta starts False and turns True on the first matching row. It is left set
            ' after the method returns.
            Respuesta = False
            While (_MySqlDataReader.Read())
                ' The joined result repeats the header on every detail row. The header fields are
                ' therefore reassigned with the same values on each pass, and only the detail row
                ' is new.
                If Trim(txtIdFactura.Text) = _MySqlDataReader("Id") Then
                    Respuesta = True
                    ' Converting through ToString means a NULL Id, IdCliente, IdCaja or IdCajero
                    ' becomes an empty string, which fails the Integer conversion and lands in the
                    ' catch.
                    Factura.Id = CType(_MySqlDataReader("Id").ToString, Integer)
                    Factura.IdCliente = CType(_MySqlDataReader("IdCliente").ToString, Integer)
                    Factura.NombreComercial = _MySqlDataReader("NombreComercial").ToString
                    Factura.MedioPago = _MySqlDataReader("MedioPago").ToString
                    Factura.Fecha = _MySqlDataReader("Fecha").ToString
                    Factura.Hora = _MySqlDataReader("Hora").ToString
                    Factura.Condicion = _MySqlDataReader("Condicion").ToString
                    Factura.Estado = _MySqlDataReader("Estado").ToString
                    Factura.IdCaja = CType(_MySqlDataReader("IdCaja").ToString, Integer)
                    Factura.IdCajero = CType(_MySqlDataReader("IdCajero").ToString, Integer)
                    Factura.SubTotal = _MySqlDataReader("SubTotal")
                    Factura.TotalDescuento = _MySqlDataReader("DescTotal")
                    Factura.TotalExento = _MySqlDataReader("Exento")
                    Factura.TotalGravado = _MySqlDataReader("Gravado")
                    Factura.TotalImpuesto = _MySqlDataReader("ImpVenta")
                    Factura.TotalFactura = _MySqlDataReader("Total")
                    Factura.CodigoReferencia = _MySqlDataReader("CodigoReferencia").ToString
                    Factura.ClaveReferencia = _MySqlDataReader("ClaveReferencia").ToString
                    Factura.CodigoMoneda = _MySqlDataReader("CodigoMoneda").ToString
                    Factura.CodigoPago = _MySqlDataReader("CodigoPago").ToString
                    Factura.Plazo = _MySqlDataReader("Plazo")

                    ' These two values come from the electronic-document record, and all three
                    ' layouts print them as the document number and the numeric key.
                    Factura.ConsecutivoHacienda = _MySqlDataReader("ConsecutivoHacienda").ToString
                    Factura.ClaveHacienda = _MySqlDataReader("ClaveHacienda").ToString

                    ' The table columns were added without a type, so every detail value is stored
                    ' as a string.
                    Dim dr As DataRow = dt.NewRow()
                    dr("Codigo") = _MySqlDataReader("IdProducto")
                    dr("Detalle") = _MySqlDataReader("Detalle")
                    dr("Cantidad") = _MySqlDataReader("Cantidad")
                    dr("Precio") = _MySqlDataReader("Precio")
                    dr("Descuento") = _MySqlDataReader("Descuento")
                    dr("Impuesto") = _MySqlDataReader("Impuesto")
                    dr("MontoDescuento") = _MySqlDataReader("MontoDescuento")
                    dr("Totallinea") = _MySqlDataReader("TotalLinea")

                    dt.Rows.Add(dr)
                End If
            End While
            ' When Respuesta is still False, no row matched. The message is shown, Factura stays
            ' new and dt stays empty, and the print handler goes on drawing blank values.
            If Respuesta = False Then
                MsgBox("Esta Factura no tiene los detalles buscar en recuperar factura...")
            End If
            ' Desconectar also runs in Finally, so it is called whether the query succeeds or
            ' fails.
            Desconectar()
        Catch ex As Exception
            ' Query and conversion errors are shown and not rethrown. The caller then draws
            ' whatever had been filled in before the error.
            MsgBox(ex.Message)
        Finally
            Desconectar()
            _oMysqlCommand = Nothing
            _MySqlDataReader = Nothing
        End Try

    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the full-page layout in a preview window. Printing from that window runs printFactura
    ''' again from its first page.
    ''' </summary>
    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        PrintPreview()
    End Sub
    ''' <summary>
    ''' The counters are reset before the preview renders. Otherwise printFactura_PrintPage would
    ''' resume at printLine and skip the rows drawn in an earlier run.
    ''' </summary>
    Public Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = printFactura
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Raised at the start of each job on printFactura, including the preview's own rendering and a
    ''' print started from the preview window. Each of those jobs therefore begins again at the
    ''' first row.
    ''' </summary>
    Private Sub printFactura_BeginPrint(sender As Object, e As PrintEventArgs) Handles printFactura.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    ''' <summary>
    ''' Each page of the preview calls this handler again. Only printLine and Contador carry over
    ''' between pages, and they are reset before each preview and each print. Everything else, including the database
    ''' lookup below, is redone on every page.
    ''' </summary>
    Private Sub printFactura_PrintPage(sender As Object, e As PrintPageEventArgs) Handles printFactura.PrintPage
        Dim TipoDocumento As String = ""
        '--------------------------------------Contador---------------------------------------------------
        'Aqui validar si es factura o nota credito...

        If txtTipoDocumento.Text = "1" Then
            TipoDocumento = "FACTURA"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "2" Then
            TipoDocumento = "NOTA DEBITO"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "3" Then
            TipoDocumento = "NOTA CREDITO"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text.Trim = "4" Then
            TipoDocumento = "TIQUETE"
            BuscarFactura()
        End If


        Try
            'formateo
            ' espacio y alineacion a la derecha
            Dim far As New StringFormat()
            far.Alignment = StringAlignment.Far
            'espacio y alineacion al centro
            Dim center As New StringFormat()
            center.Alignment = StringAlignment.Center
            'espacio y alineacion a la izquierda
            Dim near As New StringFormat()
            near.Alignment = StringAlignment.Near
            'encabezado--------------------------------------------------------------------------

            Dim drawFont = New System.Drawing.Font("Arial", 15, FontStyle.Bold)
            ' Each font is disposed before the variable takes a new one, because Font wraps a GDI
            ' handle. The last font is disposed once the page is drawn.
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            ' The full-page header uses the company details from Empresa, while the receipts use
            ' the Ticket header lines.
            e.Graphics.DrawString(Empresa.NombreComercial, drawFont, System.Drawing.Brushes.Black, 0, 85)
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, drawFont, System.Drawing.Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, drawFont, System.Drawing.Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, drawFont, System.Drawing.Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, drawFont, System.Drawing.Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, drawFont, System.Drawing.Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, drawFont, System.Drawing.Brushes.Black, 0, 180)
            ' hasta aqui llega el encabezado-------------------------------------------------------------------------
            'Se Agrego estado y condicion--

            'Armando el cuerpo de la factura------------------------------------------------------------------
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", drawFont, System.Drawing.Brushes.Black, 0, 200)

            e.Graphics.DrawString(TipoDocumento + " : ", drawFont, System.Drawing.Brushes.Black, 0, 215)
            e.Graphics.DrawString(Factura.ConsecutivoHacienda, drawFont, System.Drawing.Brushes.Black, 70, 215)

            ' CDate parses the stored date text with the current culture, and text it cannot read
            ' sends the page to the catch. The dd/MM/yyyy pattern yields exactly 10 characters,
            ' and its "/" is the culture's date separator. BuscarFactura reloads Fecha on every
            ' page, so the value is never reformatted twice.
            Dim dtFechaFacturaConvertir As Date = CDate(Factura.Fecha)
            Factura.Fecha = Format(dtFechaFacturaConvertir, "dd/MM/yyyy")

            e.Graphics.DrawString("FECHA :", drawFont, System.Drawing.Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(Factura.Fecha, 1, 10), drawFont, System.Drawing.Brushes.Black, 735, 215)

            ' Condition, state and term form a second column at x 650, beside the number and key
            ' on the left.
            e.Graphics.DrawString("CONDICION : ", drawFont, System.Drawing.Brushes.Black, 650, 230)
            e.Graphics.DrawString(Factura.Condicion, drawFont, System.Drawing.Brushes.Black, 735, 230)
            e.Graphics.DrawString("ESTADO : ", drawFont, System.Drawing.Brushes.Black, 650, 245)
            e.Graphics.DrawString(Factura.Estado, drawFont, System.Drawing.Brushes.Black, 735, 245)
            e.Graphics.DrawString("PLAZO : ", drawFont, System.Drawing.Brushes.Black, 650, 260)
            e.Graphics.DrawString(Factura.Plazo, drawFont, System.Drawing.Brushes.Black, 735, 260)

            e.Graphics.DrawString("CLAVE NUMERICA :", drawFont, System.Drawing.Brushes.Black, 0, 230)
            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
            e.Graphics.DrawString(Factura.ClaveHacienda, drawFont, System.Drawing.Brushes.Black, 0, 245)

            drawFont.Dispose()
            drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("CLIENTE :", drawFont, System.Drawing.Brushes.Black, 0, 260)
            e.Graphics.DrawString(Factura.NombreComercial, drawFont, System.Drawing.Brushes.Black, 70, 260)
            e.Graphics.DrawString("VENTA :", drawFont, System.Drawing.Brushes.Black, 0, 275)
            e.Graphics.DrawString(Mid(Factura.MedioPago, 1, 8), drawFont, System.Drawing.Brushes.Black, 70, 275)

            e.Graphics.DrawString("CAJERO :", drawFont, System.Drawing.Brushes.Black, 0, 290)
            e.Graphics.DrawString(Factura.IdCajero, drawFont, System.Drawing.Brushes.Black, 70, 290)

            e.Graphics.DrawString("==========================================================================================================================", drawFont, System.Drawing.Brushes.Black, 0, 305)
            ' Column headers start at the left of their column, while the values below are
            ' right-aligned to a point further right. For example, CANT. starts at 430 and
            ' quantities end at 465.
            e.Graphics.DrawString("CODIGO", drawFont, System.Drawing.Brushes.Black, 0, 320)
            e.Graphics.DrawString("DETALLE", drawFont, System.Drawing.Brushes.Black, 100, 320)
            e.Graphics.DrawString("CANT.", drawFont, System.Drawing.Brushes.Black, 430, 320)
            e.Graphics.DrawString("PRECIO", drawFont, System.Drawing.Brushes.Black, 500, 320)
            e.Graphics.DrawString("DESC%", drawFont, System.Drawing.Brushes.Black, 550, 320)
            e.Graphics.DrawString("TARIFA", drawFont, System.Drawing.Brushes.Black, 600, 320)    'Que este entre 0, 5 , 13 % iva 
            e.Graphics.DrawString("M.DESC.", drawFont, System.Drawing.Brushes.Black, 650, 320)
            e.Graphics.DrawString("IMPORTE", drawFont, System.Drawing.Brushes.Black, 750, 320)
            e.Graphics.DrawString("=========================================================================================================================", drawFont, System.Drawing.Brushes.Black, 10, 335)
            '--------Se incluyo Estado numerico y texto y el plazo credito

            Y = 50 : Z = 350 : p = 100 : X = 300


            ' Binding dt to the grid on each page means the rows are read through dgvDatos, and
            ' the grid's row count bounds the loop. printLine indexes a freshly loaded table on
            ' every page, so pages line up only while the query returns its rows in the same order
            ' each time.
            dgvDatos.DataSource = dt

            ' WrY follows Z but sits 5 units higher, and it is what the margin test uses: a row is
            ' drawn only while WrY + 15 stays within MarginBounds.Bottom. With a bottom margin of
            ' 1000, the first page takes rows at WrY 345 through 975, which is 43 rows.
            Dim WrY As Integer = 345

            While printLine < dgvDatos.Rows.Count
                If WrY + 15 > e.MarginBounds.Bottom Then
                    ' Leaving with HasMorePages True makes the print system call this handler for
                    ' another page. When the loop ends normally the document ends on this page,
                    ' unless the totals below do not fit and move to the next page.
                    e.HasMorePages = True
                    Exit While
                End If
                ' Each cell is read as text. A cell holding DBNull gives an empty string.
                Factura.IdProducto = dgvDatos.Rows(printLine).Cells("Codigo").Value.ToString
                Factura.Detalle = dgvDatos.Rows(printLine).Cells("Detalle").Value.ToString
                Factura.Cantidad = dgvDatos.Rows(printLine).Cells("Cantidad").Value.ToString
                Factura.Precio = dgvDatos.Rows(printLine).Cells("Precio").Value.ToString
                Factura.Descuento = dgvDatos.Rows(printLine).Cells("Descuento").Value.ToString
                Factura.Impuesto = dgvDatos.Rows(printLine).Cells("Impuesto").Value.ToString
                Factura.MontoDescuento = dgvDatos.Rows(printLine).Cells("MontoDescuento").Value.ToString
                Factura.TotalLinea = dgvDatos.Rows(printLine).Cells("TotalLinea").Value.ToString

                e.Graphics.DrawString(Factura.IdProducto, drawFont, System.Drawing.Brushes.Black, 0, Z)
                ' Descriptions are cut to 38 characters. Every numeric column is right-aligned, so
                ' each value ends at its x; the line total, for example, ends at 800 under
                ' IMPORTE.
                e.Graphics.DrawString(Mid(Factura.Detalle, 1, 38), drawFont, System.Drawing.Brushes.Black, 100, Z)
                e.Graphics.DrawString(Format(Factura.Cantidad, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 465, Z, far)
                e.Graphics.DrawString(Format(Factura.Precio, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 545, Z, far)
                e.Graphics.DrawString(Format(Factura.Descuento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 595, Z, far)
                e.Graphics.DrawString(Format(Factura.Impuesto, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 645, Z, far)
                e.Graphics.DrawString(Format(Factura.MontoDescuento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 700, Z, far)
                e.Graphics.DrawString(Format(Factura.TotalLinea, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)

                Z = Z + 15
                WrY = WrY + 15
                ' printLine moves the resume point and Contador counts the lines drawn. They grow
                ' together, so after a reset they stay equal.
                printLine += 1
                Contador += 1
            End While

            'Continua--------------------------------------------
            'Si la cantidad de filas del dgvDatos es mayor al contador entonces hay saltos de pagina
            If Not Contador < dgvDatos.Rows.Count Then
                ' The totals and footer need 195 units below Z. If they would cross the bottom
                ' margin, the page ends here, and the next call finds no rows left and draws them
                ' from Z 350. The Z > 350 test keeps a page with no rows from being pushed on
                ' again and again. With a bottom margin of 1000, 40 lines leave Z at 950 and 1145
                ' > 1000, so the totals move to page two; 5 lines leave Z at 425, and 620 fits.
                If Z + 195 > e.MarginBounds.Bottom AndAlso Z > 350 Then
                    e.HasMorePages = True
                Else

                ' The totals sit on the right: labels start at x 600 and amounts end at x 800,
                ' under the IMPORTE column.
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("SUB TOTAL ", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.SubTotal, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.TotalDescuento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.TotalExento, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.TotalGravado, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("IVA", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.TotalImpuesto, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("TOTAL", drawFont, System.Drawing.Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(Factura.TotalFactura, "###,##0.00"), drawFont, System.Drawing.Brushes.Black, 800, Z, far)

                Z = Z + 15
                e.Graphics.DrawString("==========================================================================================================================", drawFont, System.Drawing.Brushes.Black, 10, Z)
                '------ Pie de factura ---------------

                Y = 0 : Z = Z + 15
                drawFont.Dispose()
                drawFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                ' The full-page footer text is fixed here, rather than taken from the Ticket
                ' settings as the receipts do.
                e.Graphics.DrawString("GRACIAS POR SU COMPRA", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("*=PRODUCTO GRAVADO", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("REVISAR VUELTO ANTES DE SALIR", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15

                e.Graphics.DrawString("Autorizada mediante resolucion No.", drawFont, System.Drawing.Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", drawFont, System.Drawing.Brushes.Black, Y, Z)
                End If
            End If
            drawFont.Dispose()
        Catch ex As Exception
            ' Errors are shown in a message box, and the page is still output with whatever was
            ' drawn before the failure.
            MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
