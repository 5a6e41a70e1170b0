''' <summary>
''' Windows Forms report of purchases made between two picked dates, with the tax on those purchases
''' broken down by tariff code. The search button runs one fixed sequence: it clears the labels and
''' accumulators, fills the grid with purchase headers through the shared DataView, sums each
''' tariff's tax from the purchase detail lines into the TarifaF fields, and then works out the
''' totals from the grid and those fields. The print and preview paths redraw the same grid one page
''' at a time, and the printLine and Contador counters carry the position from one PrintPage call to
''' the next. Those counters are set back to zero before every job. Export copies the grid, cell by
''' cell, into a new Excel workbook.
''' </summary>
Public Class frmReporteComprasXiva
    ''' <summary>
    ''' One view is reused for every search; each search swaps in a new table, and the grid stays
    ''' bound to this view.
    ''' </summary>
    Private dv As New DataView
    ''' <summary>
    ''' Counts the rows printed so far in the current print job. It is reset together with
    ''' printLine.
    ''' </summary>
    Private Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print. It stays set between PrintPage calls so that each new
    ''' page carries on from the row where the last page stopped.
    ''' </summary>
    Private printLine As Integer = 0
    Private Declare Function GetSystemMenu Lib _
    "USER32" (ByVal hwnd As Integer, _
    ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib _
    "USER32" (ByVal hMenu As Integer, ByVal _
    nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Running tax totals for tariff codes "01" to "08", added to in CargarImpuestos. They must be
    ''' zeroed before each search or the sums of earlier searches build up.
    ''' </summary>
    Private TarifaF01 As Double
    Private TarifaF02 As Double
    Private TarifaF03 As Double
    Private TarifaF04 As Double
    Private TarifaF05 As Double
    Private TarifaF06 As Double
    Private TarifaF07 As Double
    Private TarifaF08 As Double
    ''' <summary>
    ''' Sum of MontoDescuento over every detail line in the range, whatever its tariff code. It is
    ''' zeroed by the search button, not by LimpiarTextos.
    ''' </summary>
    Private TotalDescuentos As Double
    Private TotalImpuestos As Double

    Private Sub frmReporteComprasXiva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim lResult As Integer
        ' Gets the window's system menu, then removes the item at position 1 from it; the flag
        ' 1024 makes RemoveMenu read 1 as a position rather than a command id.
        hMenu = GetSystemMenu(Me.Handle, 0)
        lResult = RemoveMenu(hMenu, 1, 1024&)
        CargarImpresoras()
    End Sub
    Private Sub CargarImpresoras()
        ' A new PrintDocument starts on the system default printer, so its PrinterName is the one
        ' preselected in the combo after the list is filled.
        Dim printdoc As New System.Drawing.Printing.PrintDocument
        Dim strDefPrinterName As String = printdoc.PrinterSettings.PrinterName
        Dim i As String
        For Each i In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbImpresora.Items.Add(i)
        Next
        cmbImpresora.Text = strDefPrinterName
    End Sub
    ''' <summary>
    ''' Resets the tax and total labels and the eight tariff accumulators. TotalDescuentos,
    ''' TotalImpuestos and lblDescuentos are left for the caller and SumarTotales to set.
    ''' </summary>
    Private Sub LimpiarTextos()
        lblIva01.Text = "0.00"
        lblIva02.Text = "0.00"
        lblIva03.Text = "0.00"
        lblIva04.Text = "0.00"
        lblIva05.Text = "0.00"
        lblIva06.Text = "0.00"
        lblIva07.Text = "0.00"
        lblIva08.Text = "0.00"
        lblIva.Text = "0.00"
        lblSubTotaL.Text = "0.00"
        lblTotal.Text = "0.00"
        TarifaF01 = 0
        TarifaF02 = 0
        TarifaF03 = 0
        TarifaF04 = 0
        TarifaF05 = 0
        TarifaF06 = 0
        TarifaF07 = 0
        TarifaF08 = 0
    End Sub
    Public Sub CargarFacturas()
        ' The start is pinned to midnight and the end to 23:59:59, so BETWEEN takes in every
        ' purchase on both the first and the last day.
        Dim fechai As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fechaf As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Try
            ' The column order of this SELECT fixes the grid's column indexes, and FormatoGrilla,
            ' SumarTotales, the print loop and the export all read cells by those indexes.
            ConexionDB.Conectar()
            '********************************************************************
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT Compra.Id, Proveedores.NombreComercial, Compra.Fecha, Compra.ImpVenta, Compra.SubTotal, Compra.Total
                                            FROM Proveedores INNER JOIN Compra ON Proveedores.Id = Compra.IdProveedor
                                            WHERE Compra.Fecha Between @FechaInicio And @FechaFinal", ConexionDB.Conexion)
            da.SelectCommand.Parameters.AddWithValue("@FechaInicio", fechai)
            da.SelectCommand.Parameters.AddWithValue("@FechaFinal", fechaf)
            Dim ds As New DataSet
            da.Fill(ds)
            ' Swapping the table on the shared view replaces the previous search's rows.
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            ConexionDB.Desconectar()
            ' Formatting runs only after the bind succeeds, since it indexes columns 0 to 5 and
            ' these exist only once the query's table is bound.
            FormatoGrilla()
        Catch ex As Exception
            ' Any failure here closes the connection, clears the grid and shows the error.
            ConexionDB.Desconectar()
            ' With the grid unbound, SumarTotales then loops over no rows and shows a subtotal of
            ' zero.
            dgvDatos.DataSource = Nothing
            MsgBox(ex.Message)
        End Try
        '*******************************************************************
    End Sub
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Proveedor"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "M.Iva"
            .Columns(4).HeaderText = "Sub-Total"
            .Columns(5).HeaderText = "Total"
            ' This column is looked up by the name the query gave it. The columns around it are
            ' looked up by position.
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).Width = 110
            .Columns(1).Width = 390
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
        End With
    End Sub
    ''' <summary>
    ''' Adds to the tariff fields and TotalDescuentos without zeroing them, so it relies on the
    ''' search button having reset them first.
    ''' </summary>
    Public Sub CargarImpuestos()
        Dim fechai As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fechaf As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        ConexionDB.Conectar()
        ' Tarifa is computed per line as the discounted amount times the tax percentage. For
        ' example, TotalLinea 100, MontoDescuento 10 and Impuesto 13 give (100 − 10) × 13 / 100 =
        ' 11.70.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT Compra.Fecha, 
                                    CompraDetalle.IdProducto, 
                                    CompraDetalle.Cantidad, 
                                    CompraDetalle.Precio, 
                                    CompraDetalle.Impuesto, 
                                    CompraDetalle.Descuento, 
                                    CompraDetalle.MontoDescuento, 
                                    CompraDetalle.TotalLinea, 
                                    Productos.CodigoTarifa, 
                                    (CompraDetalle.TotalLinea - CompraDetalle.MontoDescuento) AS Importe, 
                                    ((CompraDetalle.TotalLinea - CompraDetalle.MontoDescuento) * CompraDetalle.Impuesto / 100) AS Tarifa
                                    FROM Productos 
                                    INNER JOIN (Compra 
                                    INNER JOIN CompraDetalle ON Compra.Id = CompraDetalle.IdCompra) 
                                    ON Productos.Codigo = CompraDetalle.IdProducto
                                    WHERE Compra.Fecha BETWEEN @FechaInicio AND @FechaFinal", ConexionDB.Conexion)
        cmd.Parameters.AddWithValue("@FechaInicio", fechai)
        cmd.Parameters.AddWithValue("@FechaFinal", fechaf)
        Dim dtrLector As MySql.Data.MySqlClient.MySqlDataReader
        Try
            dtrLector = cmd.ExecuteReader
            Do While dtrLector.Read = True
                ' Every line's discount is counted, including lines whose tariff code matches none
                ' of the cases below.
                TotalDescuentos += dtrLector("MontoDescuento")
                ' Each line's tax goes to the accumulator for its product's tariff code. A code
                ' outside "01" to "08" adds no tax anywhere.
                Select Case dtrLector("CodigoTarifa")
                    Case "01"
                        TarifaF01 += dtrLector("Tarifa")
                    Case "02"
                        TarifaF02 += dtrLector("Tarifa")
                    Case "03"
                        TarifaF03 += dtrLector("Tarifa")
                    Case "04"
                        TarifaF04 += dtrLector("Tarifa")
                    Case "05"
                        TarifaF05 += dtrLector("Tarifa")
                    Case "06"
                        TarifaF06 += dtrLector("Tarifa")
                    Case "07"
                        TarifaF07 += dtrLector("Tarifa")
                    Case "08"
                        TarifaF08 += dtrLector("Tarifa")
                End Select
            Loop
            ' The connection is also closed in Finally, so it gets closed on both the success path
            ' and the error path.
            ConexionDB.Desconectar()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Only MySQL errors are caught here. The labels below are still filled with whatever
            ' was summed before the error.
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            cmd = Nothing
            dtrLector = Nothing
        End Try
        lblIva01.Text = TarifaF01.ToString("0.00")
        lblIva02.Text = TarifaF02.ToString("0.00")
        lblIva03.Text = TarifaF03.ToString("0.00")
        lblIva04.Text = TarifaF04.ToString("0.00")
        lblIva05.Text = TarifaF05.ToString("0.00")
        lblIva06.Text = TarifaF06.ToString("0.00")
        lblIva07.Text = TarifaF07.ToString("0.00")
        lblIva08.Text = TarifaF08.ToString("0.00")
        ' This sum is the tax figure that SumarTotales shows and uses in the grand total.
        TotalImpuestos = TarifaF01 + TarifaF02 + TarifaF03 + TarifaF04 + TarifaF05 + TarifaF06 + TarifaF07 + TarifaF08
    End Sub
    Private Sub cmdBuscarFacturas_Click(sender As Object, e As EventArgs) Handles cmdBuscarFacturas.Click
        ' The order matters: the resets must come before the loads that add to the fields, and
        ' SumarTotales needs both the bound grid and the tax and discount totals.
        LimpiarTextos()
        TotalDescuentos = 0
        TotalImpuestos = 0
        CargarFacturas()
        CargarImpuestos()
        SumarTotales()
    End Sub
    ''' <summary>
    ''' The subtotal comes from the grid's Sub-Total column, while the tax and discount figures come
    ''' from the detail-line totals.
    ''' </summary>
    Private Sub SumarTotales()
        Dim SubTotal As Double = 0
        Dim TotalVenta As Double = 0
        Dim TotalIva As Double = 0
        For Each dr As DataGridViewRow In dgvDatos.Rows
            TotalIva += Convert.ToDouble(dr.Cells(3).Value)
            SubTotal += Convert.ToDouble(dr.Cells(4).Value)
            TotalVenta += Convert.ToDouble(dr.Cells(5).Value)
        Next
        lblSubTotaL.Text = SubTotal.ToString("###,##0.00")
        lblIva.Text = TotalImpuestos.ToString("###,##0.00")
        lblDescuentos.Text = TotalDescuentos.ToString("###,##0.00")
        ' For example, a subtotal of 1000 with 130 in tax and 50 in discounts gives 1000 + 130 −
        ' 50 = 1080.
        Dim Total As Double = SubTotal + TotalImpuestos - TotalDescuentos
        lblTotal.Text = Total.ToString("###,##0.00")
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Called once per page. The company header and column titles are drawn on every page, and then
    ''' rows are drawn starting at printLine until the page is full.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage

        Try
            'ESTILO COLUMNAS
            Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
            sf.Alignment = System.Drawing.StringAlignment.Far

            Dim sf1 As System.Drawing.StringFormat = New System.Drawing.StringFormat()
            sf1.Alignment = System.Drawing.StringAlignment.Center

            Dim sf2 As System.Drawing.StringFormat = New System.Drawing.StringFormat()
            sf2.Alignment = System.Drawing.StringAlignment.Near

            'ESTILO LETRA
            Dim LetraTitulos As New Font("Arial", 15, FontStyle.Bold)
            '******************************ENCABEZADO*****************************************
            LetraTitulos.Dispose()
            LetraTitulos = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, LetraTitulos, Brushes.Black, 0, 85)
            LetraTitulos.Dispose()
            LetraTitulos = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, LetraTitulos, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, LetraTitulos, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, LetraTitulos, Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, LetraTitulos, Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, LetraTitulos, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, LetraTitulos, Brushes.Black, 0, 180)
            LetraTitulos.Dispose()
            LetraTitulos = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", LetraTitulos, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", LetraTitulos, Brushes.Black, 0, 215)
            Dim Fecha As String
            Fecha = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", LetraTitulos, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(Fecha, 1, 10), LetraTitulos, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", LetraTitulos, Brushes.Black, 0, 230)
            e.Graphics.DrawString("ID", LetraTitulos, Brushes.Black, 0, 245)
            e.Graphics.DrawString("PROVEEDOR", LetraTitulos, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", LetraTitulos, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.IVA", LetraTitulos, Brushes.Black, 550, 245)
            e.Graphics.DrawString("SUB-TOTAL", LetraTitulos, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", LetraTitulos, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", LetraTitulos, Brushes.Black, 10, 260)
            '****************************************DETALLE**********************************************************************
            Variables.Y = 50
            Variables.Z = 275
            Variables.p = 100
            Variables.X = 300
            Dim YL As Integer = 345
            ' YL tracks page space apart from Z. The row loop stops when one more 15-point row
            ' would pass the bottom margin, and it sets HasMorePages so the next call carries on
            ' at printLine.
            While printLine < dgvDatos.Rows.Count
                If (YL + 15) > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If
                Dim col0 As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString()
                Dim col1 As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString()
                ' The date and total cells go through strings into Date and Double, so the date
                ' can be reformatted and the total drawn right-aligned at x = 800 with the Far
                ' format.
                Dim col2 As Date = dgvDatos.Rows(printLine).Cells(2).Value.ToString()
                Dim col3 As String = dgvDatos.Rows(printLine).Cells(3).Value.ToString()
                Dim col4 As String = dgvDatos.Rows(printLine).Cells(4).Value.ToString()
                Dim col5 As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString()
                e.Graphics.DrawString(col0, LetraTitulos, Brushes.Black, 0, Variables.Z)
                e.Graphics.DrawString(col1, LetraTitulos, Brushes.Black, 100, Variables.Z)
                e.Graphics.DrawString(Format(col2, "dd/MM/yyyy"), LetraTitulos, Brushes.Black, 450, Variables.Z)
                e.Graphics.DrawString(col3, LetraTitulos, Brushes.Black, 550, Variables.Z)
                e.Graphics.DrawString(col4, LetraTitulos, Brushes.Black, 625, Variables.Z)
                e.Graphics.DrawString(col5, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                YL = YL + 15
                printLine += 1
                Contador += 1
            End While
            '*******************************************SUB-TOTAL**********************************************************************
            If Contador >= dgvDatos.Rows.Count AndAlso Variables.Z > 275 AndAlso Variables.Z + 180 > e.MarginBounds.Bottom Then
                e.HasMorePages = True
            ElseIf Contador >= dgvDatos.Rows.Count Then
                Variables.Y = 10
                e.Graphics.DrawString("=========================================================================================================================", LetraTitulos, Brushes.Black, Variables.Y, Variables.Z)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Tarifa 0% (Exento) ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                ' The printed figures are read back from the on-screen labels, so they reflect the
                ' last search rather than being worked out again.
                e.Graphics.DrawString(lblIva01.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Tarifa reducida 1% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva02.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Tarifa reducida 2% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva03.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Tarifa reducida 4% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva04.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Transitorio 0% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva05.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Transitorio 4% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva06.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Transitorio 8% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva07.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("Tarifa general 13% ", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva08.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("TOTAL-IVA", LetraTitulos, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(lblIva.Text, LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("TOTAL", LetraTitulos, Brushes.Black, 600, Variables.Z)
                ' The total label text is already formatted by SumarTotales.
                e.Graphics.DrawString(Format(lblTotal.Text, ""), LetraTitulos, Brushes.Black, 800, Variables.Z, sf)
                Variables.Z = Variables.Z + 15
                e.Graphics.DrawString("==========================================================================================================================", LetraTitulos, Brushes.Black, 10, Variables.Z)
                Variables.Y = 0
                Variables.Z = Variables.Z + 15
            End If
            LetraTitulos.Dispose()
        Catch ex As Exception
            ' An error on any page is shown and that page stops being drawn, but the print job is
            ' not cancelled.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    'VISTA PREVIA      
    Private Sub cmdVista_Click(sender As Object, e As EventArgs) Handles cmdVista.Click
        PrintPreview()
    End Sub
    ''' <summary>
    ''' The counters are zeroed here as well as in BeginPrint, so a second preview starts again from
    ''' the first row instead of going on from where the last one stopped.
    ''' </summary>
    Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = Me.PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Raised at the start of every print or preview job, before the first PrintPage. Every job
    ''' starts from row 0 no matter how the last one ended.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    '************************************************************************************************************************************
    'EXPORTAR A EXCEL
    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        ExportarReporteExell()
    End Sub
    Sub ExportarReporteExell()
        Dim App_Excel = New Microsoft.Office.Interop.Excel.Application
        Try
            Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook
            libros_trabajo = App_Excel.Workbooks.Add
            Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet
            ' The first worksheet is taken by position, so Excel in any language finds it.
            hoja_trabajo = libros_trabajo.Worksheets.Item(1)
            'Parametros para el Excel
            Dim Col, Fil As Integer
            Col = dgvDatos.ColumnCount 'Número de columnas
            Fil = dgvDatos.RowCount 'Número de filas
            'Para los nombres de las columnas
            For colEx = 1 To Col
                hoja_trabajo.Cells(1, colEx) = dgvDatos.Columns(colEx - 1).Name.ToString
            Next
            'Recorremos todas las filas, y por cada fila, todas las columnas
            'y vamos escribiendo.
            For x = 0 To Fil - 1
                For y = 0 To Col - 1
                    ' Marking each cell as text before writing it keeps Excel from converting the
                    ' values, so ids and amounts show as they appear in the grid.
                    hoja_trabajo.Cells(x + 2, y + 1).NumberFormat = "@"
                    hoja_trabajo.Cells(x + 2, y + 1) = dgvDatos.Rows(x).Cells(y).Value
                Next
            Next
            ' The first row, which holds the column names, is made bold and its alignment is
            ' changed.
            hoja_trabajo.Rows.Item(1).Font.Bold = 1
            hoja_trabajo.Rows.Item(1).HorizontalAlignment = 3
            hoja_trabajo.Columns.AutoFit() 'Se ajusta el ancho de la columnas automáticamente
            ' Excel is left open and visible for the user. The references are only dropped; Quit
            ' is called only when the export fails.
            App_Excel.Application.Visible = True
            hoja_trabajo = Nothing
            libros_trabajo = Nothing
            App_Excel = Nothing
        Catch ex As Exception
            ' With alerts off, Quit closes Excel without asking to save the partly written
            ' workbook.
            App_Excel.DisplayAlerts = False
            App_Excel.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        End Try
    End Sub
    ''' <summary>
    ''' The counters are reset and the job is sent only if the user confirms the dialog. Cancelling
    ''' leaves the counters as they were.
    ''' </summary>
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Try
            prnDialog.Document = Me.PrintReporte
            Dim result As DialogResult = prnDialog.ShowDialog()
            If result = DialogResult.OK Then
                Contador = 0
                printLine = 0
                PrintReporte.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try

    End Sub
End Class
