' Lists estimates (estimado rows joined to their client's trade name) dated within the range
' picked on the form, shows them in a grid, and passes the chosen estimate's Id to the invoice
' form. Loading the form and pressing Buscar both run the same query, after which the grid's
' headers, widths and formats are set by column position. Choosing a row with Aceptar or Enter
' forwards the Id only when NombreForm equals "Factura"; in every case the form then closes.
Imports MySql.Data.MySqlClient

Public Class frmListaEstimados

    Private dv As New DataView

    Public Property IdEstimadoSeleccionado As Integer

    Private Declare Function GetSystemMenu Lib "User32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "User32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    Private Sub frmListaEstimados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lHwnd As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so the Close item (SC_CLOSE, &HF060) of the system menu is removed by
        ' command id, not by position.
        Dim i As Integer = RemoveMenu(lHwnd, &HF060, 0)
        CargarEstimados()

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        CargarEstimados()
    End Sub

    Private Sub CargarEstimados()
        ' The start bound gets 00:00:00 and the end bound 23:59:59, so the inclusive BETWEEN
        ' covers whole days: picking the same day in both pickers returns everything from midnight
        ' through that day's last second.
        Dim criterioDesde As String = dtpDesde.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim cruterioHasta As String = dtpHasta.Value.ToString("yyyy-MM-dd 23:59:59")

        ConexionDB.Conectar()
        Dim sql As String = ""
        Try
            sql = "SELECT estimado.Id, Clientes.NombreComercial, estimado.MedioPago, estimado.Fecha, estimado.Condicion, estimado.Total FROM Clientes INNER JOIN estimado ON Clientes.Id = estimado.IdCliente WHERE estimado.Fecha Between @desde And @hasta"

            Dim sqlDat As New MySqlDataAdapter(sql, ConexionDB.Conexion)
            ' Both bounds are bound as parameters, passed as strings in MySQL's datetime text form
            ' rather than as DateTime values.
            sqlDat.SelectCommand.Parameters.AddWithValue("@desde", criterioDesde)
            sqlDat.SelectCommand.Parameters.AddWithValue("@hasta", cruterioHasta)
            Dim dt As New DataTable
            sqlDat.Fill(dt)
            dvgDatos.DataSource = dt
            ' The DataTable is already filled, so the grid does not need the connection; the Catch
            ' also disconnects, so a failure after Conectar does not leave it open.
            ConexionDB.Desconectar()
            lblCount.Text = dvgDatos.RowCount
            FormatoGrilla()

        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Columns are addressed by index, so this depends on the SELECT's column order (Id,
    ''' NombreComercial, MedioPago, Fecha, Condicion, Total); reordering the query would mislabel
    ''' and misformat them.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Tipo"
            .Columns(3).HeaderText = "Fecha"
            .Columns(4).HeaderText = "Estado"
            .Columns(5).HeaderText = "Total"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Groups thousands and keeps two decimals, e.g. 1234.5 shows as 1,234.50 under a
            ' culture that uses those separators.
            .Columns(5).DefaultCellStyle.Format = "0,0.00"
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(0).Width = 110
            .Columns(1).Width = 350
            .Columns(2).Width = 120
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 120
        End With
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If dvgDatos.RowCount > 0 Then
            If NombreForm = "Factura" Then
                ' The Id cell is read by name, converted to an integer and back to text, e.g. a
                ' value of 42 is passed as "42".
                Dim IdEstimado As String = CStr(Convert.ToInt32(dvgDatos.CurrentRow.Cells("Id").Value))
                frmFactura.CargarEstimado(IdEstimado)
                Me.Close()
            End If
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    ''' <summary>
    ''' Enter in the grid acts like Aceptar on the current row.
    ''' </summary>
    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        ' Mirrors btnAceptar_Click, so any change to the selection logic must be made in both
        ' handlers.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If dvgDatos.RowCount > 0 Then
            If NombreForm = "Factura" Then
                Dim IdEstimado As String = CStr(Convert.ToInt32(dvgDatos.CurrentRow.Cells("Id").Value))
                frmFactura.CargarEstimado(IdEstimado)
                Me.Close()
            End If
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
