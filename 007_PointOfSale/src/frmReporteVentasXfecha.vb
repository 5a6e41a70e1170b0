' Lets the user choose a date range and whether to list tickets (Tiquete) or invoices (Factura),
' loads the matching sales with client names from MySQL into a grid, and totals them into a text
' box. It can also print the grid as a paged report with a company header. A search runs
' CargarDatos, then FormatoGrilla, then SumarTotales, and printing reads the grid rows and the
' total text box, so the report shows the last search. printLine and Contador persist across
' PrintPage calls and are reset before each preview or print run.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class frmReporteVentasXfecha
    ''' <summary>
    ''' Bound to the grid as its DataSource; each successful search swaps in a new table.
    ''' </summary>
    Private dv As New DataView
    Private Factura, Tiquete As DataTable
    ''' <summary>
    ''' Counts rows printed in the current run; the totals block is drawn only once it reaches the
    ''' grid's row count.
    ''' </summary>
    Private Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print, kept between PrintPage calls so a new page resumes
    ''' where the previous page stopped.
    ''' </summary>
    Private printLine As Integer = 0
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Removes the title-bar Close command on load, so the form is closed through btnSalir; the
    ''' RemoveMenu result in nCnt is not used.
    ''' </summary>
    Private Sub frmReporteVentasXfecha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim nCnt As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        nCnt = RemoveMenu(hMenu, &HF060, 0)
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Call CargarDatos()
    End Sub
    ''' <summary>
    ''' Start is midnight of the start date and end is 23:59:59 of the final date, so with both
    ''' pickers on the same day the search covers that whole day.
    ''' </summary>
    Private Sub CargarDatos()
        Dim fecha1, fecha2, Consulta As String
        fecha1 = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        fecha2 = datFinal.Value.ToString("yyy-MM-dd 23:59:59")
        Consulta = ""

        Try
            Conectar()
            ' When RadioButton1 is not checked, the Factura query runs. Both queries return the
            ' same six columns in the same order, so the index-based formatting, totals and
            ' printing work for either.
            If RadioButton1.Checked = True Then
                ' The inner join drops any sale whose IdCliente has no matching Clientes row;
                ' BETWEEN includes both bounds.
                Consulta = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, Tiquete.MedioPago, Tiquete.Condicion, Tiquete.Total
                                            FROM Clientes INNER JOIN Tiquete ON Clientes.Id = Tiquete.IdCliente
                                            WHERE Tiquete.Fecha Between @fecha1 And @fecha2"
            Else
                RadioButton2.Checked = True
                Consulta = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, Factura.MedioPago, Factura.Condicion, Factura.Total
                                            FROM Clientes INNER JOIN Factura ON Clientes.Id = Factura.IdCliente
                                            WHERE Factura.Fecha Between @fecha1 And @fecha2"
            End If

            Dim da As MySqlDataAdapter
            da = New MySqlDataAdapter(Consulta, Conexion)
            ' The bounds are bound as parameters rather than concatenated into the SQL text.
            da.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
            da.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
            Dim ds As New DataSet
            da.Fill(ds)

            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            Desconectar()
            ' Runs after binding because the grid's columns exist only once DataSource is set.
            Call FormatoGrilla()
        Catch ex As Exception
            ' Query errors are shown; the grid keeps whatever it showed before.
            Desconectar()
            MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs even after an error, so the total always matches whatever rows the grid currently
        ' shows.
        Call SumarTotales()
    End Sub
    ''' <summary>
    ''' Headers and widths go by position and assume the six-column order of the queries; "Fecha" is
    ''' looked up by the column name the query returns.
    ''' </summary>
    Private Sub FormatoGrilla()
        'FormatearGrillas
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
    ''' <summary>
    ''' Adds column 5 of every grid row. With "###,##0.00", a sum of 1234.5 is shown as "1,234.50".
    ''' </summary>
    Private Sub SumarTotales()
        Dim suma As Double
        For Each reg As DataGridViewRow In dgvDatos.Rows
            suma += Convert.ToDouble(reg.Cells(5).Value)
        Next
        txtTotalCosto.Text = suma.ToString("###,##0.00")
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Raised once per page. The header is redrawn on every page at fixed coordinates, and rows
    ''' continue from printLine.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try

            Dim mFormatoString As New StringFormat()
            mFormatoString.Alignment = StringAlignment.Far

            'Formato Centrado
            Dim mFormatoCentrado As New StringFormat()
            mFormatoCentrado.Alignment = StringAlignment.Center

            'Formato para relacionar texto a la izquierda
            Dim mFormatoPegadoIzquierda As New StringFormat()
            mFormatoPegadoIzquierda.Alignment = StringAlignment.Near 'cerca al margen izquierdo

            'encabezado

            Dim point As Font
            point = New Font("Arial", 15, FontStyle.Bold)

            point = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, point, Brushes.Black, 0, 85)


            point = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, point, Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, point, Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, point, Brushes.Black, 0, 135)

            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, point, Brushes.Black, 0, 150)

            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, point, Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, point, Brushes.Black, 0, 180)

            point = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", point, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", point, Brushes.Black, 0, 215)
            Dim mFecha As String = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", point, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(mFecha, 1, 10), point, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", point, Brushes.Black, 0, 230)
            e.Graphics.DrawString("ID", point, Brushes.Black, 0, 245)
            e.Graphics.DrawString("CLIENTE", point, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", point, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.PAGO", point, Brushes.Black, 550, 245)
            e.Graphics.DrawString("CONDICION", point, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", point, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", point, Brushes.Black, 10, 260)
            Variables.Y = 50
            Variables.Z = 275 'VARIABLE QUE SIRVE PARA EL ULTIMO PUNTO
            Variables.p = 100
            Variables.X = 300
            ' len moves with Variables.Z but starts 70 units lower and is the only value tested
            ' against the margin. With MarginBounds.Bottom at 1000, the loop breaks once len
            ' exceeds 985, so 43 rows fit on a page (len 345 to 975).
            Dim len As Integer = 345
            While printLine < dgvDatos.Rows.Count
                'ESTO HACE QUE NO SE PASE DE LA HOJA, ES PARA CAMBIAR DE PAGINA EN CASO DE QUE CAMBIE LA LONGITUD DEL STRING
                If len + 15 > e.MarginBounds.Bottom Then
                    ' Makes PrintDocument raise PrintPage again for another page; printLine keeps
                    ' its value, so that page starts at the first undrawn row.
                    e.HasMorePages = True
                    Exit While
                End If

                'CADA 1 Y 2 LINEAS DEL DATAGRID SE PASAN A VARIABLES LA COLUMNA
                Dim cod As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim nom As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                ' The cell text is converted to Date, and on the next lines to Double, by implicit
                ' conversion using the current culture.
                Dim fecha As Date = dgvDatos.Rows(printLine).Cells(2).Value.ToString
                Dim pago As String = dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim cond As String = dgvDatos.Rows(printLine).Cells(4).Value.ToString
                Dim total As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString


                '=========================================================================================================================
                '-------------------------------------------------------------------------------------------------------------------------
                e.Graphics.DrawString(cod, point, Brushes.Black, 0, Variables.Z)
                e.Graphics.DrawString(nom, point, Brushes.Black, 100, Variables.Z)
                e.Graphics.DrawString(Format(fecha, "dd/MM/yyyy"), point, Brushes.Black, 450, Variables.Z)
                e.Graphics.DrawString(pago, point, Brushes.Black, 550, Variables.Z)
                e.Graphics.DrawString(cond, point, Brushes.Black, 625, Variables.Z)
                ' mFormatoString has Far alignment, so each amount's right edge sits at x=800,
                ' giving a right-aligned column.
                e.Graphics.DrawString(total, point, Brushes.Black, 800, Variables.Z, mFormatoString)

                Variables.Z += 15
                len += 15

                printLine += 1
                Contador += 1

            End While

            'ESTO SE EJECUTA AL FINAL DEL REPORTE VA A MANDAR EL TOTAL

            If Contador >= dgvDatos.Rows.Count Then

                Variables.Y = 10
                e.Graphics.DrawString("=========================================================================================================================", point, Brushes.Black, Variables.Y, Variables.Z)
                Variables.Z += 15
                e.Graphics.DrawString("TOTAL", point, Brushes.Black, 600, Variables.Z)
                ' Prints the text already formatted by SumarTotales instead of summing the rows
                ' again.
                e.Graphics.DrawString(Format(txtTotalCosto.Text, ""), point, Brushes.Black, 800, Variables.Z, mFormatoString)
                Variables.Z += 15
                e.Graphics.DrawString("==========================================================================================================================", point, Brushes.Black, 10, Variables.Z)
                Variables.Y = 0
                Variables.Z += 15


                '---FIN DE FORMATO DE IMPRESION SIN LOGO----
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR: " + ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Resets both counters so the preview always starts at the first row, then shows the document
    ''' maximized.
    ''' </summary>
    Public Sub PrintPreview()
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
    ''' Resets the counters at the start of every print job, including one started from the preview
    ''' window after the preview pages were rendered.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
End Class
