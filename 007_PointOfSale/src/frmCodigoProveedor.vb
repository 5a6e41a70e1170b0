Imports MySql.Data.MySqlClient

''' <summary>
''' Edits the codigoproveedor rows of one warehouse product: lblCodigoAlmacen holds the product code
''' and lblCodigoProveedor the chosen supplier, and every query and save reads those labels rather
''' than Producto or Proveedor.
''' </summary>
Public Class frmCodigoProveedor
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' frmRegistroProductos sets PasaCodigo to the product code before Show. It is kept here at Load,
    ''' because picking a supplier afterwards reuses PasaCodigo for the supplier Id.
    ''' </summary>
    Private Sub frmCodigoProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removes one entry from this window's system menu by its command code.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        CargarDatosProducto()
        lblCodigoAlmacen.Text = Producto.Codigo
        lblDetalle.Text = Producto.Detalle
        ' CargarDatos filters on lblCodigoAlmacen, so it must run after that label is filled.
        CargarDatos()
    End Sub

    ''' <summary>
    ''' Called by frmListaProveedores (NombreForm "CodigoProveedor") with the supplier Id in PasaCodigo.
    ''' </summary>
    Public Sub CargarProveedor()
        CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
        ' Focus goes to the supplier-code box so the code can be typed as soon as the supplier is
        ' chosen.
        txtCodigoProveedor.Focus()
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "CodigoProveedor"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub

    ''' <summary>
    ''' Lists the product's codes at each supplier (the rows frmCompraXml reads to match XML lines).
    ''' </summary>
    Private Sub CargarDatos()
        Try
            Conectar()
            ' The LEFT JOIN keeps a code row even when its supplier row is gone, showing an empty
            ' name.
            Dim da As New MySqlDataAdapter("SELECT codigoproveedor.Id, codigoproveedor.IdProveedor, proveedores.NombreComercial, codigoproveedor.CodigoProveedor
                                            FROM codigoproveedor LEFT JOIN proveedores ON proveedores.Id = codigoproveedor.IdProveedor
                                            WHERE codigoproveedor.CodigoAlmacen = @CodigoAlmacen ORDER BY codigoproveedor.Id", Conexion)
            da.SelectCommand.Parameters.AddWithValue("@CodigoAlmacen", lblCodigoAlmacen.Text)
            Dim dt As New DataTable
            da.Fill(dt)
            dvgDatos.DataSource = dt
            ' The grid takes its columns from the DataTable, so formatting must follow the
            ' binding; the hidden column 0 is the row Id that btnBorrar_Click deletes by.
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Proveedor"
            .Columns(2).HeaderText = "Nombre"
            .Columns(3).HeaderText = "Codigo Proveedor"
            .Columns(1).Width = 90
            .Columns(2).Width = 370
            .Columns(3).Width = 200
        End With
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Checks run in the order product, supplier, code, and the first one missing stops the
        ' save.
        If lblCodigoAlmacen.Text = "" Then
            MessageBox.Show("No hay un producto seleccionado...")
            Exit Sub
        End If
        If lblCodigoProveedor.Text = "" Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtCodigoProveedor.Text.Trim = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Conectar()
        ' One code per product and supplier: a second save for the same supplier replaces the code.
        Dim dr As MySqlDataReader = buscar("codigoproveedor", "Id", "where IdProveedor = ? and CodigoAlmacen = ?", lblCodigoProveedor.Text, lblCodigoAlmacen.Text)
        Dim existe As Boolean = hayDatos(dr)
        ' The reader is closed before the UPDATE or INSERT, since a MySqlConnection allows only
        ' one open reader at a time.
        If dr IsNot Nothing Then dr.Close()
        If existe Then
            ' Values follow the placeholders: the new code for the SET column first, then supplier
            ' and product for the two ? in the where text.
            actualizar("codigoproveedor", "CodigoProveedor", "where IdProveedor = ? and CodigoAlmacen = ?", New Object() {txtCodigoProveedor.Text.Trim, lblCodigoProveedor.Text, lblCodigoAlmacen.Text})
        Else
            ' Values are in the same order as the column list: supplier, supplier code, warehouse
            ' code.
            agregar("codigoproveedor", "IdProveedor,CodigoProveedor,CodigoAlmacen", New Object() {lblCodigoProveedor.Text, txtCodigoProveedor.Text.Trim, lblCodigoAlmacen.Text})
        End If
        Desconectar()
        ' The box is emptied and the list reloaded so the new or replaced code shows at once.
        txtCodigoProveedor.Clear()
        CargarDatos()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' Both a row count and a current row are needed, since a grid can have rows with none
        ' selected.
        If dvgDatos.RowCount = 0 OrElse dvgDatos.CurrentRow Is Nothing Then
            MessageBox.Show("No hay datos para procesar....")
            Exit Sub
        End If
        Conectar()
        ' Deletes by the row Id in hidden column 0, so only the selected supplier code is removed.
        Eliminar("codigoproveedor", "where Id = ?", New Object() {dvgDatos.CurrentRow.Cells(0).Value})
        Desconectar()
        CargarDatos()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
