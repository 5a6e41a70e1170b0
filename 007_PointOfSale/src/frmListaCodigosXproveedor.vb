' Shows, for one supplier, each product's store code and description next to that supplier's own
' code for it. A supplier is picked through the supplier list form, opened as an MDI child.
' CargarProveedor then copies the shared Proveedor values into the name box and code label.
' Filtering needs that label filled, queries by the shared PasaCodigo value, binds the result and
' formats the grid.
Imports MySql.Data.MySqlClient
Public Class frmListaCodigosXproveedor

    ''' <summary>
    ''' One view lives as long as the form, and each filter run gives it a new table.
    ''' </summary>
    Dim dv As New DataView

    Private Sub frmListaCodigosXproveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Sub CargarProveedor()

        ' This fills the shared Proveedor object, whose fields are read just below.
        ConsultasSQL.CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "frmListaCodigosXproveedor"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()

    End Sub

    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click

        CargarDatos()

    End Sub

    Sub CargarDatos()

        ' An empty label means no supplier has been loaded yet, so nothing is queried.
        If lblCodigoProveedor.Text = "" Then

            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
        Else
            ConexionDB.Conectar()
            Try
                ' A row appears only when a supplier code entry's store code equals the product's
                ' code and both belong to this supplier.
                Dim sql As String = "SELECT productos.Codigo, productos.Detalle, codigoproveedor.CodigoProveedor FROM codigoproveedor INNER JOIN proveedores ON proveedores.Id = codigoproveedor.IdProveedor INNER JOIN productos ON productos.IdProveedor = proveedores.Id WHERE proveedores.Id = @PasaCodigo AND codigoproveedor.CodigoAlmacen = productos.Codigo ORDER BY productos.Codigo"
                Dim da As New MySqlDataAdapter(sql, Conexion)

                da.SelectCommand.Parameters.AddWithValue("@PasaCodigo", PasaCodigo)
                Dim ds As New DataSet
                da.Fill(ds)
                dv.Table = ds.Tables(0)
                dvgDatos.DataSource = dv
                FormatoGrilla()
            Finally
                ' This disconnects even when the query or binding throws.
                ConexionDB.Desconectar()
            End Try
        End If

    End Sub

    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight 'Color de RowsAlterno
            .MultiSelect = False 'Seleccion
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect  'Estilo Seleccion

            ' Column positions follow the SELECT order: store code, description, supplier code.
            .Columns(0).HeaderText = "Codigo Almacen"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Codigo Proveedor"


            .Columns(0).Width = 175
            .Columns(1).Width = 500
            .Columns(2).Width = 175

        End With

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click

        Close()

    End Sub

End Class
