''' <summary>
''' Shows a fixed list of five commercial product code types and writes the chosen code into
''' frmRegistroProductos.txtCodigoPs, also leaving it in Variables.PasaCodigo. Aceptar, a
''' double-click and Enter in the grid all go through CargarDatos, which closes the form only when a
''' row is current.
''' </summary>
Public Class frmListaCodigoProducto
    ''' <summary>
    ''' Types of commercial product code of the electronic documents (CodigoPs).
    ''' </summary>
    Private Sub frmListaCodigoProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list lives only in memory and no query is made. The codes are kept as text, so "01"
        ' keeps its leading zero.
        Dim dt As New DataTable
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Descripcion")
        dt.Rows.Add("01", "Codigo del producto del vendedor")
        dt.Rows.Add("02", "Codigo del producto del comprador")
        dt.Rows.Add("03", "Codigo del producto asignado por la industria")
        dt.Rows.Add("04", "Codigo uso interno")
        dt.Rows.Add("99", "Otros")
        dvgDatos.DataSource = dt
        FormatoGrilla()
    End Sub

    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Descripcion"
            .Columns(0).Width = 70
            .Columns(1).Width = 450
        End With
    End Sub

    ''' <summary>
    ''' Hands the chosen code to frmRegistroProductos.
    ''' </summary>
    Private Sub CargarDatos()
        ' Both checks keep an empty grid or a missing selection from reaching Cells(0); in that
        ' case the form stays open.
        If dvgDatos.RowCount > 0 AndAlso dvgDatos.CurrentRow IsNot Nothing Then
            Variables.PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            ' Writes straight into the open frmRegistroProductos box rather than returning a
            ' value.
            frmRegistroProductos.txtCodigoPs.Text = Variables.PasaCodigo
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        CargarDatos()
    End Sub

    Private Sub dvgDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellDoubleClick
        ' There is no RowIndex check, so a header double-click also takes the current row.
        CargarDatos()
    End Sub

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Keeps the grid from moving to the next row before the code is read.
            e.SuppressKeyPress = True
            CargarDatos()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
