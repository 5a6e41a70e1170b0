' Draws a column chart of combined sales from the factura and tiquete tables over a chosen date
' range, grouped by day, week or month. The filter button and the grouping combo follow the same
' path: open the shared ConexionDB connection, pick one of three loaders from the combo's text,
' then disconnect. Each loader runs a UNION ALL query with the same inclusive date bounds,
' rebuilds the single "Ventas" series and adds one point per group. Loader errors are shown in a
' message box and are not passed back to the handlers.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmGraficoVentasXfecha
    Private Sub frmGraficoVentasXfecha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbAgruparPor.Items.AddRange({"Día", "Semana", "Mes"})
        ' Setting the index from -1 to 0 raises SelectedIndexChanged, so the chart is loaded once
        ' here, before the two date pickers below are set.
        cmbAgruparPor.SelectedIndex = 0
        ' With the end bound stretched to the end of its day, the default range spans eight
        ' calendar days: if today is the 10th, it runs from the 3rd at 00:00 to the 10th at
        ' 23:59:59.
        dtpDesde.Value = DateTime.Today.AddDays(-7)
        dtpHasta.Value = DateTime.Today

        ' Runs the button's handler, so the first chart after loading goes through the same path
        ' as a user click.
        btnFiltrar.PerformClick()
    End Sub

    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        ' When Conectar returns False, nothing is queried and the chart keeps whatever it showed
        ' before.
        If ConexionDB.Conectar Then
            Dim desde As DateTime = dtpDesde.Value
            Dim hasta As DateTime = dtpHasta.Value
            ' These strings must match the combo items exactly, including the accent in "Día". Any
            ' other text falls back to the daily chart.
            Dim agrupacion As String = cmbAgruparPor.SelectedItem.ToString()

            Select Case agrupacion
                Case "Día"
                    CargarGraficoVentasPorDia(desde, hasta)
                Case "Semana"
                    CargarGraficoVentasPorSemana(desde, hasta)
                Case "Mes"
                    CargarGraficoVentasPorMes(desde, hasta)
                Case Else
                    CargarGraficoVentasPorDia(desde, hasta)
            End Select

            ' Reached even when the query fails, because each loader catches its own exceptions.
            ConexionDB.Desconectar()
        End If

    End Sub

    Private Sub cmbAgruparPor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAgruparPor.SelectedIndexChanged
        ' Repeats the button logic, so changing the grouping redraws the chart at once with the
        ' current dates.
        If ConexionDB.Conectar Then
            Dim desde As DateTime = dtpDesde.Value
            Dim hasta As DateTime = dtpHasta.Value
            Dim agrupacion As String = cmbAgruparPor.SelectedItem.ToString()

            Select Case agrupacion
                Case "Día"
                    CargarGraficoVentasPorDia(desde, hasta)
                Case "Semana"
                    CargarGraficoVentasPorSemana(desde, hasta)
                Case "Mes"
                    CargarGraficoVentasPorMes(desde, hasta)
                Case Else
                    CargarGraficoVentasPorDia(desde, hasta)
            End Select
            ConexionDB.Desconectar()
        End If

    End Sub

    Private Sub CargarGraficoVentasPorDia(fechaDesde As DateTime, fechaHasta As DateTime)
        Try
            ' DATE(Fecha) drops the time of day, so every sale on the same date falls into one
            ' group. UNION ALL keeps rows from both tables even when they are identical.
            Dim sql As String = "
            SELECT FechaAgrupada, SUM(Total) AS TotalVentas
            FROM (
                SELECT DATE(Fecha) AS FechaAgrupada, Total FROM factura
                WHERE Fecha BETWEEN @desde AND @hasta
                UNION ALL
                SELECT DATE(Fecha) AS FechaAgrupada, Total FROM tiquete
                WHERE Fecha BETWEEN @desde AND @hasta
            ) AS ventas
            GROUP BY FechaAgrupada
            ORDER BY FechaAgrupada;"

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            ' BETWEEN is inclusive, so the end date is moved to its last second: an end date of
            ' the 10th becomes the 10th at 23:59:59.
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))

            ' The reader is opened before the series is cleared, so a failing query leaves the old
            ' chart in place.
            Dim reader = cmd.ExecuteReader()
            ChartVentas.Series.Clear()
            ChartVentas.Series.Add("Ventas")
            ChartVentas.Series("Ventas").ChartType = DataVisualization.Charting.SeriesChartType.Column

            While reader.Read()
                Dim fecha = Convert.ToDateTime(reader("FechaAgrupada"))
                Dim total = reader.GetDouble("TotalVentas")
                ' X values are added as strings, so points keep the query's date order as category
                ' labels.
                ChartVentas.Series("Ventas").Points.AddXY(fecha.ToString("dd-MM-yyyy"), total)
            End While

            ' Closes the reader so the shared connection is free for later commands.
            reader.Close()
        Catch ex As Exception
            MessageBox.Show("Error al cargar ventas por día: " & ex.Message)
        End Try
    End Sub

    Private Sub CargarGraficoVentasPorSemana(fechaDesde As DateTime, fechaHasta As DateTime)
        Try
            Dim sql As String = "
            SELECT CONCAT(LEFT(YEARWEEK(Fecha), 4), '-W', RIGHT(YEARWEEK(Fecha), 2)) AS Semana, SUM(Total) AS TotalVentas
            FROM (
                SELECT Fecha, Total FROM factura WHERE Fecha BETWEEN @desde AND @hasta
                UNION ALL
                SELECT Fecha, Total FROM tiquete WHERE Fecha BETWEEN @desde AND @hasta
            ) AS ventas
            GROUP BY Semana
            ORDER BY Semana;"

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))

            Dim reader = cmd.ExecuteReader()
            ChartVentas.Series.Clear()
            ChartVentas.Series.Add("Ventas")
            ChartVentas.Series("Ventas").ChartType = DataVisualization.Charting.SeriesChartType.Column

            While reader.Read()
                Dim semana As String = reader("Semana").ToString()
                Dim total As Double = reader.GetDouble("TotalVentas")
                ChartVentas.Series("Ventas").Points.AddXY(semana, total)
            End While

            reader.Close()
        Catch ex As Exception
            MessageBox.Show("Error al cargar ventas por semana: " & ex.Message)
        End Try
    End Sub

    Private Sub CargarGraficoVentasPorMes(fechaDesde As DateTime, fechaHasta As DateTime)
        Try
            Dim sql As String = "
            SELECT DATE_FORMAT(Fecha, '%Y-%m') AS Mes, SUM(Total) AS TotalVentas
            FROM (
                SELECT Fecha, Total FROM factura WHERE Fecha BETWEEN @desde AND @hasta
                UNION ALL
                SELECT Fecha, Total FROM tiquete WHERE Fecha BETWEEN @desde AND @hasta
            ) AS ventas
            GROUP BY Mes
            ORDER BY Mes;"

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))

            Dim reader = cmd.ExecuteReader()
            ChartVentas.Series.Clear()
            ChartVentas.Series.Add("Ventas")
            ChartVentas.Series("Ventas").ChartType = DataVisualization.Charting.SeriesChartType.Column

            While reader.Read()
                Dim mes As String = reader("Mes").ToString()
                Dim total As Double = reader.GetDouble("TotalVentas")
                ChartVentas.Series("Ventas").Points.AddXY(mes, total)
            End While

            reader.Close()
        Catch ex As Exception
            MessageBox.Show("Error al cargar ventas por mes: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closes only this chart window.
        Me.Close()

    End Sub
End Class
