' Product picker form that loads codes, descriptions, stock and first price from the Productos
' table into a DataView bound to the grid. Typing in the filter box narrows the grid by
' description prefix without querying the database again. Pressing Enter on the grid or clicking
' Aceptar copies the selected code into PasaCodigo, calls CargarProducto on the form whose name
' matches NombreForm, and closes. The Close command is removed from the window menu, so the form
' is closed through Salir or a selection.
Imports PointOfSale.ConexionDB
Imports MySql
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class frmListaProductos
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Shared between Load, which sets its table, and the filter handler, which changes RowFilter
    ''' on the same view.
    ''' </summary>
    Dim dv As New DataView
    Private Sub frmListaProductos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer
        Dim x As Integer

        ' Passing False returns the window's own system menu so the removal below changes it.
        hMenu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        x = RemoveMenu(hMenu, &HF060, 0)
        Try

            'Recuperamos los datos
            Conectar()
            ' Column order matters because FormatoGrilla and both selection handlers address
            ' columns by index, and Cells(0) must be Codigo.
            Dim da As New MySqlDataAdapter("Select Codigo,Detalle,Existencia,Precio1 from Productos order by Codigo", Conexion)
            Dim ds As New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dvgDatos.DataSource = dv
            ' Set once at load, so the count does not follow later filtering.
            lblCount.Text = dvgDatos.RowCount
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error" & ex.Message)
        Finally
            ' Runs whether or not Fill fails, so the connection opened by Conectar is always
            ' handed to Desconectar.
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Indexes 0 to 3 assume the four-column query. It is called after DataSource is set because
    ''' the columns exist only then. Any exception is swallowed, so the grid is left usable but
    ''' unformatted.
    ''' </summary>
    Private Sub FormatoGrilla()

        Try
            With dvgDatos
                'con las siguientes propidades mantenemos el color intercalado de las filas
                'De color claro y oscuro
                .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
                'Solo permitimos que se seleccione una fila del DataGridView
                .MultiSelect = False
                'Y para que seleccione toda la fila
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                'asignamos nombres a las columnas del grid
                .Columns(0).HeaderText = "Codigo"
                .Columns(1).HeaderText = "Detalle"
                .Columns(2).HeaderText = "Existencia"
                .Columns(3).HeaderText = "Precio"
                ' Alineamos las dos últimas columnas a la derecha
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' With this format a stock of 12.5 is shown as 12.50.
                .Columns(2).DefaultCellStyle.Format = "0.00"
                .Columns(3).DefaultCellStyle.Format = "0.00"
                ' asignamos el ancho de las columnas
                .Columns(0).Width = 150
                .Columns(1).Width = 470
                .Columns(2).Width = 100
                .Columns(3).Width = 150
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Try
            ' Prefix match on Detalle, so typing Caf gives Detalle LIKE 'Caf%'.
            dv.RowFilter = "Detalle LIKE '" & EscaparFiltro(txtFiltro.Text) & "%'"
        Catch ex As Exception
            MessageBox.Show("Error" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Wraps [, ], * and % in brackets so the DataView filter treats them literally, and doubles
    ''' single quotes so the string literal stays closed. For example, 2*4 'x' becomes 2[*]4 ''x''.
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In texto
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                sb.Append("[").Append(ch).Append("]")
            ElseIf ch = "'"c Then
                sb.Append("''")
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid's own Enter handling, which would move to the next row before
            ' CurrentRow is read.
            e.SuppressKeyPress = True
            ' Guards CurrentRow, which has nothing to read when the filtered view is empty.
            If dvgDatos.RowCount > 0 Then
                PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
                ' Only the form matching NombreForm is notified. An unmatched name still closes
                ' the picker without loading anything.
                If NombreForm = "Factura" Then frmFactura.CargarProducto()
                If NombreForm = "Productos" Then frmRegistroProductos.CargarProducto()
                If NombreForm = "CompraManual" Then frmCompraManual.CargarProducto()
                If NombreForm = "Restaurante" Then frmRestaurante.CargarProducto()
                If NombreForm = "GestionTactil" Then frmGestionTactil.CargarProducto()
                If NombreForm = "Estimado" Then frmEstimado.CargarProducto()
                If NombreForm = "AjusteInventario" Then frmAjusteInventario.CargarProducto()
                Me.Close()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same selection logic as the Enter key in the grid.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If dvgDatos.RowCount > 0 Then
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            If NombreForm = "Factura" Then frmFactura.CargarProducto()
            If NombreForm = "Productos" Then frmRegistroProductos.CargarProducto()
            If NombreForm = "CompraManual" Then frmCompraManual.CargarProducto()
            If NombreForm = "Restaurante" Then frmRestaurante.CargarProducto()
            If NombreForm = "GestionTactil" Then frmGestionTactil.CargarProducto()
            If NombreForm = "Estimado" Then frmEstimado.CargarProducto()
            If NombreForm = "AjusteInventario" Then frmAjusteInventario.CargarProducto()
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Enter in the filter box moves focus to the grid, so a second Enter selects through
        ' dvgDatos_KeyDown. Setting Handled drops the keystroke from the text box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True

            If dvgDatos.RowCount > 0 Then
                dvgDatos.Focus()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub
End Class
