Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

''' <summary>
''' Reports one client's tickets or invoices between two dates. The client comes back from
''' frmListaClientes through CargarCliente, CargarDatos fills the grid and the total, and btnVer
''' previews a paged printout drawn from the grid rows.
''' </summary>
Public Class frmReporteVentasXcliente
    ''' <summary>
    ''' dv wraps the loaded table and is the grid's DataSource, so the grid shows the rows of this
    ''' view.
    ''' </summary>
    Private dv As New DataView
    ''' <summary>
    ''' Counts the rows printed so far across pages. The total block is drawn once it reaches the
    ''' grid's row count.
    ''' </summary>
    Private Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to draw, which carries over from one page to the next.
    ''' </summary>
    Private printLine As Integer = 0
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmReporteVentasXcliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim nCnt As Integer = RemoveMenu(hMenu, &HF060, 0)
    End Sub

    ''' <summary>
    ''' Called by frmListaClientes (NombreForm "frmReporteVentasXcliente") with the client Id in PasaCodigo.
    ''' </summary>
    Public Sub CargarCliente()
        Call CargarDatosCliente()
        ' These reads depend on CargarDatosCliente having filled Cliente first.
        txtNombreCliente.Text = Cliente.NombreComercial
        ' The Id kept here is what cmdBuscar tests and what the query binds as @IdCliente.
        lblCodigoCliente.Text = Cliente.Id
    End Sub

    Private Sub cmdCliente_Click(sender As Object, e As EventArgs) Handles cmdCliente.Click
        ' NombreForm is set before the list is shown so the list knows which form to call back.
        NombreForm = "frmReporteVentasXcliente"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' An empty label means no client has been chosen yet.
        If lblCodigoCliente.Text = "" Then
            MessageBox.Show("Seleccione cliente...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Call CargarDatos()
    End Sub

    ''' <summary>
    ''' The client's tickets or invoices (as the radio buttons say) between the two whole days.
    ''' </summary>
    Private Sub CargarDatos()
        ' The start date gets 00:00:00 and the end date 23:59:59, so choosing the same day in both
        ' covers that whole day.
        Dim fecha1 As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fecha2 As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Dim Consulta As String
        Try
            Conectar()
            ' RadioButton1 reads Tiquete and any other choice reads Factura. Both queries return
            ' the same six columns in the same order, so FormatoGrilla, SumarTotales and the
            ' printout reach them by the same indexes.
            If RadioButton1.Checked = True Then
                Consulta = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, Tiquete.MedioPago, Tiquete.Condicion, Tiquete.Total
                            FROM Clientes INNER JOIN Tiquete ON Clientes.Id = Tiquete.IdCliente
                            WHERE Tiquete.IdCliente = @IdCliente AND Tiquete.Fecha Between @fecha1 And @fecha2 ORDER BY Tiquete.Fecha"
            Else
                RadioButton2.Checked = True
                Consulta = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, Factura.MedioPago, Factura.Condicion, Factura.Total
                            FROM Clientes INNER JOIN Factura ON Clientes.Id = Factura.IdCliente
                            WHERE Factura.IdCliente = @IdCliente AND Factura.Fecha Between @fecha1 And @fecha2 ORDER BY Factura.Fecha"
            End If
            Dim da As New MySqlDataAdapter(Consulta, Conexion)
            da.SelectCommand.Parameters.AddWithValue("@IdCliente", lblCodigoCliente.Text)
            da.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
            da.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
            Dim ds As New DataSet
            da.Fill(ds)
            ' Each query returns a single result set, which is Tables(0).
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            Call FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
        ' This runs after Finally, so even when loading fails it totals whatever the grid shows at
        ' that moment.
        Call SumarTotales()
    End Sub

    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "M.Pago"
            .Columns(4).HeaderText = "Condicion"
            .Columns(5).HeaderText = "Total"
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' Total is shown with two decimals and no thousands separator; the printout and the
            ' total box apply their own formats.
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

    Private Sub SumarTotales()
        Dim suma As Double
        For Each reg As DataGridViewRow In dgvDatos.Rows
            ' Column 5 is Total in both queries.
            suma += Convert.ToDouble(reg.Cells(5).Value)
        Next
        ' With en-US separators, 1234.5 shows as 1,234.50 and 0 shows as 0.00.
        txtTotalCosto.Text = suma.ToString("###,##0.00")
    End Sub

    ''' <summary>
    ''' One page per call; printLine and Contador carry the next row over to the following page.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try
            Dim mFormatoString As New StringFormat()
            ' Far alignment right-aligns text at the x given, so amounts drawn at 800 line up by
            ' their right edge.
            mFormatoString.Alignment = StringAlignment.Far
            Dim point As New Font("Arial", 14, FontStyle.Bold)
            ' The header is drawn before the row loop, so it repeats at the top of every page.
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, point, Brushes.Black, 0, 85)
            point = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, point, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, point, Brushes.Black, 0, 120)
            e.Graphics.DrawString("==========================================================================================================================", point, Brushes.Black, 0, 140)
            e.Graphics.DrawString("REPORTE VENTAS X CLIENTE : " & txtNombreCliente.Text, point, Brushes.Black, 0, 155)
            e.Graphics.DrawString("FECHA :", point, Brushes.Black, 650, 155)
            e.Graphics.DrawString(Format(Now.Date, "dd/MM/yyyy"), point, Brushes.Black, 735, 155)
            e.Graphics.DrawString("==========================================================================================================================", point, Brushes.Black, 0, 170)
            e.Graphics.DrawString("ID", point, Brushes.Black, 0, 185)
            e.Graphics.DrawString("FECHA.", point, Brushes.Black, 450, 185)
            e.Graphics.DrawString("M.PAGO", point, Brushes.Black, 550, 185)
            e.Graphics.DrawString("CONDICION", point, Brushes.Black, 625, 185)
            e.Graphics.DrawString("TOTAL", point, Brushes.Black, 750, 185)
            e.Graphics.DrawString("=========================================================================================================================", point, Brushes.Black, 10, 200)
            ' Rows start at 215 and go down 15 at a time. If MarginBounds.Bottom were 1000, rows
            ' would be drawn at 215 through 980, which is 52 rows, because the next one at 995
            ' would reach 1010.
            Dim posY As Integer = 215
            While printLine < dgvDatos.Rows.Count
                ' The check comes before drawing, so a row that would cross the bottom margin
                ' moves whole to the next page, and printLine still points at it.
                If posY + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If
                Dim fila As DataGridViewRow = dgvDatos.Rows(printLine)
                e.Graphics.DrawString(fila.Cells(0).Value.ToString, point, Brushes.Black, 0, posY)
                e.Graphics.DrawString(Format(CDate(fila.Cells(2).Value), "dd/MM/yyyy"), point, Brushes.Black, 450, posY)
                e.Graphics.DrawString(fila.Cells(3).Value.ToString, point, Brushes.Black, 550, posY)
                e.Graphics.DrawString(fila.Cells(4).Value.ToString, point, Brushes.Black, 625, posY)
                e.Graphics.DrawString(Convert.ToDouble(fila.Cells(5).Value).ToString("0.00"), point, Brushes.Black, 800, posY, mFormatoString)
                posY += 15
                printLine += 1
                Contador += 1
            End While
            ' The total block is drawn only on the page where the last row was printed. With no
            ' rows it appears on the first page.
            If Contador >= dgvDatos.Rows.Count Then
                e.Graphics.DrawString("=========================================================================================================================", point, Brushes.Black, 10, posY)
                posY += 15
                e.Graphics.DrawString("TOTAL", point, Brushes.Black, 600, posY)
                ' The total printed is the text SumarTotales produced when the data was loaded; it
                ' is not recomputed from the rows printed.
                e.Graphics.DrawString(txtTotalCosto.Text, point, Brushes.Black, 800, posY, mFormatoString)
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        ' Resets both counters so the preview starts at the first row.
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintReporte_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintReporte.BeginPrint
        ' The preview's print button runs the document again; this reset makes that pass start at
        ' row 0 instead of after the rows the preview already drew.
        Contador = 0
        printLine = 0
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
