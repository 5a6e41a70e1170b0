' Lists the purchases made between two chosen dates, each with its supplier name, and prints them
' as a paged report. A search fills the grid from a MySQL query through a shared DataView. It then
' formats the columns and writes the sum of the Total column into a text box. The print code reads
' both the grid rows and that text box, so a search has to run first for the report to have
' content. Printing goes through a preview dialog whose PrintPage handler resumes at a row cursor
' held in fields, and those fields are reset before each render.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class frmReporteComprasXfecha

    ''' <summary>
    ''' View bound to the grid; each search replaces its Table, so the grid shows the latest result.
    ''' </summary>
    Dim dv As New DataView()

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, _
  ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Removing the system menu's Close command also disables the title-bar close button, so the
    ''' form is closed through btnSalir.
    ''' </summary>
    Private Sub frmReporteComprasXfecha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lhMenu As Integer
        Dim lReturn As Integer

        ' Load system menu handle 
        lhMenu = GetSystemMenu(Me.Handle, 0)
        ' Remove "Close" from system menu 
        lReturn = RemoveMenu(lhMenu, &HF060, &H0)

    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click

        Call CargarDatos()

    End Sub

    ''' <summary>
    ''' Columns come back in SELECT order (0 Id through 5 Total), and FormatoGrilla, SumarTotales
    ''' and the print code all address cells by that position, so reordering the SELECT changes what
    ''' each of them reads.
    ''' </summary>
    Private Sub CargarDatos()

        ' Each bound is widened to a full day: the start at midnight and the end at 23:59:59.
        ' BETWEEN includes both bounds, so picking the same day in both pickers returns that whole
        ' day.
        Dim strFechaInicio As String = Me.datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim strFechaFinal As String = Me.datFinal.Value.ToString("yyyy-MM-dd  23:59:59")

        Try
            Call Conectar()

            Dim sSqlCmd01 As String = "SELECT Compra.Id, Proveedores.NombreComercial, Compra.Fecha, Compra.MedioPago, Compra.Condicion, Compra.Total " &
                                            "FROM Proveedores INNER JOIN Compra ON Proveedores.Id = Compra.IdProveedor " &
                                            "WHERE Compra.Fecha Between @FechaInicio And @FechaFinal"

            Dim da As New MySqlDataAdapter(sSqlCmd01, Conexion)
            ' The picker values reach the query as parameters rather than being spliced into the
            ' SQL text.
            da.SelectCommand.Parameters.AddWithValue("@FechaInicio", strFechaInicio)
            da.SelectCommand.Parameters.AddWithValue("@FechaFinal", strFechaFinal)
            Dim ds As New DataSet()

            da.Fill(ds)
            ' The single SELECT fills the first table of the DataSet.
            Me.dv.Table = ds.Tables(0)
            Me.dgvDatos.DataSource = dv

            Call Desconectar()

            ' Formatting and totals run after binding because both read the grid's generated
            ' columns and rows.
            Call FormatoGrilla()
            Call SumarTotales()

        Catch ex As Exception
            ' Any failure closes the connection and is reported to the user, and the grid keeps
            ' showing its previous contents.
            Call Desconectar()
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Sets headers, formats and widths by column position. The grid must already be bound, because
    ''' Columns(0) fails when no columns exist.
    ''' </summary>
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

            ' Looked up by name, which is the column name the query produces for Compra.Fecha.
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
    ''' Adds column 5 of every grid row. Example with en-US culture: totals 1250.5 and 300 give
    ''' 1550.5, shown as "1,550.50". The printed footer reuses this text rather than summing again.
    ''' </summary>
    Private Sub SumarTotales()

        Dim total As Double
        For Each row As DataGridViewRow In dgvDatos.Rows
            total += Convert.ToDouble(row.Cells(5).Value)
        Next

        txtTotalCosto.Text = total.ToString("###,##0.00")

    End Sub


    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click

        Me.Close()

    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        PrintPreview()
    End Sub
    ''' <summary>
    ''' Both cursors are cleared before the dialog renders, so the preview starts from the first
    ''' row.
    ''' </summary>
    Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' BeginPrint fires at the start of every render, including a print sent from the preview
    ''' window. Resetting here makes each render start at row 0 instead of past the end.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    ''' <summary>
    ''' Both fields advance together once per printed row. printLine picks the next grid row to
    ''' draw, and Contador decides when the footer is drawn.
    ''' </summary>
    Dim Contador As Integer = 0
    Dim printLine As Integer = 0
    ''' <summary>
    ''' Draws one page: company header, column headings, then as many rows as fit, starting at
    ''' printLine. When rows remain it sets HasMorePages, so the framework calls this handler again
    ''' for the next page, which redraws the header and continues.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage

        Try



            Dim format As New StringFormat
            format.Alignment = StringAlignment.Far

            Dim format2 As New StringFormat
            format2.Alignment = StringAlignment.Center

            Dim format3 As New StringFormat
            format3.Alignment = StringAlignment.Near

            ' Each font is disposed before the variable is given a new one, so earlier fonts are
            ' released as the page is drawn.
            Dim FontTitulo As Font = New Font("Arial", 15, FontStyle.Bold)

            FontTitulo.Dispose()
            FontTitulo = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, FontTitulo, Brushes.Black, 00.0F, 85)

            FontTitulo.Dispose()
            FontTitulo = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(VariablesClases.Empresa.Representante, FontTitulo, Brushes.Black, 00.0F, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, FontTitulo, Brushes.Black, 00.0F, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, FontTitulo, Brushes.Black, 00.0F, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, FontTitulo, Brushes.Black, 00.0F, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, FontTitulo, Brushes.Black, 00.0F, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, FontTitulo, Brushes.Black, 00.0F, 180)

            'LINEA
            FontTitulo.Dispose()
            FontTitulo = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", FontTitulo, Brushes.Black, 00.0F, 200)

            'REPORTE 
            e.Graphics.DrawString("REPORTE : ", FontTitulo, Brushes.Black, 00.0F, 215)
            ' The header shows today's date, not the searched range.
            Dim FechaActual As String = Microsoft.VisualBasic.Strings.Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", FontTitulo, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(FechaActual, 1, 10), FontTitulo, Brushes.Black, 735, 215)

            ' LINEA
            e.Graphics.DrawString("==========================================================================================================================", FontTitulo, Brushes.Black, 00.0F, 230)

            e.Graphics.DrawString("ID", FontTitulo, Brushes.Black, 00.0F, 245)
            e.Graphics.DrawString("PROVEEDOR", FontTitulo, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", FontTitulo, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.PAGO", FontTitulo, Brushes.Black, 550, 245)
            e.Graphics.DrawString("CONDICION", FontTitulo, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", FontTitulo, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", FontTitulo, Brushes.Black, 10, 260)

            'DETALLE:
            Y = 50
            Z = 275
            p = 100
            X = 300
            ' Z1 tracks the height used so far, starting at 345 and growing by 15 per row.
            Dim Z1 As Integer = 160 + 185

            While (printLine < Me.dgvDatos.Rows.Count)

                ' Example: with MarginBounds.Bottom at 1000, rows print while Z1+15 <= 1000, so Z1
                ' runs from 345 to 975, which is 43 rows. The 44th row triggers HasMorePages and
                ' starts the next page.
                If Z1 + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If


                Dim CodProducto As String = Me.dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim ProveedorProducto As String = Me.dgvDatos.Rows(printLine).Cells(1).Value.ToString
                ' CDate parses the cell's text with the current culture.
                Dim FechaProducto As Date = CDate(Me.dgvDatos.Rows(printLine).Cells(2).Value.ToString)
                Dim MedioPagoProducto As String = Me.dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim IdCondicion As String = Me.dgvDatos.Rows(printLine).Cells(4).Value.ToString
                Dim Total As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(5).Value.ToString)

                e.Graphics.DrawString(CodProducto, FontTitulo, Brushes.Black, 00.0F, Z)
                e.Graphics.DrawString(ProveedorProducto, FontTitulo, Brushes.Black, 100, Z)
                e.Graphics.DrawString(Microsoft.VisualBasic.Strings.Format(FechaProducto, "dd/MM/yyyy"), FontTitulo, Brushes.Black, 450, Z)
                e.Graphics.DrawString(MedioPagoProducto, FontTitulo, Brushes.Black, 550, Z)
                e.Graphics.DrawString(IdCondicion, FontTitulo, Brushes.Black, 625, Z)
                ' The Far alignment makes each amount end at x 800, so the amounts line up on
                ' their right edge.
                e.Graphics.DrawString(Total, FontTitulo, Brushes.Black, 800, Z, format)

                Z += 15
                Z1 += 15
                printLine += 1
                Contador += 1


            End While

            ' This becomes true only after the last row has been drawn, so the total block appears
            ' on the final page alone.
            If Contador >= Me.dgvDatos.Rows.Count Then

                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", FontTitulo, Brushes.Black, Y, Z)
                Z += 15
                e.Graphics.DrawString("TOTAL", FontTitulo, Brushes.Black, 600, Z)
                ' Prints the text from SumarTotales as it is, so the footer matches the on-screen
                ' total from the last search.
                e.Graphics.DrawString(Microsoft.VisualBasic.Strings.Format((Me.txtTotalCosto.Text), ""), FontTitulo, Brushes.Black, 800, Z, format)
                Z += 15
                e.Graphics.DrawString("==========================================================================================================================", FontTitulo, Brushes.Black, 10, Z)

                Y = 00
                Z += 15

            End If

            FontTitulo.Dispose()
            format.Dispose()
            format2.Dispose()
            format3.Dispose()

        Catch ex As Exception
            ' A drawing error is reported to the user, and whatever was drawn before it stays on
            ' the page.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


End Class
