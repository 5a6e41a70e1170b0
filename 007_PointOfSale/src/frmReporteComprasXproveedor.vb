' Shows one supplier's purchases between two dates in a grid, totals them, and prints them as a
' paged report. A supplier is picked through frmListaProveedores, and CargarProveedor then fills
' the supplier name and code. CargarDatos runs the query into the shared DataView, formats the
' grid and sums the Total column into txtTotalCosto. Printing reads the grid and that total text
' back, keeping its place between pages in printLine and Contador. Those counters must be reset
' before each print run.
Imports MySql.Data.MySqlClient
Public Class frmReporteComprasXproveedor
    ''' <summary>
    ''' Kept at form level so the grid stays bound to the last query's table between CargarDatos
    ''' calls.
    ''' </summary>
    Dim dv As New DataView

    ''' <summary>
    ''' Counts rows printed so far across pages; the footer is drawn only once it reaches the grid's
    ''' row count.
    ''' </summary>
    Dim Contador As Integer = 0

    <Runtime.InteropServices.DllImport("USER32")>
    Private Shared Function GetSystemMenu(
        ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("USER32")>
    Private Shared Function RemoveMenu(
        ByVal hMenu As Integer, ByVal nPosition As Integer,
        ByVal wFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' With the Close item removed, btnSalir is the form's way out.
    ''' </summary>
    Private Sub frmReporteComprasXproveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Declare variables.
        Dim hSysMenu As Integer
        Dim nRet As Integer

        hSysMenu = GetSystemMenu(Me.Handle, 0)

        ' Remove the Close item of the system menu by its command id (SC_CLOSE, MF_BYCOMMAND).
        nRet = RemoveMenu(hSysMenu, &HF060, 0)
    End Sub


    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' Records this form's name in Variables.NombreForm before the supplier list opens.
        Variables.NombreForm = "frmReporteComprasXproveedor"

        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
        ' Clears old results and the total so nothing from a previous supplier stays on screen
        ' while a new one is chosen.
        dgvDatos.DataSource = Nothing
        dgvDatos.Rows.Clear()
        txtTotalCosto.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the supplier name and code from Proveedor after ConsultasSQL.CargarDatosProveedor.
    ''' CargarDatos checks that the code label is not empty.
    ''' </summary>
    Public Sub CargarProveedor()
        Call ConsultasSQL.CargarDatosProveedor()

        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id

    End Sub

    Public Sub CargarDatos()
        ' The times pad the range to whole days, and SQL BETWEEN includes both ends. Picking 5
        ' March to 7 March queries from 5 March 00:00:00 to 7 March 23:59:59, so purchases made
        ' late on the last day are included.
        Dim FechaInicio As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00") 'fecha actual
        Dim FechaFinal As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59") 'fecha actual

        ' Returns before any connection is opened when no supplier code has been loaded.
        If lblCodigoProveedor.Text = "" Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Try
            Call Conectar()

            Dim da As New MySqlDataAdapter("SELECT Compra.Id, Proveedores.NombreComercial, Compra.Fecha, Compra.MedioPago, Compra.Condicion, Compra.Total
                                            FROM Proveedores INNER JOIN Compra ON Proveedores.Id = Compra.IdProveedor
                                            WHERE Compra.Fecha Between @FechaInicio And @FechaFinal AND Proveedores.Id=@IdProveedor", Conexion)
            da.SelectCommand.Parameters.AddWithValue("@FechaInicio", FechaInicio)
            da.SelectCommand.Parameters.AddWithValue("@FechaFinal", FechaFinal)
            ' The supplier filter takes its value from PasaCodigo, not from lblCodigoProveedor.
            da.SelectCommand.Parameters.AddWithValue("@IdProveedor", PasaCodigo)
            Dim ds As New DataSet()
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv

            Call Desconectar()

            ' Runs only after a successful fill, because FormatoGrilla indexes columns 0 to 5 and
            ' expects the six selected columns in that order.
            Call FormatoGrilla()

        Catch ex As Exception
            ' Unbinds the grid so SumarTotales below finds no rows and the total becomes 0.00.
            dgvDatos.DataSource = Nothing
            dgvDatos.Rows.Clear()
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs after the Try as well, so the connection is closed even when an error is caught
        ' above.
        Call Desconectar()
        ' Runs whether or not the query failed, so the total always matches what the grid shows.
        Call SumarTotales()

    End Sub

    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Proveedor"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "M.Pago"
            .Columns(4).HeaderText = "Condicion"
            .Columns(5).HeaderText = "Total"

            ' Looks the date column up by name; this works because the bound column is named after
            ' the selected Fecha field.
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(0).Width = 110
            .Columns(1).Width = 390
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

        End With
    End Sub

    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click
        Call CargarDatos()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub


    Private Sub SumarTotales()
        Dim suma As Double

        For Each row As DataGridViewRow In dgvDatos.Rows
            ' Column 5 is Total. For rows of 1000 and 234.5, suma is 1234.5, shown as "1,234.50"
            ' with the group separator of the current culture.
            suma += Convert.ToDouble(row.Cells(5).Value)
        Next

        txtTotalCosto.Text = suma.ToString("###,##0.00")

    End Sub

    ''' <summary>
    ''' Index of the next grid row to print. It persists between PrintPage calls so each page
    ''' continues where the last one stopped.
    ''' </summary>
    Dim printLine As Integer = 0
    Private Sub PrintReporte_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try
            Dim Derecha As New StringFormat
            Dim Centrado As New StringFormat
            Dim Izquierda As New StringFormat

            Derecha.Alignment = StringAlignment.Far
            Centrado.Alignment = StringAlignment.Center
            Izquierda.Alignment = StringAlignment.Near

            Dim printFont As Font
            printFont = New Font("Arial", 15, FontStyle.Bold)

            printFont.Dispose()
            printFont = New Font("Arial", 14, FontStyle.Bold)
            ' The company block and column headings are drawn at fixed y positions 85 to 260 on
            ' every page, so each page repeats the full header.
            e.Graphics.DrawString(Empresa.NombreComercial, printFont, Brushes.Black, 0, 85)
            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, printFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, printFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, printFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, printFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, printFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, printFont, Brushes.Black, 0, 180)

            ' Imprimir Titulo
            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", printFont, Brushes.Black, 0, 215)

            Dim Titulo As String

            Titulo = Format(Now.Date, "dd/MM/yyyy") 'fecha

            e.Graphics.DrawString("FECHA :", printFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(Titulo, 1, 10), printFont, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 0, 230)

            e.Graphics.DrawString("ID", printFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("PROVEEDOR", printFont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", printFont, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.PAGO", printFont, Brushes.Black, 550, 245)
            e.Graphics.DrawString("CONDICION", printFont, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", printFont, Brushes.Black, 10, 260)


            Y = 50
            Z = 275
            p = 100
            X = 300

            ' Z holds the row's drawing position, starting at 275, while yf runs 70 units ahead of
            ' it for the page-fit test. If MarginBounds.Bottom were 1000, rows would print while
            ' yf + 15 <= 1000, with yf at 345, 360 and so on up to 975. That fits 43 rows before
            ' HasMorePages asks for another page.
            Dim yf As Integer = 345
            While printLine < dgvDatos.Rows.Count
                If yf + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If

                Dim Id As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim Nombre As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                Dim Fechaf As Date = dgvDatos.Rows(printLine).Cells(2).Value.ToString
                Dim MPago As String = dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim Condicion As String = dgvDatos.Rows(printLine).Cells(4).Value.ToString

                Dim Total As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString

                e.Graphics.DrawString(Id, printFont, Brushes.Black, 0, Z)
                e.Graphics.DrawString(Nombre, printFont, Brushes.Black, 100, Z)
                e.Graphics.DrawString(Format(Fechaf, "dd/MM/yyyy"), printFont, Brushes.Black, 450, Z)
                e.Graphics.DrawString(MPago, printFont, Brushes.Black, 550, Z)
                e.Graphics.DrawString(Condicion, printFont, Brushes.Black, 625, Z)
                ' Derecha right-aligns the amount so its right edge sits at x 800.
                e.Graphics.DrawString(Total, printFont, Brushes.Black, 800, Z, Derecha)

                Z += 15
                yf += 15

                printLine += 1
                Contador += 1
            End While

            ' True only on the page where the last row was printed, so the total footer appears
            ' once, at the end of the report.
            If Contador >= dgvDatos.Rows.Count Then
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", printFont, Brushes.Black, Y, Z)
                Z += 15
                e.Graphics.DrawString("TOTAL", printFont, Brushes.Black, 600, Z)
                ' Prints the total text computed by SumarTotales rather than adding the rows
                ' again, so it shows whatever total the screen last showed.
                e.Graphics.DrawString(Format(txtTotalCosto.Text, ""), printFont, Brushes.Black, 800, Z, Derecha)
                Z += 15
                e.Graphics.DrawString("==========================================================================================================================", printFont, Brushes.Black, 10, Z)

                Y = 0
                Z += 15

            End If

            printFont.Dispose()
            Derecha.Dispose()
            Centrado.Dispose()
            Izquierda.Dispose()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub PrintPreview()
        ' Resets the counters so a second preview starts again from the first row.
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        Call PrintPreview()
    End Sub

    ''' <summary>
    ''' The preview dialog's print button prints the document again, and this event fires at the
    ''' start of each run. Resetting here makes that printout start from row 0 instead of continuing
    ''' from where the preview stopped.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
End Class
