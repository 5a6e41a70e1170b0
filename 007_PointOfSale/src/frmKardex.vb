Imports MySql.Data.MySqlClient

''' <summary>
''' Shows the stock movements of one product between two dates, with entries and exits in separate
''' columns.
''' </summary>
Public Class frmKardex
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmKardex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' Takes one entry off the form's system menu.
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' The movements of the current month are shown by default.
        datInicio.Value = New Date(Now.Year, Now.Month, 1)
        ' Only the date part counts, because CargarDatos stretches it to 23:59:59.
        datFinal.Value = Now
    End Sub

    ''' <summary>
    ''' Loads the product whose code is in txtCodigo, then its movements between the two dates.
    ''' </summary>
    Public Sub CargarProducto()
        ' PasaCodigo is set before CargarDatosProducto runs, and Respuesta is read after it. When
        ' Respuesta is False the labels are cleared and the grid keeps its previous rows.
        PasaCodigo = txtCodigo.Text.Trim
        CargarDatosProducto()
        If Respuesta = False Then
            lblDetalle.Text = ""
            lblExistencia.Text = ""
            Exit Sub
        End If
        lblDetalle.Text = Producto.Detalle
        lblExistencia.Text = Producto.Existencia.ToString("0.00")
        ' Movements are loaded only once the product is found, so CargarDatos always has
        ' Producto.Codigo to filter on.
        CargarDatos()
    End Sub

    Private Sub CargarDatos()
        ' Both ends are widened to whole days for the inclusive BETWEEN: 1 to 15 March runs from
        ' 00:00:00 on the 1st to 23:59:59 on the 15th.
        Dim fecha1 As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fecha2 As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Try
            Conectar()
            ' IdTransaccion 1 is an entry (purchase, credit note, positive adjustment) and 2 an exit
            ' (invoice, ticket, negative adjustment), as the sale and purchase forms write them.
            Dim Consulta As String = "SELECT Fecha, Doc, IdFactura, IF(IdTransaccion=1, Cantidad, 0) AS Entrada, IF(IdTransaccion=2, Cantidad, 0) AS Salida, Costo, Venta, Total, Nota
                                      FROM kardex WHERE IdProducto = @IdProducto AND Fecha BETWEEN @fecha1 AND @fecha2 ORDER BY Fecha, Id"
            Dim da As New MySqlDataAdapter(Consulta, Conexion)
            ' Filters on the code of the loaded Producto, not on the raw text of txtCodigo.
            da.SelectCommand.Parameters.AddWithValue("@IdProducto", Producto.Codigo)
            da.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
            da.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
            Dim dt As New DataTable
            da.Fill(dt)
            ' An empty result still brings the nine columns from the query, so FormatoGrilla can
            ' index them.
            dgvDatos.DataSource = dt
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            ' Desconectar runs in Finally, on success or error.
            Desconectar()
        End Try
    End Sub

    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Indexes follow the SELECT order.
            .Columns(0).HeaderText = "Fecha"
            .Columns(1).HeaderText = "Documento"
            .Columns(2).HeaderText = "Numero"
            .Columns(3).HeaderText = "Entrada"
            .Columns(4).HeaderText = "Salida"
            .Columns(5).HeaderText = "Costo"
            .Columns(6).HeaderText = "Venta"
            .Columns(7).HeaderText = "Total"
            .Columns(8).HeaderText = "Nota"
            .Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
            ' Columns 3 to 7 are Entrada, Salida, Costo, Venta and Total, all numeric.
            For i As Integer = 3 To 7
                .Columns(i).DefaultCellStyle.Format = "0.00"
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(i).Width = 80
            Next
            .Columns(0).Width = 120
            .Columns(1).Width = 100
            .Columns(2).Width = 70
            .Columns(8).Width = 200
        End With
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            CargarProducto()
        End If
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' The empty check is only on this button; Enter in txtCodigo calls CargarProducto
        ' directly.
        If txtCodigo.Text.Trim = "" Then
            MessageBox.Show("No hay un producto seleccionado...")
            Exit Sub
        End If
        CargarProducto()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
