' Plots total purchase amounts from the compra table as a column chart for the date range chosen
' in the two date pickers, grouped by day, week or month. The filter button and the grouping combo
' box both open the shared ConexionDB connection, pick one of the three loader methods from the
' selected grouping text, and disconnect afterwards. Each loader runs one grouped SUM query on
' that open connection and rebuilds the single "Compras" series from the rows. The loaders must
' therefore be called only between Conectar and Desconectar.
Imports System.Windows.Forms.DataVisualization.Charting
Imports MySql.Data.MySqlClient
Imports PointOfSale.ConexionDB

Public Class frmGraficoComprasXfecha
    Private Sub frmGraficoComprasXfecha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 1. Inicializar ComboBox con opciones
        cmbAgruparPor.Items.AddRange(New String() {"Día", "Semana", "Mes"})
        ' Setting the index raises SelectedIndexChanged, so the chart is first loaded with
        ' whatever the pickers hold before the defaults below are assigned. The PerformClick
        ' afterwards reloads it with those defaults.
        cmbAgruparPor.SelectedIndex = 0

        ' 2. Establecer fechas por defecto (ej. últimos 7 días)
        dtpDesde.Value = DateTime.Today.AddDays(-7)
        dtpHasta.Value = DateTime.Today

        ' 3. Simular clic para cargar el gráfico automáticamente
        btnFiltrar.PerformClick()
    End Sub

    ''' <summary>
    ''' If Conectar returns False, nothing is queried and the chart keeps its previous points.
    ''' </summary>
    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        If ConexionDB.Conectar() Then
            Dim fechaDesde As DateTime = dtpDesde.Value
            Dim fechaHasta As DateTime = dtpHasta.Value
            Dim agruparPor As String = cmbAgruparPor.SelectedItem.ToString()

            Select Case agruparPor
                Case "Día"
                    CargarGraficoComprasPorDia(fechaDesde, fechaHasta)
                Case "Semana"
                    CargarGraficoComprasPorSemana(fechaDesde, fechaHasta)
                Case "Mes"
                    CargarGraficoComprasPorMes(fechaDesde, fechaHasta)
                ' Any unexpected grouping text falls back to the daily chart.
                Case Else
                    CargarGraficoComprasPorDia(fechaDesde, fechaHasta)
            End Select

            ConexionDB.Desconectar()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same dispatch as the filter button, so changing the grouping redraws the chart
    ''' immediately with the current dates.
    ''' </summary>
    Private Sub cmbAgruparPor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAgruparPor.SelectedIndexChanged
        If ConexionDB.Conectar() Then
            Dim fechaDesde As DateTime = dtpDesde.Value
            Dim fechaHasta As DateTime = dtpHasta.Value
            Dim agruparPor As String = cmbAgruparPor.SelectedItem.ToString()

            Select Case agruparPor
                Case "Día"
                    CargarGraficoComprasPorDia(fechaDesde, fechaHasta)
                Case "Semana"
                    CargarGraficoComprasPorSemana(fechaDesde, fechaHasta)
                Case "Mes"
                    CargarGraficoComprasPorMes(fechaDesde, fechaHasta)
                Case Else
                    CargarGraficoComprasPorDia(fechaDesde, fechaHasta)
            End Select

            ConexionDB.Desconectar()
        End If
    End Sub
    ''' <summary>
    ''' Produces one column per calendar day that has purchases. Days with none get no point, so
    ''' there is no zero bar and the category axis skips them.
    ''' </summary>
    Private Sub CargarGraficoComprasPorDia(fechaDesde As Date, fechaHasta As Date)
        Try
            Dim query As String = "
                                    SELECT DATE(Fecha) AS FechaAgrupada, SUM(Total) AS TotalCompras
                                    FROM compra
                                    WHERE Fecha BETWEEN @desde AND @hasta
                                    GROUP BY FechaAgrupada
                                    ORDER BY FechaAgrupada;"

            Dim cmd As New MySqlCommand(query, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            ' Widens the end date to its last second so BETWEEN includes the whole final day. For
            ' example, the 10th becomes 10th 23:59:59, while the start stays at 00:00:00.
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))
            Dim reader As MySqlDataReader = cmd.ExecuteReader()

            ' Recreating the series on each load stops points from earlier filters from piling up.
            ChartCompras.Series.Clear()
            ChartCompras.Series.Add("Compras")
            ChartCompras.Series("Compras").ChartType = DataVisualization.Charting.SeriesChartType.Column

            ' Points are added as text categories in the query's ORDER BY sequence, so the query's
            ' ordering decides the left-to-right order on the axis.
            While reader.Read()
                Dim fecha As DateTime = Convert.ToDateTime(reader("FechaAgrupada"))
                Dim total As Double = reader.GetDouble("TotalCompras")
                ' The date is turned into a label string here; the chronological order itself
                ' comes from sorting FechaAgrupada in SQL.
                ChartCompras.Series("Compras").Points.AddXY(fecha.ToString("dd-MM-yyyy"), total)
            End While

            reader.Close()

        Catch ex As Exception
            MessageBox.Show("Error al cargar compras por día: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Groups by the year and week number that YEARWEEK reports. Each bar is labelled like
    ''' "yyyy-Www", and weeks without purchases are left out.
    ''' </summary>
    Private Sub CargarGraficoComprasPorSemana(fechaDesde As Date, fechaHasta As Date)
        Try
            ' YEARWEEK keeps week numbers two digits wide so the text ORDER BY stays chronological,
            ' e.g. "-W05" sorts before "-W12".
            Dim query As String = "
                                    SELECT CONCAT(LEFT(YEARWEEK(Fecha), 4), '-W', RIGHT(YEARWEEK(Fecha), 2)) AS Semana, SUM(Total) AS TotalCompras
                                    FROM compra
                                    WHERE Fecha BETWEEN @desde AND @hasta
                                    GROUP BY Semana
                                    ORDER BY Semana;"

            Dim cmd As New MySqlCommand(query, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))
            Dim reader As MySqlDataReader = cmd.ExecuteReader()

            ChartCompras.Series.Clear()
            ChartCompras.Series.Add("Compras")
            ChartCompras.Series("Compras").ChartType = DataVisualization.Charting.SeriesChartType.Column

            While reader.Read()
                Dim semana As String = reader("Semana").ToString()
                Dim total As Double = reader.GetDouble("TotalCompras")
                ChartCompras.Series("Compras").Points.AddXY(semana, total)
            End While

            reader.Close()

        Catch ex As Exception
            MessageBox.Show("Error al cargar compras por semana: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Groups by calendar month. Any day inside the range counts, so a range that starts mid-month
    ''' yields a partial first and last month.
    ''' </summary>
    Private Sub CargarGraficoComprasPorMes(fechaDesde As Date, fechaHasta As Date)
        Try
            ' The zero-padded '%m' keeps the text ORDER BY chronological, e.g. "-09" sorts before
            ' "-10".
            Dim query As String = "
                                    SELECT DATE_FORMAT(Fecha, '%Y-%m') AS Mes, SUM(Total) AS TotalCompras
                                    FROM compra
                                    WHERE Fecha BETWEEN @desde AND @hasta
                                    GROUP BY Mes
                                    ORDER BY Mes;"

            Dim cmd As New MySqlCommand(query, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@desde", fechaDesde.Date)
            cmd.Parameters.AddWithValue("@hasta", fechaHasta.Date.AddDays(1).AddSeconds(-1))
            Dim reader As MySqlDataReader = cmd.ExecuteReader()

            ChartCompras.Series.Clear()
            ChartCompras.Series.Add("Compras")
            ChartCompras.Series("Compras").ChartType = DataVisualization.Charting.SeriesChartType.Column

            While reader.Read()
                Dim mes As String = reader("Mes").ToString()
                Dim total As Double = reader.GetDouble("TotalCompras")
                ChartCompras.Series("Compras").Points.AddXY(mes, total)
            End While

            reader.Close()

        Catch ex As Exception
            MessageBox.Show("Error al cargar compras por mes: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes only this chart form. No connection is left open here, because each load disconnects
    ''' when it finishes.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
