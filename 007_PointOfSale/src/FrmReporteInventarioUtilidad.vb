' Shows, per product, the summed quantity, cost, sale and sale-minus-cost for kardex rows of type
' Tiquete or Factura in a chosen date range, and prints that grid as a paged report. cmdBuscar
' turns the two pickers into a whole-day range and calls CargarDiferenciaCostoVenta, which fills
' dgvDatos, styles it through FormataGrilla and writes the summed Diferencia into
' txtTotalDiferencia. Printing reads everything back from dgvDatos and txtTotalDiferencia, so a
' search must run before the preview. The fields printLine and Contador carry print progress
' across PrintPage calls and are reset before each preview and each print run.
Imports MySql.Data.MySqlClient

Public Class frmReporteInventarioUtilidad

    ''' <summary>
    ''' Counts rows printed in the current job; PrintPage compares it with the grid's row count to
    ''' decide when the total block belongs on the page.
    ''' </summary>
    Private Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print; it survives between PrintPage calls so each new page
    ''' resumes where the previous one stopped.
    ''' </summary>
    Private printLine As Integer = 0

    ''' <summary>
    ''' Win32 declarations used on load to strip a command from the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmReporteInventarioUtilidad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer
        Dim X As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' &HF060 is the Win32 SC_CLOSE command, and flag 0 selects it by command id, so the
        ' title-bar close button is disabled and btnSalir is left to close the form.
        X = RemoveMenu(hMenu, &HF060, 0)
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim fechaInicio As Date = Me.datInicio.Value
        Dim fechaFin As Date = Me.datFinal.Value

        ' The formatted strings convert back to Date, moving the start to 00:00:00 and the end to
        ' 23:59:59, so picking the same day in both pickers still covers that whole day in the
        ' BETWEEN.
        fechaInicio = Me.datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        fechaFin = Me.datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        CargarDiferenciaCostoVenta(fechaInicio, fechaFin)

    End Sub

    Public Sub CargarDiferenciaCostoVenta(fechaInicio As Date, fechaFin As Date)
        ' Groups kardex movements per product, keeping only Tiquete and Factura documents; the
        ' inner join drops movements whose IdProducto has no row in productos, and Diferencia is
        ' total sale minus total cost.
        Dim query As String = "SELECT k.IdProducto, p.Detalle, " &
                          "SUM(k.Cantidad) AS Cantidad, " &
                          "SUM(k.Costo) AS TotalCosto, " &
                          "SUM(k.Venta) AS TotalVenta, " &
                          "(SUM(k.Venta) - SUM(k.Costo)) AS Diferencia " &
                          "FROM kardex k " &
                          "JOIN productos p ON k.IdProducto = p.Codigo " &
                          "WHERE k.Doc IN ('Tiquete', 'Factura') " &
                          "AND k.Fecha BETWEEN @FechaInicio AND @FechaFin " &
                          "GROUP BY k.IdProducto, p.Detalle " &
                          "ORDER BY k.IdProducto;"


        ConexionDB.Conectar()

        Dim cmd As New MySqlCommand(query, ConexionDB.Conexion)
        ' The dates go in as bound parameters rather than being joined into the SQL text.
        cmd.Parameters.AddWithValue("@FechaInicio", fechaInicio)
        cmd.Parameters.AddWithValue("@FechaFin", fechaFin)

        Dim adapter As New MySqlDataAdapter(cmd)
        Dim dataTable As New DataTable()

        Try
            ConexionDB.Desconectar()
            adapter.Fill(dataTable)
            'Asigno la consulta que esta en la tabla a la grilla
            dgvDatos.DataSource = dataTable

            ' Must run after DataSource is set, since it addresses the six bound columns by index
            ' and they exist only once the table is attached.
            FormataGrilla()

        Catch ex As MySqlException
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try

        Dim total As Decimal = 0

        ' Sums Diferencia from the grid, skipping the new-row placeholder and any non-numeric
        ' value such as a database null; if the fill threw, the grid still shows its previous data
        ' and the total comes from that.
        For Each fila As DataGridViewRow In dgvDatos.Rows
            If Not fila.IsNewRow Then
                If IsNumeric(fila.Cells("Diferencia").Value) Then
                    total += Convert.ToDecimal(fila.Cells("Diferencia").Value)
                End If
            End If
        Next

        ' For example differences of 12.5 and -2.25 give "10.25"; an empty result gives "0.00".
        Me.txtTotalDiferencia.Text = total.ToString("0.00")

    End Sub
    ''' <summary>
    ''' Column indices follow the SELECT order: 0 IdProducto, 1 Detalle, then the four numeric
    ''' columns 2 to 5, which get two decimals and right alignment.
    ''' </summary>
    Private Sub FormataGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect


            .Columns(0).Width = 125
            .Columns(1).Width = 375
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"


            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With

    End Sub

    Public Sub PrintPreview()

        ' Both counters restart so the preview renders from the first grid row.
        Contador = 0 'Burbuja Para separar lineas 
        printLine = 0 'Contador de Lineas 
        With Me.PrintPreviewDialog1
            .Document = PrintReporte
            .WindowState = FormWindowState.Maximized
            .ShowDialog()
        End With
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        PrintPreview()
    End Sub

    ''' <summary>
    ''' Fires at the start of every print run, so printing from the preview dialog also starts again
    ''' at row 0 instead of after the rows already previewed.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws the company header and column titles on every page, then as many grid rows as fit, and
    ''' the total block only once the last row is out.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try
            Dim sf As New StringFormat() ' Con esto alineo los Numeros 
            ' With Far alignment the x coordinate is the right edge, so the numbers line up ending
            ' at 500, 600, 700 and 800.
            sf.Alignment = StringAlignment.Far

            Dim sffactura As New StringFormat()
            sffactura.Alignment = StringAlignment.Center

            Dim sfIzquierda As New StringFormat()
            sfIzquierda.Alignment = StringAlignment.Near

            Dim FontHead As New Font("Arial", 15, FontStyle.Bold)
            FontHead.Dispose()
            FontHead = New Font("Arial", 14, FontStyle.Bold)

            e.Graphics.DrawString(Empresa.NombreComercial, FontHead, Brushes.Black, 0, 85)

            FontHead.Dispose()
            FontHead = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, FontHead, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, FontHead, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, FontHead, Brushes.Black, 0, 135)


            e.Graphics.DrawString(Empresa.Direccion1, FontHead, Brushes.Black, 0, 150)

            e.Graphics.DrawString(Empresa.Direccion2, FontHead, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, FontHead, Brushes.Black, 0, 180)

            FontHead.Dispose()
            FontHead = New Font("Arial", 8, FontStyle.Regular)

            e.Graphics.DrawString("==========================================================================================================================", FontHead, Brushes.Black, 0, 200)

            e.Graphics.DrawString("REPORTE : ", FontHead, Brushes.Black, 0, 215)


            ' This is the print date, not the searched range.
            Dim milabel As String = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", FontHead, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(milabel, 1, 10), FontHead, Brushes.Black, 735, 215)

            e.Graphics.DrawString("==========================================================================================================================", FontHead, Brushes.Black, 0, 230)

            e.Graphics.DrawString("ID", FontHead, Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", FontHead, Brushes.Black, 100, 245)
            e.Graphics.DrawString("CANTIDAD.", FontHead, Brushes.Black, 450, 245)
            e.Graphics.DrawString("COMPRA", FontHead, Brushes.Black, 550, 245)
            e.Graphics.DrawString("VENTA", FontHead, Brushes.Black, 650, 245)
            e.Graphics.DrawString("UTILIDAD", FontHead, Brushes.Black, 750, 245)

            e.Graphics.DrawString("=========================================================================================================================", FontHead, Brushes.Black, 10, 260)

            Y = 50
            Z = 275
            p = 100
            X = 300
            ' PosLineaActual runs 70 units ahead of the row position; with a margin bottom of
            ' 1000, rows print while it stays at or below 985, i.e. 345 through 975, which is 43
            ' rows per page.
            Dim PosLineaActual As Integer = 345

            While printLine < Me.dgvDatos.Rows.Count
                ' Stopping here without advancing printLine makes the next PrintPage call start
                ' with this same row.
                If PosLineaActual + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If

                Dim ID As String = Me.dgvDatos.Rows(printLine).Cells(0).Value.ToString()
                Dim Detalle As String = Me.dgvDatos.Rows(printLine).Cells(1).Value.ToString()
                ' Cells are read through their string form and converted with CDbl, which follows
                ' the current culture's number format.
                Dim Cantidad As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(2).Value.ToString())
                Dim Costo As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(3).Value.ToString())
                Dim Venta As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(4).Value.ToString())
                Dim Diferencia As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(5).Value.ToString())

                e.Graphics.DrawString(ID, FontHead, Brushes.Black, 0, Z)
                e.Graphics.DrawString(Detalle, FontHead, Brushes.Black, 100, Z)
                e.Graphics.DrawString(Format(Cantidad, "###,##0.00"), FontHead, Brushes.Black, 500, Z, sf)
                e.Graphics.DrawString(Format(Costo, "###,##0.00"), FontHead, Brushes.Black, 600, Z, sf)
                e.Graphics.DrawString(Format(Venta, "###,##0.00"), FontHead, Brushes.Black, 700, Z, sf)
                e.Graphics.DrawString(Format(Diferencia, "###,##0.00"), FontHead, Brushes.Black, 800, Z, sf)

                Z = Z + 15
                PosLineaActual = PosLineaActual + 15
                printLine += 1
                Contador += 1

            End While

            ' Contador reaches the row count only on the page where the last row was drawn, so
            ' earlier pages carry no total.
            If Contador >= Me.dgvDatos.Rows.Count Then

                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", FontHead, Brushes.Black, Y, Z)

                Z = Z + 15

                e.Graphics.DrawString("TOTAL", FontHead, Brushes.Black, 600, Z)
                ' The total text is printed as the search left it, in the "0.00" form without
                ' thousands separators.
                e.Graphics.DrawString(Format(Me.txtTotalDiferencia.Text, ""), FontHead, Brushes.Black, 800, Z, sf)

                Z = Z + 15

                e.Graphics.DrawString("==========================================================================================================================", FontHead, Brushes.Black, 10, Z)

                Y = 0
                Z = Z + 15

            End If

            FontHead.Dispose()
            sf.Dispose()
            sffactura.Dispose()
            sfIzquierda.Dispose()
        Catch ex As Exception
            ' Any drawing or conversion error ends the page with a message box instead of
            ' propagating out of the print job.
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load

    End Sub
End Class
