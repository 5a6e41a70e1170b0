' Builds a sales-by-tax report for the range picked in datInicio and datFinal, listing tickets
' (tiquete) and invoices (factura) from a MySQL database in one grid, with per-rate tax totals in
' labels. The search button runs a fixed order. It clears the labels and grid, fills the grid with
' document header rows, then scans the detail lines of both tables to add up tax per CodigoTarifa
' and discounts into form fields, and finally turns those fields into label text and a grand
' total. Printing and preview read the grid and those labels page by page, keeping their progress
' in printLine and Contador, which each print job resets first. The grid can also be copied into a
' new Excel workbook.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class frmReporteVentasXiva

    Dim dv As New DataView
    ''' <summary>
    ''' Contador counts the rows drawn across all pages of the current print job; PrintPage compares
    ''' it with the grid's row count to decide when the totals block is due, and it is set back to 0
    ''' together with printLine before each job.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print; it keeps its value between PrintPage calls so each page
    ''' resumes where the previous one stopped, which is why BeginPrint, cmdImprimir_Click and
    ''' PrintPreview reset it to 0.
    ''' </summary>
    Dim printLine As Integer = 0

    ''' <summary>
    ''' TarifaF01 to TarifaF08 hold tax summed from invoice detail lines, one field per CodigoTarifa
    ''' value "01" to "08"; CargarImpuestosFactura adds to them, LimpiarTextos zeroes them and
    ''' SumarImpuestos reads them.
    ''' </summary>
    Dim TarifaF01 As Double
    Dim TarifaF02 As Double
    Dim TarifaF03 As Double
    Dim TarifaF04 As Double
    Dim TarifaF05 As Double
    Dim TarifaF06 As Double
    Dim TarifaF07 As Double
    Dim TarifaF08 As Double
    ''' <summary>
    ''' TarifaT01 to TarifaT08 are the same per-code sums for ticket detail lines, filled by
    ''' CargarImpuestosTiquete; SumarImpuestos adds each one to the invoice field with the same
    ''' number.
    ''' </summary>
    Dim TarifaT01 As Double
    Dim TarifaT02 As Double
    Dim TarifaT03 As Double
    Dim TarifaT04 As Double
    Dim TarifaT05 As Double
    Dim TarifaT06 As Double
    Dim TarifaT07 As Double
    Dim TarifaT08 As Double
    ''' <summary>
    ''' Discounts from both detail queries accumulate here; LimpiarTextos leaves it alone, so
    ''' cmdBuscarFacturas_Click zeroes it itself before the two loads.
    ''' </summary>
    Dim TotalDescuentos As Double
    ''' <summary>
    ''' Sum of the eight per-code tax bands, set by SumarImpuestos and read by SumarTotales and,
    ''' through lblIva, by the printed report.
    ''' </summary>
    Dim TotalImpuestos As Double

    Private dtFactura As DataTable
    Private dtTiquete As DataTable
    Private dtFacturaTiquete As DataTable

    ' Inicio  :-----------------------------------------------------------------------------------------
    ' Ocultar o deshabilitar Boton CERRAR del Sistema :-------------------------------------------------
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Runs once when the form opens, so the Close command is gone from the system menu and the
    ''' printer list is filled before any search.
    ''' </summary>
    Private Sub frmReporteVentasXiva_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Intruccion a Deshabilitar Boton Cerrar Seccion o CERRAR 
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim resultado As Integer = RemoveMenu(hMenu, &HF060, 0)
        CargarImpresoras()   'Nota: Cargar Impresoras Instaladas SubRutina
    End Sub
    ''' <summary> 
    ''' Carga el combobox de Impresoras 
    ''' </summary> 
    Private Sub CargarImpresoras()
        Dim defaultPrinter As String
        Dim varPrinters As String
        Dim doc As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument()
        ' A newly created PrintDocument points at the default printer, so its PrinterName is the
        ' name to preselect in the combo.
        defaultPrinter = doc.PrinterSettings.PrinterName
        ' InstalledPrinters yields one printer name string per installed printer, added in the
        ' order the system returns them.
        For Each varPrinters In PrinterSettings.InstalledPrinters
            cmbImpresora.Items.Add(varPrinters)
        Next
        cmbImpresora.Text = defaultPrinter
    End Sub
    ''' <summary>
    ''' Puts the eight band labels, lblIva, lblSubTotaL and lblTotal back to 0.00 and zeroes all
    ''' sixteen per-code accumulators, so a new search does not add onto the previous one's sums;
    ''' TotalDescuentos and TotalImpuestos are not touched here.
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
        TarifaT01 = 0
        TarifaT02 = 0
        TarifaT03 = 0
        TarifaT04 = 0
        TarifaT05 = 0
        TarifaT06 = 0
        TarifaT07 = 0
        TarifaT08 = 0

    End Sub
    ''' <summary>
    ''' Styles the grid after CargarDatos has filled it; columns are addressed by index 0 to 5, so
    ''' the grid must already have six columns in the order Rows.Add fills them: id, client, date,
    ''' tax amount, subtotal, total.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "M.Iva"
            .Columns(4).HeaderText = "Sub-Total"
            .Columns(5).HeaderText = "Total"

            ' The date shows as day/month/year and the three money columns with two decimals,
            ' right-aligned so their decimals line up.
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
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

    '-----------------------------------------------------------------------------------------------
    ' Traer informacion de las Facturas por iva ejemplo 01-04-2020 al 28-04-2020 
    '-----------------------------------------------------------------------------------------------
    Sub CargarImpuestosFactura()

        Dim fechaInicio As String
        Dim fechaFinal As String

        ' The start is pinned to midnight and the end to 23:59:59, so BETWEEN includes records at
        ' any time on the last chosen day instead of stopping at its first instant.
        fechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        fechaFinal = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        ConexionDB.Conectar()

        ' Each row is one invoice detail line joined to its invoice for the date filter and to its
        ' product for CodigoTarifa; lines whose product code has no productos row drop out of the
        ' inner join. Tarifa is the tax on the line after discount: with TotalLinea 1000,
        ' MontoDescuento 100 and Impuesto 13 it is (1000 - 100) * 13 / 100 = 117.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT factura.Fecha, 
                                    facturadetalle.IdProducto, 
                                    facturadetalle.Cantidad, 
                                    facturadetalle.Precio, 
                                    facturadetalle.Impuesto, 
                                    facturadetalle.Descuento, 
                                    facturadetalle.MontoDescuento, 
                                    facturadetalle.TotalLinea, 
                                    productos.CodigoTarifa, 
                                    (facturadetalle.TotalLinea - facturadetalle.MontoDescuento) AS Importe, 
                                    ((facturadetalle.TotalLinea - facturadetalle.MontoDescuento) * FacturaDetalle.Impuesto / 100) AS Tarifa
                                    FROM productos 
                                    INNER JOIN (factura 
                                    INNER JOIN facturadetalle ON factura.Id = facturadetalle.IdFactura) 
                                    ON productos.Codigo = facturadetalle.IdProducto
                                    WHERE factura.Fecha BETWEEN @FechaInicio AND @FechaFinal", ConexionDB.Conexion)

        ' The range reaches the SQL as parameters rather than as pasted text, using the formatted
        ' strings built above.
        cmd.Parameters.AddWithValue("@FechaInicio", fechaInicio)
        cmd.Parameters.AddWithValue("@FechaFinal", fechaFinal)

        Dim sqlDataReader As MySql.Data.MySqlClient.MySqlDataReader

        Try
            ' Reading is inside Try so a MySQL error is shown and the search carries on with the
            ' ticket load and the totals, keeping whatever was summed before the failure.
            sqlDataReader = cmd.ExecuteReader()
            While sqlDataReader.Read
                ' Every joined line adds its discount whatever its code, so after
                ' CargarImpuestosTiquete also runs, TotalDescuentos covers both invoices and
                ' tickets.
                TotalDescuentos += sqlDataReader("MontoDescuento")

                ' At most one of the eight tests can match a row; a CodigoTarifa outside "01" to
                ' "08" still adds its discount above but its tax goes to no band, so it is left
                ' out of TotalImpuestos.
                If sqlDataReader("CodigoTarifa") = "01" Then
                    TarifaF01 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "02" Then
                    TarifaF02 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "03" Then
                    TarifaF03 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "04" Then
                    TarifaF04 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "05" Then
                    TarifaF05 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "06" Then
                    TarifaF06 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "07" Then
                    TarifaF07 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "08" Then
                    TarifaF08 += sqlDataReader("Tarifa")
                End If
            End While
            ConexionDB.Desconectar()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            cmd = Nothing
            sqlDataReader = Nothing
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------
    ' Traer informacion de las Tiquetes por iva ejemplo 01-04-2020 al 28-04-2020 
    '-----------------------------------------------------------------------------------------------
    Sub CargarImpuestosTiquete()

        Dim fechaInicio As String
        Dim fechaFinal As String

        fechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        fechaFinal = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        ConexionDB.Conectar()

        ' Same query as the invoice version, against tiquete and tiquetedetalle joined through
        ' IdTiquete, with the same Tarifa formula.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT tiquete.Fecha, 
                                    tiquetedetalle.IdProducto, 
                                    tiquetedetalle.Cantidad, 
                                    tiquetedetalle.Precio, 
                                    tiquetedetalle.Impuesto, 
                                    tiquetedetalle.Descuento, 
                                    tiquetedetalle.MontoDescuento, 
                                    tiquetedetalle.TotalLinea, 
                                    productos.CodigoTarifa, 
                                    (tiquetedetalle.TotalLinea - tiquetedetalle.MontoDescuento) AS Importe, 
                                    ((tiquetedetalle.TotalLinea - tiquetedetalle.MontoDescuento) * tiquetedetalle.Impuesto / 100) AS Tarifa
                                    FROM productos 
                                    INNER JOIN (tiquete 
                                    INNER JOIN tiquetedetalle ON tiquete.Id = tiquetedetalle.IdTiquete) 
                                    ON productos.Codigo = tiquetedetalle.IdProducto
                                    WHERE tiquete.Fecha BETWEEN @FechaInicio AND @FechaFinal", ConexionDB.Conexion)

        cmd.Parameters.AddWithValue("@FechaInicio", fechaInicio)
        cmd.Parameters.AddWithValue("@FechaFinal", fechaFinal)

        Dim sqlDataReader As MySql.Data.MySqlClient.MySqlDataReader

        Try
            sqlDataReader = cmd.ExecuteReader()
            While sqlDataReader.Read

                ' Adds onto TotalDescuentos without resetting it, so the invoice discounts summed
                ' just before are kept.
                TotalDescuentos += sqlDataReader("MontoDescuento")

                ' Ticket tax goes to the TarifaT fields and stays apart from the invoice sums
                ' until SumarImpuestos adds each pair.
                If sqlDataReader("CodigoTarifa") = "01" Then
                    TarifaT01 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "02" Then
                    TarifaT02 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "03" Then
                    TarifaT03 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "04" Then
                    TarifaT04 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "05" Then
                    TarifaT05 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "06" Then
                    TarifaT06 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "07" Then
                    TarifaT07 += sqlDataReader("Tarifa")
                End If
                If sqlDataReader("CodigoTarifa") = "08" Then
                    TarifaT08 += sqlDataReader("Tarifa")
                End If

            End While
            ConexionDB.Desconectar()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            MsgBox(ex.Message)
        Finally
            ConexionDB.Desconectar()
            cmd = Nothing
            sqlDataReader = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds invoice and ticket tax for each code, writes each band to its label and builds
    ''' TotalImpuestos from the same values. Example: TarifaF08 = 117 and TarifaT08 = 26 give
    ''' lblIva08 "143.00" and add 143 to the total; band labels use "0.00", without thousands
    ''' separators.
    ''' </summary>
    Private Sub SumarImpuestos()
        ' Starting from 0 keeps a repeated call from counting the bands twice.
        TotalImpuestos = 0
        Dim Iva As Double = 0
        Iva = TarifaF01 + TarifaT01
        lblIva01.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF02 + TarifaT02
        lblIva02.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF03 + TarifaT03
        lblIva03.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF04 + TarifaT04
        lblIva04.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF05 + TarifaT05
        lblIva05.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF06 + TarifaT06
        lblIva06.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF07 + TarifaT07
        lblIva07.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

        Iva = TarifaF08 + TarifaT08
        lblIva08.Text = Iva.ToString("0.00")
        TotalImpuestos += Iva

    End Sub
    ''' <summary>
    ''' Must run after SumarImpuestos: the subtotal comes from grid column 4, but the tax and
    ''' discounts shown come from the detail-line fields, not from the grid's tax column.
    ''' </summary>
    Private Sub SumarTotales()
        Dim SumaSubtotal As Double
        Dim SumaDescuento As Double
        Dim SumaImpuesto As Double
        Dim SumaTotal As Double
        SumaSubtotal = 0
        SumaDescuento = 0
        SumaImpuesto = 0
        For Each dgvDatosRow As DataGridViewRow In dgvDatos.Rows
            SumaImpuesto += Convert.ToDouble(dgvDatosRow.Cells(3).Value)
            SumaSubtotal += Convert.ToDouble(dgvDatosRow.Cells(4).Value)
            SumaDescuento += Convert.ToDouble(dgvDatosRow.Cells(5).Value)
        Next

        lblSubTotaL.Text = SumaSubtotal.ToString("###,##0.00")
        lblIva.Text = TotalImpuestos.ToString("###,##0.00")
        lblDescuentos.Text = TotalDescuentos.ToString("###,##0.00")

        ' Total = subtotal + tax - discounts; for example a subtotal of 1,000.00, tax of 117.00
        ' and discounts of 100.00 give 1,017.00. The "###,##0.00" format adds the current
        ' culture's thousands separator.
        SumaTotal = SumaSubtotal + TotalImpuestos - TotalDescuentos
        lblTotal.Text = SumaTotal.ToString("###,##0.00")

    End Sub

    ''' <summary>
    ''' Order matters: the grid is filled first, the two accumulators are zeroed before the detail
    ''' loads add to them, and the sums are formatted only after both loads have finished.
    ''' </summary>
    Private Sub cmdBuscarFacturas_Click(sender As Object, e As EventArgs) Handles cmdBuscarFacturas.Click

        LimpiarTextos()
        ' DataSource is cleared before Rows.Clear because rows can only be cleared and added by
        ' hand on a grid that is not data-bound.
        dgvDatos.DataSource = Nothing
        dgvDatos.Rows.Clear()
        CargarDatos()
        TotalDescuentos = 0
        TotalImpuestos = 0
        CargarImpuestosFactura()
        CargarImpuestosTiquete()
        SumarImpuestos()
        SumarTotales()
    End Sub

    ''' <summary>
    ''' Fills the grid with one row per ticket and then one per invoice in the chosen range, tickets
    ''' first; the client name comes through an inner join, so a document whose IdCliente has no
    ''' match in Clientes is not listed.
    ''' </summary>
    Private Sub CargarDatos()

        Dim fechaInicio As String
        Dim fechaFinal As String
        Dim sSql As String

        fechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        fechaFinal = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        sSql = ""

        Try

            ConexionDB.Conectar()

            'Cargar Tiquetes:
            sSql = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, Tiquete.ImpVenta, Tiquete.SubTotal, Tiquete.Total" &
                   " FROM Clientes" &
                   " INNER JOIN Tiquete ON Clientes.Id = Tiquete.IdCliente" &
                   " WHERE Tiquete.Fecha BETWEEN @FechaInicio AND @FechaFinal"

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sSql, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@FechaInicio", fechaInicio)
            cmd.Parameters.AddWithValue("@FechaFinal", fechaFinal)

            'Mostrando datos por Pantalla.-
            '----------------------------------------------------------------------
            Dim sqlDataReader As MySql.Data.MySqlClient.MySqlDataReader
            ' This reader is closed before the second command runs because the MySQL connection
            ' allows only one open reader at a time.
            sqlDataReader = cmd.ExecuteReader()
            While sqlDataReader.Read
                dgvDatos.Rows.Add(sqlDataReader("Id"), sqlDataReader("NombreComercial"),
                                  sqlDataReader("Fecha"), sqlDataReader("ImpVenta"),
                                  sqlDataReader("SubTotal"), sqlDataReader("Total"))
            End While
            sqlDataReader.Close()

            'Cargar Facturas:
            sSql = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, Factura.ImpVenta, Factura.SubTotal, Factura.Total" &
                   " FROM Clientes" &
                   " INNER JOIN Factura ON Clientes.Id = Factura.IdCliente" &
                   " WHERE Factura.Fecha BETWEEN @FechaInicio AND @FechaFinal"
            ' A new command is built for the invoice query and the same two date strings are bound
            ' to it again.
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sSql, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@FechaInicio", fechaInicio)
            cmd.Parameters.AddWithValue("@FechaFinal", fechaFinal)

            'Mostrando datos por Pantalla.-
            '----------------------------------------------------------------------
            sqlDataReader = cmd.ExecuteReader()
            While sqlDataReader.Read
                dgvDatos.Rows.Add(sqlDataReader("Id"), sqlDataReader("NombreComercial"),
                                  sqlDataReader("Fecha"), sqlDataReader("ImpVenta"),
                                  sqlDataReader("SubTotal"), sqlDataReader("Total"))
            End While
            sqlDataReader.Close()

            ' Formatting runs only after both loads succeed; on a database error the grid keeps
            ' the rows added before it and the message names the failure.
            FormatoGrilla()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            MessageBox.Show("Error al conectar con la base de datos: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ' Codigo que imprimir directo ala impresora :---------------------------------------------------
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' The print dialog is bound to PrintReporte so the printer chosen there is the one Print
        ' uses; the counters are reset so the job starts at the first row even after a preview.
        Try
            prnDialog.Document = PrintReporte
            Dim result As DialogResult = prnDialog.ShowDialog()
            If (result = DialogResult.OK) Then
                Contador = 0
                printLine = 0
                PrintReporte.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Sub ExportarReporteExell()
        ' Starts a new Excel instance through COM interop and copies the grid into a new workbook:
        ' column names in row 1, one grid row per sheet row from row 2 on.
        Dim ObjetoExel As New Microsoft.Office.Interop.Excel.Application
        Dim Libro As Microsoft.Office.Interop.Excel.Workbook
        Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet

        Try
            Libro = ObjetoExel.Workbooks.Add
            ' The first sheet is taken by position, so Excel in any language finds it.
            Hoja = Libro.Worksheets(1)
            Dim Columnas As Integer
            Dim Filas As Integer

            Columnas = dgvDatos.ColumnCount
            Filas = dgvDatos.RowCount

            For i As Integer = 1 To Columnas
                ' Headers use each column's Name, not the HeaderText that FormatoGrilla sets, so
                ' the sheet's titles can differ from the grid's.
                Hoja.Cells(1, i) = dgvDatos.Columns(i - 1).Name.ToString
            Next

            For j As Integer = 0 To Filas - 1
                For K As Integer = 0 To Columnas - 1
                    Hoja.Cells(j + 2, K + 1).NumberFormat = "@"
                    Hoja.Cells(j + 2, K + 1) = dgvDatos.Rows(j).Cells(K).Value
                Next
            Next

            Hoja.Rows.Item(1).Font.Bold = 1
            Hoja.Rows.Item(1).HorizontalAlignment = 3
            Hoja.Columns.AutoFit()
            ' Excel is made visible and the references released without quitting, so the user is
            ' left with the open workbook to save or close.
            ObjetoExel.Application.Visible = True

            Hoja = Nothing
            Libro = Nothing
            ObjetoExel = Nothing

        Catch ex As Exception 'Si hubo errores
            ' On failure the instance is closed with alerts off, so no save prompt for the unsaved
            ' workbook stops Quit.
            ObjetoExel.DisplayAlerts = False
            ObjetoExel.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        End Try
    End Sub

    ''' <summary>
    ''' Called once per page. It redraws the company header and column titles each time, then prints
    ''' rows from printLine onward until the next one would pass the bottom margin, and prints the
    ''' tax totals block once, after the last row.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try
            Dim DerechaFormato As New StringFormat()
            DerechaFormato.Alignment = StringAlignment.Far

            Dim CentradoFormato As New StringFormat()
            CentradoFormato.Alignment = StringAlignment.Center

            Dim IzquierdaFormato As New StringFormat()
            IzquierdaFormato.Alignment = StringAlignment.Near

            Dim printFont As New Font("Arial", 15, FontStyle.Bold)
            printFont.Dispose()
            printFont = New Font("Arial", 14, FontStyle.Bold)
            ' Company data comes from VariablesClases.Empresa and is drawn at fixed vertical
            ' offsets from 85 to 180 on every page.
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, printFont, Brushes.Black, 0, 85)

            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, printFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, printFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, printFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, printFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, printFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, printFont, Brushes.Black, 0, 180)

            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 200)

            e.Graphics.DrawString("REPORTE : ", printFont, Brushes.Black, 0, 215)

            Dim Fecha As String
            ' The printed date is the day of printing, not the report's date range.
            Fecha = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", printFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(Fecha, 1, 10), printFont, Brushes.Black, 735, 215)

            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 230)
            e.Graphics.DrawString("ID", printFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("CLIENTE", printFont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", printFont, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.IVA", printFont, Brushes.Black, 550, 245)
            e.Graphics.DrawString("SUB-TOTAL", printFont, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================",
                                      printFont, Brushes.Black, 10, 260)
            '---------------------------------------------------------
            'Altura de cada registro en el ticket
            '---------------------------------------------------------
            Variables.Y = 50
            Variables.Z = 275
            Variables.p = 100
            Variables.X = 300


            ' Pie follows the same vertical progress as the rows but starts at 345. With
            ' MarginBounds.Bottom at 1000, a row is drawn while Pie + 15 <= 1000, so Pie runs 345,
            ' 360, up to 975 and a page holds 43 rows before HasMorePages asks for another page.
            Dim Pie As Integer = 345

            While printLine < dgvDatos.Rows.Count

                ' The check comes before drawing, so a row is never split; the row that did not
                ' fit is printed first on the next page because printLine was not advanced.
                If Pie + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If

                Dim Id As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim Proveedor As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                ' The date and total cells are read as text and converted back to Date and Double
                ' by Visual Basic's implicit conversion, which follows the current culture.
                Dim Fechas As Date = dgvDatos.Rows(printLine).Cells(2).Value.ToString
                Dim IVA As String = dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim SubTotalDB As String = dgvDatos.Rows(printLine).Cells(4).Value.ToString
                Dim TotalDB As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString

                '-----------------------------
                ' imprimir datos del dgvDatos
                '-----------------------------
                e.Graphics.DrawString(Id, printFont, Brushes.Black, 0, Variables.Z)
                e.Graphics.DrawString(Proveedor, printFont, Brushes.Black, 100, Variables.Z)
                e.Graphics.DrawString(Format(Fechas, "dd/MM/yyyy"), printFont, Brushes.Black, 450, Variables.Z)
                e.Graphics.DrawString(IVA, printFont, Brushes.Black, 550, Variables.Z)
                ' The subtotal is drawn left-aligned as the cell's text, while the total below is
                ' right-aligned with DerechaFormato so its last digit ends at x 800.
                e.Graphics.DrawString(SubTotalDB, printFont, Brushes.Black, 625, Variables.Z)
                ''Formato para los importes -------_-----------
                e.Graphics.DrawString(TotalDB, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                'Acumulamos el alto de las lineas
                Pie += 15
                ' printLine and Contador move together: printLine says where the next page
                ' resumes, Contador says when every row has been printed.
                printLine += 1
                Contador += 1

            End While
            ' Contador reaches the row count only on the page that draws the last row, so the band
            ' totals and TOTAL lines print once, under that row, or on the next page if the twelve
            ' lines do not fit.
            If Contador >= dgvDatos.Rows.Count AndAlso Pie > 345 AndAlso Pie + 12 * 15 > e.MarginBounds.Bottom Then
                ' Another page is requested only if this page already holds rows (Pie > 345);
                ' otherwise a page too short for the block would keep requesting new pages.
                ' Example with bottom 1000: the last row leaves Pie at 900, 900 + 180 = 1080 >
                ' 1000, so the block moves to a fresh page where no rows are left and Pie stays
                ' 345.
                e.HasMorePages = True
            ElseIf Contador >= dgvDatos.Rows.Count Then
                Variables.Y = 10
                e.Graphics.DrawString("=========================================================================================================================", printFont, Brushes.Black, Variables.Y, Variables.Z)
                Variables.Z += 15
                ' The amounts come from lblIva01 to lblIva08, lblIva and lblTotal, so the printout
                ' shows the figures of the last search; captions are fixed text at x 600 and
                ' amounts are right-aligned at x 800.
                e.Graphics.DrawString("Tarifa 0% (Exento) ", printFont, Brushes.Black, 600, Variables.Z)

                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva01.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)   'Iva 0%
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Tarifa reducida 1% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva02.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)   'Iva 1%
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Tarifa reducida 2% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva03.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)   'Iva 2%
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Tarifa reducida 4% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva04.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)   'Iva 4%
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Transitorio 0% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva05.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Transitorio 4% ", printFont, Brushes.Black, 600, Variables.Z)

                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva06.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Transitorio 8% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva07.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("Tarifa general 13% ", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva08.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("TOTAL-IVA", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(lblIva.Text, printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, 600, Variables.Z)
                ' Formato de Impuestos ---------------------------------------'
                e.Graphics.DrawString(Format(lblTotal.Text, ""), printFont, Brushes.Black, 800, Variables.Z, DerechaFormato)
                'Altura total de las linas 
                Variables.Z += 15
                e.Graphics.DrawString("==========================================================================================================================",
                                          printFont, Brushes.Black, 10, Variables.Z)
                Variables.Y = 0
                Variables.Z += 15
            End If
            ' Each page creates and releases its own font and string formats, so nothing drawn
            ' here outlives the page.
            printFont.Dispose()
            DerechaFormato.Dispose()
            CentradoFormato.Dispose()
            IzquierdaFormato.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'Con esto mostraremos el documento antes de imprimirlo:
    Public Sub PrintPreview()
        ' The preview uses the same PrintPage handler, so the counters are cleared before the
        ' dialog builds the pages.
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintReporte_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintReporte.BeginPrint
        ' BeginPrint fires at the start of each print or preview job, so a preview followed by a
        ' real print starts again from the first row and repeats the totals block.
        Contador = 0
        printLine = 0
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        ExportarReporteExell()
    End Sub
    Private Sub cmdVista_Click(sender As Object, e As EventArgs) Handles cmdVista.Click
        PrintPreview()
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
