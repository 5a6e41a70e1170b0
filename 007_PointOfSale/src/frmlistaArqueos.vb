Imports MySql.Data.MySqlClient

Public Class frmlistaArqueos
    ''' <summary>
    ''' This is the same user32 pair as in frmUploadEstimados: Load removes SC_CLOSE (&amp;HF060, by
    ''' command) from the system menu, which disables the title-bar close box.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmlistaArqueos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' The default range runs from the first day of the current month to now.
        datInicio.Value = New Date(Now.Year, Now.Month, 1)
        datFinal.Value = Now
        CargarDatos()
    End Sub

    ''' <summary>
    ''' The cash counts opened between the two dates, with their till, cashier and totals.
    ''' </summary>
    Private Sub CargarDatos()
        ' The fixed times widen the range to whole days, so a count opened later today than
        ' datFinal's time is still listed. Only FechaInicio is filtered, so a count opened in
        ' range but closed after it still shows.
        Dim fecha1 As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fecha2 As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Try
            Conectar()
            ' The LEFT JOINs keep counts whose till or cashier is missing, with a null name. Rows
            ' come newest first by Id. FormatoGrilla relies on these ten columns in this order.
            Dim da As New MySqlDataAdapter("SELECT arqueocajas.Id, terminales.Nombre AS Caja, cajeros.Nombre AS Cajero, arqueocajas.FechaInicio, arqueocajas.EfectivoInicio,
                                                   arqueocajas.FechaCierre, arqueocajas.EfectivoCierre, arqueocajas.VentaContado, arqueocajas.VentaCredito, arqueocajas.EstadoCaja
                                            FROM arqueocajas LEFT JOIN terminales ON terminales.Id = arqueocajas.IdCaja
                                            LEFT JOIN cajeros ON cajeros.Id = arqueocajas.IdCajero
                                            WHERE arqueocajas.FechaInicio BETWEEN @fecha1 AND @fecha2 ORDER BY arqueocajas.Id DESC", Conexion)
            da.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
            da.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
            Dim dt As New DataTable
            da.Fill(dt)
            dgvDatos.DataSource = dt
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Columns are formatted by index, matching the SELECT in CargarDatos.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Arqueo"
            .Columns(1).HeaderText = "Caja"
            .Columns(2).HeaderText = "Cajero"
            .Columns(3).HeaderText = "Apertura"
            .Columns(4).HeaderText = "Efectivo inicio"
            .Columns(5).HeaderText = "Cierre"
            .Columns(6).HeaderText = "Efectivo cierre"
            .Columns(7).HeaderText = "Contado"
            .Columns(8).HeaderText = "Credito"
            .Columns(9).HeaderText = "Estado"
            ' The opening and closing columns show only the day; the time part is hidden.
            .Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(5).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' The four money columns (start cash, closing cash, cash sales, credit sales) use
            ' "0.00" without grouping, so 14014 shows right-aligned as 14014.00.
            For Each i As Integer In {4, 6, 7, 8}
                .Columns(i).DefaultCellStyle.Format = "0.00"
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(i).Width = 95
            Next
            .Columns(0).Width = 60
            .Columns(1).Width = 100
            .Columns(2).Width = 120
            .Columns(3).Width = 85
            .Columns(5).Width = 85
            .Columns(9).Width = 80
        End With
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' This re-runs the query with the dates now in the pickers.
        CargarDatos()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
