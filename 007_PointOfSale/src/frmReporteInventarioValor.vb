' Loads every product from the Productos table into a grid with its stock value, VAT and total,
' sums four columns into text boxes, and prints the same data as a paged report. CargarDatos runs
' on Load: it binds the query result through the shared DataView, then FormatoGrilla styles the
' columns and SumarTotales fills the totals. Printing goes through PrintPreview.
' PrintReporte_BeginPrint and PrintPreview reset the row counters, and each PrintPage call resumes
' from the printLine field. The totals block reads the text boxes filled by SumarTotales, so the
' printed totals match the screen.
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Public Class frmReporteInventarioValor
    ''' <summary>
    ''' With bRevert 0, GetSystemMenu returns the handle of this window's own copy of the system
    ''' menu, which RemoveMenu can then change.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' The grid is bound to this view rather than to the table directly. Each CargarDatos call
    ''' points it at the newly filled table.
    ''' </summary>
    Dim dv As New DataView

    ''' <summary>
    ''' Both counters advance once per printed row. printLine is the index of the next grid row to
    ''' print and survives between PrintPage calls, so a new page resumes where the last one
    ''' stopped. Contador decides when the totals block is drawn.
    ''' </summary>
    Dim Contador As Integer = 0 'Registro leidos
    Dim printLine As Integer = 0 ' Linea impresa
    Private Sub frmReporteInventarioValor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim x As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        x = RemoveMenu(hMenu, &HF060, 0)

        ' Runs after the menu change so the grid is already filled and totalled when the form
        ' first shows.
        CargarDatos()
    End Sub
    ''' <summary>
    ''' Public, so it can be called again to reload the grid. Each call replaces the view's table
    ''' and recomputes formatting and totals.
    ''' </summary>
    Public Sub CargarDatos()

        ConexionDB.Conectar()

        ' Values are computed in SQL. For example, Existencia 10, Costo 5 and Tarifa 13 give Iva
        ' 10*5*13/100 = 6.5, Total 50 and TotalConIva 56.5. The column order here is what
        ' FormatoGrilla, SumarTotales and PrintPage rely on by index 0 to 7.
        Dim cmd As New MySqlDataAdapter("
       SELECT 
        Productos.Codigo, 
        Productos.Detalle, 
        Productos.Existencia, 
        Productos.Tarifa, 
        Productos.Costo, 
        (Productos.Existencia * Productos.Costo * Productos.Tarifa / 100) AS Iva, 
        (Productos.Existencia * Productos.Costo) AS Total, 
        (Productos.Existencia * Productos.Costo + (Productos.Existencia * Productos.Costo * Productos.Tarifa / 100)) AS TotalConIva
        FROM Productos;
        ", ConexionDB.Conexion)

        Dim dt As New DataSet
        Try
            ' If Fill throws, the Finally block still disconnects. The exception then leaves this
            ' method, so the grid is not formatted or totalled.
            cmd.Fill(dt)

            dv.Table = dt.Tables(0)
            dgvDatos.DataSource = dv
        Finally
            ConexionDB.Desconectar()
        End Try

        ' Must run after the DataSource is set, because it addresses grid columns that exist only
        ' once the table is bound.
        FormatoGrilla()
        SumarTotales()
    End Sub
    Private Sub FormatoGrilla()

        ' Columns are addressed by position, so indices 0 to 7 follow the SELECT order: Codigo,
        ' Detalle, Existencia, Tarifa, Costo, Iva, Total, TotalConIva.
        With dgvDatos
            ' color de fondo de las filas impar
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            'Seleccionsr p/varias filas 
            .MultiSelect = False

            'Seleccionar toda la fila 
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' nombre  de las columnas 
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Exitencia"
            .Columns(3).HeaderText = "Tarifa"
            .Columns(4).HeaderText = "Precio"
            .Columns(5).HeaderText = "Iva"
            .Columns(6).HeaderText = "Total - Iva"
            .Columns(7).HeaderText = "Total + Iva"

            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(6).DefaultCellStyle.Format = "0.00"
            .Columns(7).DefaultCellStyle.Format = "0.00"

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' ancho de las columnas 
            .Columns(0).Width = 110
            .Columns(1).Width = 315
            .Columns(2).Width = 70
            .Columns(3).Width = 60
            .Columns(4).Width = 100
            .Columns(5).Width = 50
            .Columns(6).Width = 110
            .Columns(7).Width = 110

        End With
    End Sub
    Private Sub SumarTotales()
        Dim suma As Double
        Dim suma2 As Double
        Dim suma3 As Double
        Dim suma4 As Double

        For Each dgvr As DataGridViewRow In dgvDatos.Rows
            suma += Convert.ToDouble(dgvr.Cells(4).Value)
            suma2 += Convert.ToDouble(dgvr.Cells(5).Value)
            suma3 += Convert.ToDouble(dgvr.Cells(6).Value)
            suma4 += Convert.ToDouble(dgvr.Cells(7).Value)

        Next
        ' Groups thousands and keeps two decimals. For example, 1234567.5 becomes 1,234,567.50,
        ' using the current culture's separators.
        txtTotalCosto.Text = suma.ToString("###,##0.00")
        txtTotalIva.Text = suma2.ToString("###,##0.00")
        txtTotalCostoSinIva.Text = suma3.ToString("###,##0.00")
        txtTotalCostoConIva.Text = suma4.ToString("###,##0.00")

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Redraws the whole page on every call: company header, column titles, as many rows as fit,
    ''' and on the last page the totals. Row progress is carried between calls only by printLine and
    ''' Contador.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try

            Dim format As New StringFormat
            format.Alignment = StringAlignment.Far

            Dim format_center As New StringFormat
            format_center.Alignment = StringAlignment.Center

            Dim format_left As New StringFormat
            format_left.Alignment = StringAlignment.Near

            Dim PrintFont As New Font("Arial", 15, FontStyle.Bold)
            PrintFont.Dispose()
            PrintFont = New Font("Arial", 14, FontStyle.Bold)
            ' The company header comes from the Empresa fields and is repeated at the top of every
            ' page.
            e.Graphics.DrawString(Empresa.NombreComercial, PrintFont, Brushes.Black, 0, 85)
            PrintFont.Dispose()
            PrintFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, PrintFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, PrintFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, PrintFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, PrintFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, PrintFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, PrintFont, Brushes.Black, 0, 180)

            PrintFont.Dispose()
            PrintFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", PrintFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", PrintFont, Brushes.Black, 0, 215)
            Dim s As String = Strings.Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", PrintFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(s, 1, 10), PrintFont, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", PrintFont, Brushes.Black, 0, 230)
            e.Graphics.DrawString("CODIGO", PrintFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", PrintFont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("EXIST", PrintFont, Brushes.Black, 390, 245)
            e.Graphics.DrawString("TARIFA.", PrintFont, Brushes.Black, 440, 245)
            e.Graphics.DrawString("PRECIO", PrintFont, Brushes.Black, 500, 245)
            e.Graphics.DrawString("IVA", PrintFont, Brushes.Black, 600, 245)
            e.Graphics.DrawString("TOTAL - IVA", PrintFont, Brushes.Black, 640, 245)
            e.Graphics.DrawString("TOTAL + IVA", PrintFont, Brushes.Black, 725, 245)

            e.Graphics.DrawString("=========================================================================================================================", PrintFont, Brushes.Black, 10, 260)

            ' Variables.Z is the y position of the current row. It restarts at 275 on each page,
            ' just below the title rule at 260.
            Variables.Y = 50
            Variables.Z = 275
            Variables.p = 100
            Variables.X = 300
            ' altCursor stays 70 units ahead of Z and is only used for the page-break test. With
            ' MarginBounds.Bottom at 1000, rows are drawn while altCursor is at most 985, that is
            ' 43 rows (altCursor 345 to 975, Z 275 to 905).
            Dim altCursor As Integer = 345
            While (printLine < dgvDatos.Rows.Count)


                ' Setting HasMorePages makes the print system call this handler again for another
                ' page, which starts at the current printLine.
                If (altCursor + 15 > e.MarginBounds.Bottom) Then
                    e.HasMorePages = True
                    Exit While
                End If
                Dim CampoDgv1 As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim CampoDgv2 As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                ' The cell text is converted to Double with the current culture. A value that
                ' cannot convert throws, and the Catch below handles it.
                Dim CampoDgv3 As Double = dgvDatos.Rows(printLine).Cells(2).Value.ToString
                Dim CampoDgv4 As Double = dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim CampoDgv5 As Double = dgvDatos.Rows(printLine).Cells(4).Value.ToString
                Dim CampoDgv6 As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString
                Dim CampoDgv7 As Double = dgvDatos.Rows(printLine).Cells(6).Value.ToString
                Dim CampoDgv8 As Double = dgvDatos.Rows(printLine).Cells(7).Value.ToString

                e.Graphics.DrawString(CampoDgv1, PrintFont, Brushes.Black, 0, Variables.Z)
                e.Graphics.DrawString(CampoDgv2, PrintFont, Brushes.Black, 100, Variables.Z)
                ' The format object has Far alignment, so each x here is the right edge of the
                ' number and the column lines up on its last digit.
                e.Graphics.DrawString(CampoDgv3.ToString("0.00"), PrintFont, Brushes.Black, 430, Variables.Z, format)
                e.Graphics.DrawString(CampoDgv4.ToString("0.00"), PrintFont, Brushes.Black, 480, Variables.Z, format)
                e.Graphics.DrawString(CampoDgv5.ToString("0.00"), PrintFont, Brushes.Black, 550, Variables.Z, format)
                e.Graphics.DrawString(CampoDgv6.ToString("0.00"), PrintFont, Brushes.Black, 625, Variables.Z, format)
                e.Graphics.DrawString(CampoDgv7.ToString("0.00"), PrintFont, Brushes.Black, 710, Variables.Z, format)
                e.Graphics.DrawString(CampoDgv8.ToString("0.00"), PrintFont, Brushes.Black, 800, Variables.Z, format)
                Variables.Z += 15
                altCursor += 15
                printLine += 1
                Contador += 1

            End While

            ' True only after the last grid row has been drawn, so the totals appear once, on the
            ' final page, under the last row.
            If Not Contador < dgvDatos.Rows.Count Then
                Variables.Y = 10

                e.Graphics.DrawString("=========================================================================================================================", PrintFont, Brushes.Black, Variables.Y, Variables.Z)

                Variables.Z += 15
                e.Graphics.DrawString("Total Costo :", PrintFont, Brushes.Black, 600, Variables.Z)
                ' Prints the text already formatted by SumarTotales, right-aligned at x 800 like
                ' the row figures.
                e.Graphics.DrawString(txtTotalCosto.Text, PrintFont, Brushes.Black, 800, Variables.Z, format)

                Variables.Z += 15
                e.Graphics.DrawString("Total Iva :", PrintFont, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(txtTotalIva.Text, PrintFont, Brushes.Black, 800, Variables.Z, format)

                Variables.Z += 15
                e.Graphics.DrawString("Total Costo sin Iva :", PrintFont, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(txtTotalCostoSinIva.Text, PrintFont, Brushes.Black, 800, Variables.Z, format)

                Variables.Z += 15
                e.Graphics.DrawString("Total Costo con Iva :", PrintFont, Brushes.Black, 600, Variables.Z)
                e.Graphics.DrawString(txtTotalCostoConIva.Text, PrintFont, Brushes.Black, 800, Variables.Z, format)

                Variables.Z += 15
            End If

            PrintFont.Dispose()
            format.Dispose()
            format_center.Dispose()
            format_left.Dispose()

        Catch ex As Exception
            ' After the error message, the page ends. Another page follows only if HasMorePages
            ' was set before the failure.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counters are reset here as well as in BeginPrint, so a preview always starts from the first
    ''' grid row.
    ''' </summary>
    Public Sub PrintPreview()
        Contador = 0
        printLine = 0
        ' Showing the dialog renders the document, which raises BeginPrint and then PrintPage once
        ' per page.
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fires at the start of every print run, including the preview render and a print sent from
    ''' the preview window. Without this reset, a second run would start with printLine at the row
    ''' count and draw only the header and totals.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        PrintPreview()
    End Sub
End Class
