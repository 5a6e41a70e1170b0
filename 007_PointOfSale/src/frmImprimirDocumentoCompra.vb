' Prints one stored purchase-side document (purchase, quotation, entry or exit, chosen by the type
' code "1" to "4" in txtTipoDocumento) either as a narrow receipt sent straight to a printer or as
' a full-page layout shown in a preview dialog. Each print handler first calls BuscarFactura,
' which runs the type-specific join query for the id in txtIdFactura, fills
' VariablesClases.Factura with header values, and builds dt with one row per line item, bound to
' dgvDatos. The receipt handler reads dt and draws everything on one page. The full-page handler
' reads dgvDatos and spreads rows over several pages, using the printLine and Contador fields;
' PrintPreview and the BeginPrint handler reset both before each run.
Imports System.Drawing.Printing
Public Class frmImprimirDocumentoCompra

    ''' <summary>
    ''' Holds the line items of the last document found by BuscarFactura and is replaced on every
    ''' call; the receipt handler loops over it directly, while the full-page handler reads the same
    ''' rows through dgvDatos, which is bound to it.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Counts detail rows drawn by the full-page handler across all pages of one print run. It is
    ''' compared with the grid row count to decide whether the totals block may be drawn, so it must
    ''' start at 0 for each run.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row the full-page handler will draw. It survives between PrintPage
    ''' calls, so a new page resumes where the previous page stopped instead of starting over at row
    ''' 0.
    ''' </summary>
    Dim printLine As Integer = 0

    ''' <summary>
    ''' With bRevert 0, GetSystemMenu returns the window menu handle that can be edited, which the
    ''' Load handler passes to RemoveMenu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Takes the Close item out of the window's system menu, leaving btnSalir as the exit this form
    ''' provides, then copies the document id and type code into the text boxes that every later
    ''' step reads.
    ''' </summary>
    Private Sub frmImprimirDocumentoCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim ret As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' BuscarFactura and both print handlers read txtIdFactura and txtTipoDocumento, not the
        ' values they were copied from, so edits to these boxes change what gets printed.
        txtIdFactura.Text = PasaCodigo
        txtTipoDocumento.Text = PasaTipoDocumento
    End Sub
    ''' <summary>
    ''' The Ticket button loads the document into the grid and prints the receipt through
    ''' PrintTiquete.
    ''' </summary>
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        ' prinTicket_PrintPage calls BuscarFactura again on its own, so the query runs once here
        ' and once more while the receipt is drawn.
        BuscarFactura()
        PrintTiquete()
    End Sub

    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        ' Only opens the preview; printing from the preview dialog starts a new run of
        ' printFactura, and printFactura_BeginPrint resets the row counters for it.
        PrintPreview()
    End Sub
    Public Sub PrintTiquete()
        ' Print raises prinTicket.PrintPage on the printer named in the terminal settings, with no
        ' preview step.
        prinTicket.PrinterSettings.PrinterName = VariablesClases.Terminal.ImpPtoVenta
        prinTicket.Print()
    End Sub

    ''' <summary>
    ''' Chooses a query by type code, runs it with the id as a parameter, and keeps every returned
    ''' row whose Id matches the trimmed id. Header columns go into a new VariablesClases.Factura
    ''' and line columns go into a new dt, which is then bound to dgvDatos.
    ''' </summary>
    Private Sub BuscarFactura()
        ' Sql stays empty when the type code is not exactly "1", "2", "3" or "4". No trimming is
        ' done here, unlike the test for "4" in the print handlers.
        Dim Sql As String = ""

        If txtTipoDocumento.Text = "1" Then
            ' All four queries return the same column list with the same join shape and differ
            ' only in the header table, the detail table and its foreign key. Because the joins
            ' are inner joins, a detail line whose product or supplier row is missing does not
            ' come back at all.
            Sql = "SELECT Compra.Id, Compra.IdProveedor, Compra.MedioPago, Compra.Fecha, Compra.Hora, Compra.Condicion, Compra.Estado, Compra.IdCaja, Compra.IdCajero, Compra.SubTotal, Compra.DescTotal, Compra.Exento, Compra.Gravado, Compra.ImpVenta, Compra.Total, Compra.CodigoReferencia, Compra.ClaveReferencia, Compra.CodigoMoneda, Compra.CodigoPago, Compra.Plazo, Compra.Nota, CompraDetalle.IdProducto, CompraDetalle.Cantidad, CompraDetalle.Precio, CompraDetalle.Impuesto, CompraDetalle.Descuento, CompraDetalle.MontoDescuento, CompraDetalle.TotalLinea, Proveedores.NombreComercial, Proveedores.Representante, Proveedores.Cedula, Proveedores.Telefono, Proveedores.CorreoElectronico, Proveedores.Direccion, Productos.Detalle, Productos.Cabys, Productos.UnidadMedida, Productos.CodigoTarifa, Productos.CodigoImpuesto, Productos.CodigoPs
                   FROM Productos INNER JOIN (Proveedores INNER JOIN (Compra INNER JOIN CompraDetalle ON Compra.Id = CompraDetalle.IdCompra) ON Proveedores.Id = Compra.IdProveedor) ON Productos.Codigo = CompraDetalle.IdProducto
                    WHERE (((Compra.Id)=@Id));"
        ElseIf txtTipoDocumento.Text = "2" Then
            ' Quotation variant: Cotizacion and CotizacionDetalle joined on IdCotizacion.
            Sql = "SELECT Cotizacion.Id, Cotizacion.IdProveedor, Cotizacion.MedioPago, Cotizacion.Fecha, Cotizacion.Hora, Cotizacion.Condicion, Cotizacion.Estado, Cotizacion.IdCaja, Cotizacion.IdCajero, Cotizacion.SubTotal, Cotizacion.DescTotal, Cotizacion.Exento, Cotizacion.Gravado, Cotizacion.ImpVenta, Cotizacion.Total, Cotizacion.CodigoReferencia, Cotizacion.ClaveReferencia, Cotizacion.CodigoMoneda, Cotizacion.CodigoPago, Cotizacion.Plazo, Cotizacion.Nota, CotizacionDetalle.IdProducto, CotizacionDetalle.Cantidad, CotizacionDetalle.Precio, CotizacionDetalle.Impuesto, CotizacionDetalle.Descuento, CotizacionDetalle.MontoDescuento, CotizacionDetalle.TotalLinea, Proveedores.NombreComercial, Proveedores.Representante, Proveedores.Cedula, Proveedores.Telefono, Proveedores.CorreoElectronico, Proveedores.Direccion, Productos.Detalle, Productos.Cabys, Productos.UnidadMedida, Productos.CodigoTarifa, Productos.CodigoImpuesto, Productos.CodigoPs
                   FROM Productos INNER JOIN (Proveedores INNER JOIN (Cotizacion INNER JOIN CotizacionDetalle ON Cotizacion.Id = CotizacionDetalle.IdCotizacion) ON Proveedores.Id = Cotizacion.IdProveedor) ON Productos.Codigo = CotizacionDetalle.IdProducto
                   WHERE (((Cotizacion.Id)=@Id));"

        ElseIf txtTipoDocumento.Text = "3" Then
            ' Entry variant: Ingreso and IngresoDetalle joined on IdIngreso.
            Sql = "SELECT Ingreso.Id, Ingreso.IdProveedor, Ingreso.MedioPago, Ingreso.Fecha, Ingreso.Hora, Ingreso.Condicion, Ingreso.Estado, Ingreso.IdCaja, Ingreso.IdCajero, Ingreso.SubTotal, Ingreso.DescTotal, Ingreso.Exento, Ingreso.Gravado, Ingreso.ImpVenta, Ingreso.Total, Ingreso.CodigoReferencia, Ingreso.ClaveReferencia, Ingreso.CodigoMoneda, Ingreso.CodigoPago, Ingreso.Plazo, Ingreso.Nota, IngresoDetalle.IdProducto, IngresoDetalle.Cantidad, IngresoDetalle.Precio, IngresoDetalle.Impuesto, IngresoDetalle.Descuento, IngresoDetalle.MontoDescuento, IngresoDetalle.TotalLinea, Proveedores.NombreComercial, Proveedores.Representante, Proveedores.Cedula, Proveedores.Telefono, Proveedores.CorreoElectronico, Proveedores.Direccion, Productos.Detalle, Productos.Cabys, Productos.UnidadMedida, Productos.CodigoTarifa, Productos.CodigoImpuesto, Productos.CodigoPs
                   FROM Productos INNER JOIN (Proveedores INNER JOIN (Ingreso INNER JOIN IngresoDetalle ON Ingreso.Id = IngresoDetalle.IdIngreso) ON Proveedores.Id = Ingreso.IdProveedor) ON Productos.Codigo = IngresoDetalle.IdProducto
                   WHERE (((Ingreso.Id)=@Id));"
        ElseIf txtTipoDocumento.Text = "4" Then
            ' Exit variant: Salida and SalidaDetalle joined on IdSalida.
            Sql = "SELECT Salida.Id, Salida.IdProveedor, Salida.MedioPago, Salida.Fecha, Salida.Hora, Salida.Condicion, Salida.Estado, Salida.IdCaja, Salida.IdCajero, Salida.SubTotal, Salida.DescTotal, Salida.Exento, Salida.Gravado, Salida.ImpVenta, Salida.Total, Salida.CodigoReferencia, Salida.ClaveReferencia, Salida.CodigoMoneda, Salida.CodigoPago, Salida.Plazo, Salida.Nota, SalidaDetalle.IdProducto, SalidaDetalle.Cantidad, SalidaDetalle.Precio, SalidaDetalle.Impuesto, SalidaDetalle.Descuento, SalidaDetalle.MontoDescuento, SalidaDetalle.TotalLinea, Proveedores.NombreComercial, Proveedores.Representante, Proveedores.Cedula, Proveedores.Telefono, Proveedores.CorreoElectronico, Proveedores.Direccion, Productos.Detalle, Productos.Cabys, Productos.UnidadMedida, Productos.CodigoTarifa, Productos.CodigoImpuesto, Productos.CodigoPs
                   FROM Productos INNER JOIN (Proveedores INNER JOIN (Salida INNER JOIN SalidaDetalle ON Salida.Id = SalidaDetalle.IdSalida) ON Proveedores.Id = Salida.IdProveedor) ON Productos.Codigo = SalidaDetalle.IdProducto
                   WHERE (((Salida.Id)=@Id));"

        End If

        ' A fresh object for each search keeps header values from an earlier document from
        ' carrying over. When no row matches, the header fields stay at whatever clsFactura starts
        ' with.
        VariablesClases.Factura = New clsFactura
        dt = New DataTable
        ' Columns added by name only are String columns, so every value read into dt is kept as
        ' text. The full-page handler later reads these names back as grid column names.
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Detalle")
        dt.Columns.Add("Cantidad")
        dt.Columns.Add("Precio")
        dt.Columns.Add("Descuento")
        dt.Columns.Add("Impuesto")
        dt.Columns.Add("MontoDescuento")
        dt.Columns.Add("Totallinea")

        ' Opens the shared connection that the command below uses; it is closed again in the
        ' Finally block whether or not the query fails.
        ConexionDB.Conectar()

        Dim command As New MySql.Data.MySqlClient.MySqlCommand(Sql, ConexionDB.Conexion)
        ' The id is sent untrimmed as the query parameter, while the loop below compares the
        ' trimmed text against each returned Id.
        command.Parameters.AddWithValue("@Id", txtIdFactura.Text)
        Dim datos As MySql.Data.MySqlClient.MySqlDataReader

        Try
            datos = command.ExecuteReader()
            ' Respuesta stays False unless at least one row matches, and decides whether the "no
            ' details" message is shown.
            Respuesta = False
            While datos.Read()
                ' Rows are kept only when their Id equals the trimmed id text, so a document with
                ' 3 detail lines gives 3 passes through this block.
                If Trim(txtIdFactura.Text) = datos("Id") Then
                    Respuesta = True
                    ' Header fields are written again for every detail row. All rows of one
                    ' document carry the same header columns, so the values left after the loop
                    ' are that document's header.
                    VariablesClases.Factura.Id = datos("Id").ToString()
                    VariablesClases.Factura.IdProveedor = datos("IdProveedor").ToString()
                    VariablesClases.Factura.NombreComercial = datos("NombreComercial").ToString()
                    VariablesClases.Factura.MedioPago = datos("MedioPago")
                    VariablesClases.Factura.Fecha = datos("Fecha").ToString()
                    VariablesClases.Factura.Hora = datos("Hora").ToString()
                    VariablesClases.Factura.Condicion = datos("Condicion").ToString()
                    VariablesClases.Factura.Estado = datos("Estado").ToString()
                    VariablesClases.Factura.IdCaja = datos("IdCaja").ToString()
                    VariablesClases.Factura.IdCajero = datos("IdCajero").ToString()
                    VariablesClases.Factura.SubTotal = datos("SubTotal")
                    VariablesClases.Factura.TotalDescuento = datos("DescTotal")
                    VariablesClases.Factura.TotalExento = datos("Exento")
                    VariablesClases.Factura.TotalGravado = datos("Gravado")
                    VariablesClases.Factura.TotalImpuesto = datos("ImpVenta")
                    VariablesClases.Factura.TotalFactura = datos("Total")
                    VariablesClases.Factura.CodigoReferencia = datos("CodigoReferencia").ToString()
                    VariablesClases.Factura.ClaveReferencia = datos("ClaveReferencia").ToString()
                    VariablesClases.Factura.CodigoMoneda = datos("CodigoMoneda").ToString()
                    VariablesClases.Factura.CodigoPago = datos("CodigoPago").ToString()
                    VariablesClases.Factura.Plazo = datos("Plazo")
                    VariablesClases.Factura.Nota = datos("Nota").ToString()

                    ' One DataRow per detail line, copied from the detail and product columns of
                    ' the current reader row.
                    Dim dr As DataRow = dt.NewRow()

                    dr("Codigo") = datos("IdProducto")
                    dr("Detalle") = datos("Detalle")
                    dr("Cantidad") = datos("Cantidad")
                    dr("Precio") = datos("Precio")
                    dr("Descuento") = datos("Descuento")
                    dr("Impuesto") = datos("Impuesto")
                    dr("MontoDescuento") = datos("MontoDescuento")
                    dr("Totallinea") = datos("TotalLinea")
                    dt.Rows.Add(dr)
                End If
            End While
            ' Binding here is what feeds the full-page handler, which reads dgvDatos rather than
            ' dt.
            dgvDatos.DataSource = dt
            ' When no row matched, the grid is bound to an empty table and this message is shown.
            If Not Respuesta Then
                MsgBox("Esta Factura no tiene los detalles buscar en recuperar factura...")
            End If

            ' Desconectar also runs in Finally, so it is called on both the success and the
            ' failure path.
            ConexionDB.Desconectar()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            command = Nothing
            datos = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Draws one page of the full-page layout: the company and document header at fixed positions,
    ''' then grid rows from printLine until the next row would pass the bottom margin. The totals
    ''' and footer are drawn only after all rows are out and enough room is left. Each call repeats
    ''' the search and the header, so every page starts with the same heading.
    ''' </summary>
    Private Sub printFactura_PrintPage(sender As Object, e As PrintPageEventArgs) Handles printFactura.PrintPage
        Dim Cadena As String = ""
        ' The type code sets the title printed before the document number and triggers a fresh
        ' search. Only the "4" test trims the text. With any other code, Cadena stays empty and no
        ' search runs, so the page uses whatever Factura already holds.
        If txtTipoDocumento.Text = "1" Then
            Cadena = "COMPRA"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "2" Then
            Cadena = "COTIZACION"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "3" Then
            Cadena = "ENTRADA"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text.Trim() = "4" Then
            Cadena = "SALIDA"
            BuscarFactura()
        End If

        Try
            Dim AlineacionDerecha As New StringFormat()
            AlineacionDerecha.Alignment = StringAlignment.Far
            Dim AlineacionCentro As New StringFormat()
            AlineacionCentro.Alignment = StringAlignment.Center

            Dim AlineacionIzquierda As New StringFormat()
            AlineacionIzquierda.Alignment = StringAlignment.Near


            ' The 15-point font is replaced at once, so the company name is drawn in 14-point
            ' bold.
            Dim printFont As Font = New Font("Arial", 15, FontStyle.Bold)
            printFont = New Font("Arial", 14, FontStyle.Bold)

            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, printFont, Brushes.Black, 0, 85)

            ' Imprimo los Datos de la Empresa

            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, printFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, printFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, printFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, printFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, printFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, printFont, Brushes.Black, 0, 180)

            ' Fin de Datos de la Empresa

            ' Imprimo los Datos de la Factura

            printFont = New Font("Arial", 8, FontStyle.Regular)
            ' Positions are in the page units of the PrintPage graphics, by default hundredths of
            ' an inch. Header labels sit at x 0 or 650, with their values at x 70 or 735.
            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString(Cadena + " : ", printFont, Brushes.Black, 0, 215)
            e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, printFont, Brushes.Black, 70, 215)
            ' Fecha is parsed from its stored text into a DateTime using the current culture, then
            ' written back as dd/MM/yyyy. Mid keeps exactly those 10 characters. Because each page
            ' runs the search again, every page parses a freshly loaded string.
            Dim Fecha As DateTime = VariablesClases.Factura.Fecha
            VariablesClases.Factura.Fecha = Format(Fecha, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", printFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(VariablesClases.Factura.Fecha, 1, 10), printFont, Brushes.Black, 735, 215)

            e.Graphics.DrawString("CONDICION : ", printFont, Brushes.Black, 650, 230)
            e.Graphics.DrawString(VariablesClases.Factura.Condicion, printFont, Brushes.Black, 735, 230)

            e.Graphics.DrawString("ESTADO : ", printFont, Brushes.Black, 650, 245)
            e.Graphics.DrawString(VariablesClases.Factura.Estado, printFont, Brushes.Black, 735, 245)

            e.Graphics.DrawString("PLAZO : ", printFont, Brushes.Black, 650, 260)
            e.Graphics.DrawString(VariablesClases.Factura.Plazo, printFont, Brushes.Black, 735, 260)

            e.Graphics.DrawString("CLAVE NUMERICA :", printFont, Brushes.Black, 0, 230)

            printFont = New Font("Arial", 7, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Factura.ClaveHacienda, printFont, Brushes.Black, 0, 245)

            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("CLIENTE :", printFont, Brushes.Black, 0, 260)
            e.Graphics.DrawString(VariablesClases.Factura.NombreComercial, printFont, Brushes.Black, 70, 260)

            e.Graphics.DrawString("VENTA :", printFont, Brushes.Black, 0, 275)
            ' Only the first 8 characters of the payment method are printed.
            e.Graphics.DrawString(Mid(VariablesClases.Factura.MedioPago, 1, 8), printFont, Brushes.Black, 70, 275)

            e.Graphics.DrawString("CAJERO :", printFont, Brushes.Black, 0, 290)
            e.Graphics.DrawString(VariablesClases.Factura.IdCajero, printFont, Brushes.Black, 70, 290)

            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 305)

            ' Column headings start at these x positions. The numeric values below are
            ' right-aligned to end points: quantity ends at 465, under the CANT. heading at 430,
            ' and the amount ends at 800, under IMPORTE at 750.
            e.Graphics.DrawString("CODIGO", printFont, Brushes.Black, 0, 320)
            e.Graphics.DrawString("DETALLE", printFont, Brushes.Black, 100, 320)
            e.Graphics.DrawString("CANT.", printFont, Brushes.Black, 430, 320)
            e.Graphics.DrawString("PRECIO", printFont, Brushes.Black, 500, 320)
            e.Graphics.DrawString("DESC%", printFont, Brushes.Black, 550, 320)
            e.Graphics.DrawString("TARIFA", printFont, Brushes.Black, 600, 320)
            e.Graphics.DrawString("M.DESC.", printFont, Brushes.Black, 650, 320)
            e.Graphics.DrawString("IMPORTE", printFont, Brushes.Black, 750, 320)

            e.Graphics.DrawString("=========================================================================================================================", printFont, Brushes.Black, 10, 335)

            ' Fin de Datos Fijos

            Y = 50
            ' Z is used as the y coordinate of each detail row; 350 places the first row just
            ' below the rule at 335. It restarts at 350 on every page.
            Z = 350
            p = 100
            X = 300

            ' yValor runs 5 units above Z and serves only for the page-break test. For example, if
            ' MarginBounds.Bottom were 1000, the test allows yValor values 345, 360 and so on up
            ' to 975, so 43 rows fit on a page.
            Dim yValor As Integer = 345

            ' Resumes at printLine, so on a later page the loop picks up with the first row not
            ' yet drawn.
            While printLine < dgvDatos.Rows.Count()

                'si llega dode MarginBound. no hay caso seguir y sale del ciclo.

                If yValor + 15 > e.MarginBounds.Bottom Then
                    ' The break is taken before anything is drawn for this row, so the row is
                    ' printed in full at the top of the next page. HasMorePages makes the print
                    ' system call this handler again.
                    e.HasMorePages = True
                    Exit While
                End If
                ' Cell values are converted to text and stored in the shared Factura object before
                ' drawing, overwriting the line fields for each row.
                VariablesClases.Factura.IdProducto = dgvDatos.Rows.Item(printLine).Cells("Codigo").Value.ToString()
                VariablesClases.Factura.Detalle = dgvDatos.Rows.Item(printLine).Cells("Detalle").Value.ToString()
                VariablesClases.Factura.Cantidad = dgvDatos.Rows.Item(printLine).Cells("Cantidad").Value.ToString()
                VariablesClases.Factura.Precio = dgvDatos.Rows.Item(printLine).Cells("Precio").Value.ToString()
                VariablesClases.Factura.Descuento = dgvDatos.Rows.Item(printLine).Cells("Descuento").Value.ToString()
                VariablesClases.Factura.Impuesto = dgvDatos.Rows.Item(printLine).Cells("Impuesto").Value.ToString()
                VariablesClases.Factura.MontoDescuento = dgvDatos.Rows.Item(printLine).Cells("MontoDescuento").Value.ToString()
                VariablesClases.Factura.TotalLinea = dgvDatos.Rows.Item(printLine).Cells("TotalLinea").Value.ToString()


                e.Graphics.DrawString(VariablesClases.Factura.IdProducto, printFont, Brushes.Black, 0, Z)

                ' The description is cut to 38 characters so it stays between x 100 and the
                ' quantity column.
                e.Graphics.DrawString(Mid(VariablesClases.Factura.Detalle, 1, 38), printFont, Brushes.Black, 100, Z)

                ' Numeric columns use two decimals with thousands grouping and are right-aligned
                ' at the x given. For example, 1234.5 prints as 1,234.50 in a culture that groups
                ' with commas.
                e.Graphics.DrawString(Format(VariablesClases.Factura.Cantidad, "###,##0.00"), printFont, Brushes.Black, 465, Z, AlineacionDerecha)

                e.Graphics.DrawString(Format(VariablesClases.Factura.Precio, "###,##0.00"), printFont, Brushes.Black, 545, Z, AlineacionDerecha)

                e.Graphics.DrawString(Format(VariablesClases.Factura.Descuento, "###,##0.00"), printFont, Brushes.Black, 595, Z, AlineacionDerecha)

                e.Graphics.DrawString(Format(VariablesClases.Factura.Impuesto, "###,##0.00"), printFont, Brushes.Black, 645, Z, AlineacionDerecha)

                e.Graphics.DrawString(Format(VariablesClases.Factura.MontoDescuento, "###,##0.00"), printFont, Brushes.Black, 700, Z, AlineacionDerecha)

                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalLinea, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)

                ' Each detail row takes 15 units; Z and yValor move together so the break test
                ' matches what is drawn.
                Z = Z + 15
                yValor += 15
                printLine += 1
                Contador += 1
            End While

            ' The totals and footer take 13 lines of 15 units, which is 195. If every row is out
            ' but the block would pass the bottom margin, another page is requested; on that page
            ' the loop draws nothing and the block starts at Z 350. The Z > 350 condition means a
            ' page with no detail rows draws the block anyway, so a short page cannot keep asking
            ' for new pages.
            If Contador >= dgvDatos.Rows.Count() AndAlso Z > 350 AndAlso Z + 195 > e.MarginBounds.Bottom Then
                e.HasMorePages = True
            ElseIf Contador >= dgvDatos.Rows.Count() Then
                ' Y here serves as the x position of the rule, 10 units in from the left edge.
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", printFont, Brushes.Black, Y, Z)
                Z = Z + 15
                ' Labels sit at x 600, and the amounts are right-aligned to end at x 800, under
                ' the IMPORTE column.
                e.Graphics.DrawString("SUB TOTAL ", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.SubTotal, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("DESCUENTO", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalDescuento, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("EXENTO  ", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalExento, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("GRAVADO ", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalGravado, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("IVA", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalImpuesto, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, 600, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalFactura, "###,##0.00"), printFont, Brushes.Black, 800, Z, AlineacionDerecha)
                Z = Z + 15
                e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 10, Z)

                Y = 0
                Z = Z + 15
                printFont = New Font("Arial", 8, FontStyle.Regular)
                ' Fixed footer text, left-aligned at x 0, one line every 15 units.
                e.Graphics.DrawString("GRACIAS POR SU COMPRA", printFont, Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("*=PRODUCTO GRAVADO", printFont, Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("REVISAR VUELTO ANTES DE SALIR", printFont, Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", printFont, Brushes.Black, Y, Z)
                Z = Z + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", printFont, Brushes.Black, Y, Z)
            End If

        Catch ex As Exception
            ' Any error while drawing is shown to the user and ends this page. HasMorePages keeps
            ' whatever value it had at that point.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the whole receipt on one page: the same header block as the full page but narrower,
    ''' then every row of dt, then the totals and footer. There is no margin test, so a long
    ''' document still goes on a single page.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prinTicket.PrintPage
        Dim Cadena As String = ""
        If txtTipoDocumento.Text = "1" Then
            ' The receipt uses the same title for each document type as the full-page layout.
            Cadena = "COMPRA"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "2" Then
            Cadena = "COTIZACION"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text = "3" Then
            Cadena = "ENTRADA"
            BuscarFactura()
        ElseIf txtTipoDocumento.Text.Trim() = "4" Then
            Cadena = "SALIDA"
            BuscarFactura()
        End If

        Try
            Dim AlineacionDerecha As New StringFormat()
            AlineacionDerecha.Alignment = StringAlignment.Far
            Dim AlineacionCentro As New StringFormat()
            AlineacionCentro.Alignment = StringAlignment.Center
            Dim AlineacionIzquierda As New StringFormat()
            AlineacionIzquierda.Alignment = StringAlignment.Near

            Dim printFont As Font
            printFont = New Font("Arial", 15, FontStyle.Bold)
            printFont = New Font("Arial", 14, FontStyle.Bold)

            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, printFont, Brushes.Black, 0, 85)

            ' Imprimo los Datos de la Empresa

            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, printFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, printFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, printFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, printFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, printFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, printFont, Brushes.Black, 0, 180)

            ' Fin de Datos de la Empresa

            printFont = New Font("Arial", 8, FontStyle.Regular)
            ' The rules are 40 characters wide to match the narrow receipt paper, instead of the
            ' long rules of the full-page layout.
            e.Graphics.DrawString("========================================", printFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString(Cadena + " : ", printFont, Brushes.Black, 0, 215)
            e.Graphics.DrawString(VariablesClases.Factura.ConsecutivoHacienda, printFont, Brushes.Black, 70, 215)
            e.Graphics.DrawString("CLAVE NUMERICA :", printFont, Brushes.Black, 0, 230)
            printFont = New Font("Arial", 7, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Factura.ClaveHacienda, printFont, Brushes.Black, 0, 245)
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("CLIENTE :", printFont, Brushes.Black, 0, 260)
            e.Graphics.DrawString(VariablesClases.Factura.NombreComercial, printFont, Brushes.Black, 70, 260)

            e.Graphics.DrawString("VENTA :", printFont, Brushes.Black, 0, 275)
            e.Graphics.DrawString(Mid(VariablesClases.Factura.MedioPago, 1, 8), printFont, Brushes.Black, 70, 275)
            e.Graphics.DrawString("FECHA :", printFont, Brushes.Black, 150, 275)
            ' The date is not reformatted here; the first 10 characters of the Fecha text are
            ' printed as loaded.
            e.Graphics.DrawString(Mid(VariablesClases.Factura.Fecha, 1, 10), printFont, Brushes.Black, 190, 275)

            e.Graphics.DrawString("CAJERO :", printFont, Brushes.Black, 0, 290)
            e.Graphics.DrawString(VariablesClases.Factura.IdCajero, printFont, Brushes.Black, 70, 290)

            e.Graphics.DrawString("========================================", printFont, Brushes.Black, 0, 305)

            e.Graphics.DrawString("CANT", printFont, Brushes.Black, 0, 320)
            e.Graphics.DrawString("DESCRIPCION", printFont, Brushes.Black, 70, 320)
            e.Graphics.DrawString("IMPORTE", printFont, Brushes.Black, 200, 320)

            e.Graphics.DrawString("========================================", printFont, Brushes.Black, 10, 335)

            ' Y is the right edge of the quantity, p the x position of the description and X the
            ' right edge of the amounts and totals.
            Y = 40
            Z = 350
            p = 45
            X = 250

            ' Reads dt directly rather than the grid, so it depends on the search that ran at the
            ' top of this handler.
            For Each row As DataRow In dt.Rows

                ' The DataRow lookup by name ignores case, so "TotalLinea" below finds the column
                ' added as "Totallinea".
                VariablesClases.Factura.Detalle = row("Detalle")
                VariablesClases.Factura.Cantidad = row("Cantidad")
                VariablesClases.Factura.Impuesto = row("Impuesto")
                VariablesClases.Factura.TotalLinea = row("TotalLinea")

                e.Graphics.DrawString(VariablesClases.Factura.Cantidad.ToString(), printFont, Brushes.Black, Y, Z, AlineacionDerecha)

                ' Descriptions are cut to 18 characters to fit between x 45 and the amount column.
                e.Graphics.DrawString(Mid(VariablesClases.Factura.Detalle, 1, 18), printFont, Brushes.Black, p, Z)
                e.Graphics.DrawString(Format(VariablesClases.Factura.TotalLinea, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)

                Z = Z + 15
            Next

            ' From here, labels start at x 10 while amounts stay right-aligned at X, giving a
            ' two-column totals block.
            Y = 10

            e.Graphics.DrawString("========================================", printFont, Brushes.Black, Y, Z)
            Z = Z + 15
            e.Graphics.DrawString("SUB TOTAL ", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.SubTotal, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("DESCUENTO", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.TotalDescuento, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("EXENTO  ", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.TotalExento, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("GRAVADO ", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.TotalGravado, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("IVA", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.TotalImpuesto, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, Y, Z)
            e.Graphics.DrawString(Format(VariablesClases.Factura.TotalFactura, "###,##0.00"), printFont, Brushes.Black, X, Z, AlineacionDerecha)
            Z = Z + 15
            e.Graphics.DrawString("========================================", printFont, Brushes.Black, 10, Z)

            Y = 0
            Z = Z + 15
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("GRACIAS POR SU COMPRA", printFont, Brushes.Black, Y, Z)
            Z = Z + 15
            e.Graphics.DrawString("*=PRODUCTO GRAVADO", printFont, Brushes.Black, Y, Z)
            Z = Z + 15
            e.Graphics.DrawString("REVISAR VUELTO ANTES DE SALIR", printFont, Brushes.Black, Y, Z)
            Z = Z + 15
            e.Graphics.DrawString("Autorizada mediante resolucion No.", printFont, Brushes.Black, Y, Z)
            Z = Z + 15
            e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", printFont, Brushes.Black, Y, Z)

            ' The receipt is always a single page.
            e.HasMorePages = False
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the counters so the preview starts at row 0 on a fresh first page, then shows the
    ''' dialog maximized with printFactura as its document.
    ''' </summary>
    Public Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = printFactura
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Runs at the start of each print job, including building the preview and any print started
    ''' from the dialog. Without this, a second run would start with printLine already past the last
    ''' row and draw only the header and totals.
    ''' </summary>
    Private Sub printFactura_BeginPrint(sender As Object, e As PrintEventArgs) Handles printFactura.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Closes the form; with Close removed from the system menu, this button is the exit this
        ' form offers.
        Me.Close()
    End Sub
End Class
