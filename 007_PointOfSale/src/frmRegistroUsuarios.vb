Imports MySql.Data.MySqlClient

Public Class frmRegistroUsuarios

    Private Declare Function GetSystemMenu Lib "USER32" (
    ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
       ByVal nPosition As Integer,
       ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Shared between CargarGilla, which points it at the freshly loaded Usuarios table, and
    ''' txtBuscar_TextChanged, which filters it; the grid is bound to this view rather than to the
    ''' table.
    ''' </summary>
    Dim dv As New DataView

    Private Sub frmRegistroUsuarios_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer, a As Integer
        ' The removal happens first, then the combo and grid are loaded; FormataGrilla must run
        ' after CargarGilla because it indexes the grid columns created by binding.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' Passing 0 as wFlags makes RemoveMenu treat the second argument as a command identifier
        ' rather than a position.
        a = RemoveMenu(hMenu, &HF060, 0)
        CargaTipoUsuario()
        CargarGilla()
        FormataGrilla()
    End Sub

    Private Sub CargaTipoUsuario()
        Call Conectar()
        Call cargarCombo("TipoUsuario",
               "Id,Nombre",
               "order by Id",
                cmbTipoUsuario)
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so txtTipoUsuario
        ' stays empty until the user picks a type or clicks a grid row.
        cmbTipoUsuario.SelectedIndex = 0
        Call Desconectar()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Call LimpiarTextos()
        ' These buttons are turned back on only at the end of a completed btnEditar_Click.
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        MessageBox.Show("Opción no disponible.", "Atención", MessageBoxButtons.OK)
        Exit Sub
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' User 1 gets only its name and password updated; its Tipo and permission flags are left
        ' unchanged.
        If txtCodigo.Text = "1" Then
            Call Conectar()
            Call actualizar("Usuarios", "Nombre,Clave",
                 "where Id = ?", New Object() {
                            txtNombre.Text.Trim,
                            txtPassware.Text.Trim,
                            txtCodigo.Text.Trim})
            Call Desconectar()
        Else
            If txtCodigo.TextLength > 0 Then
                Call Conectar()
                ' Values are positional: the fifteen column values follow the column list in
                ' order, and the trimmed Id comes last to fill the single ? in the where clause.
                Call actualizar("Usuarios", "Nombre,Tipo,Clave,Parametros,Facturacion,Compras,Inventario,Clientes,Proveedores,Estimados,CuentasXcobrar,CuentasXpagar,ReportesCompras,ReportesInventario,ReportesVentas",
                     "where Id = ?", New Object() {
                                txtNombre.Text.Trim,
                                txtTipoUsuario.Text,
                                txtPassware.Text.Trim,
                                CheckBox1.Checked,
                                CheckBox2.Checked,
                                CheckBox3.Checked,
                                CheckBox4.Checked,
                                CheckBox5.Checked,
                                CheckBox6.Checked,
                                CheckBox7.Checked,
                                CheckBox8.Checked,
                                CheckBox9.Checked,
                                CheckBox10.Checked,
                                CheckBox11.Checked,
                                CheckBox12.Checked,
                                txtCodigo.Text.Trim})
                Call Desconectar()
            Else
                ' With no row selected there is nothing to update, so the handler leaves before
                ' reloading the grid or re-enabling buttons.
                MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        Call CargarGilla()
        Call LimpiarTextos()
        btnNuevo.Enabled = True
        btnBorrar.Enabled = True
        btnEditar.Enabled = True
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' Ids 1, 2 and 3 are protected from deletion; an empty code falls through and does
        ' nothing.
        If txtCodigo.Text = "1" Or txtCodigo.Text = "2" Or txtCodigo.Text = "3" Then
            MsgBox("Este usuario no se puede eliminar.", MsgBoxStyle.Exclamation)
        Else
            If txtCodigo.TextLength > 0 Then
                Call Conectar()
                Call Eliminar("Usuarios",
                "where Id = ?",
                New Object() {txtCodigo.Text})
                Call Desconectar()
                Call CargarGilla()
                Call LimpiarTextos()
            End If
        End If
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Quotes are doubled and each *, %, [ or ] is wrapped in brackets so it matches literally,
        ' and the trailing % makes it a prefix search; for example O'Ne* becomes Nombre LIKE
        ' 'O''Ne[*]%'.
        dv.RowFilter = "Nombre LIKE '" + System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text.Replace("'", "''"), "[*%\[\]]", "[$0]") + "%'"
    End Sub

#Region "Gilla"

    Private Sub CargarGilla()

        Call Conectar()

        Try

            Dim da As _
                     New MySqlDataAdapter("select * from Usuarios order by Id", Conexion)

            Dim ds As New DataSet
            da.Fill(ds)
            ' Each reload builds a new DataSet and swaps it into the same view, so the grid and
            ' search keep using dv.
            dv.Table = ds.Tables(0)
            dgLista.DataSource = dv

        Catch ex As MySqlException
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs whether Fill succeeds or throws, so the connection opened above is always
            ' released.
            Call Desconectar()
        End Try

    End Sub

    Private Sub FormataGrilla()
        dgLista.Columns(0).HeaderText = "Codigo"
        dgLista.Columns(1).HeaderText = "Nombre"
        dgLista.Columns(2).HeaderText = "Tipo"
        dgLista.Columns(3).HeaderText = "Clave"

        dgLista.Columns(0).Width = 50
        dgLista.Columns(1).Width = 200
        dgLista.Columns(2).Width = 40
        dgLista.Columns(3).Width = 80

        ' Clave is hidden, but its cell still holds the value, and dgLista_CellClick reads it by
        ' index 3.
        dgLista.Columns(3).Visible = False

    End Sub
#End Region

    Private Sub LimpiarTextos()
        txtCodigo.Clear()
        txtNombre.Clear()
        txtPassware.Clear()
        txtTipoUsuario.Clear()
        ' The checkboxes are not cleared, so they keep the flags of the last selected row.
        txtNombre.Focus()
    End Sub

    Private Sub dgLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgLista.CellClick
        Try
            Dim fila As Integer

            fila = dgLista.CurrentRow.Index

            ' Column indexes assume the Usuarios column order: Id, Nombre, Tipo, Clave, then the
            ' twelve permission flags in the same order as the update list in btnEditar_Click.
            txtCodigo.Text = dgLista(0, fila).Value
            txtNombre.Text = dgLista(1, fila).Value.ToString
            txtTipoUsuario.Text = dgLista(2, fila).Value.ToString
            txtPassware.Text = dgLista(3, fila).Value.ToString
            ' The flag's text is converted to Boolean implicitly; a null column gives an empty
            ' string, which fails conversion and is reported by the Catch.
            CheckBox1.Checked = dgLista(4, fila).Value.ToString
            CheckBox2.Checked = dgLista(5, fila).Value.ToString
            CheckBox3.Checked = dgLista(6, fila).Value.ToString
            CheckBox4.Checked = dgLista(7, fila).Value.ToString
            CheckBox5.Checked = dgLista(8, fila).Value.ToString
            CheckBox6.Checked = dgLista(9, fila).Value.ToString
            CheckBox7.Checked = dgLista(10, fila).Value.ToString
            CheckBox8.Checked = dgLista(11, fila).Value.ToString
            CheckBox9.Checked = dgLista(12, fila).Value.ToString
            CheckBox10.Checked = dgLista(13, fila).Value.ToString
            CheckBox11.Checked = dgLista(14, fila).Value.ToString
            CheckBox12.Checked = dgLista(15, fila).Value.ToString
            txtCodigo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmbTipoUsuario_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbTipoUsuario.SelectionChangeCommitted
        ' SelectedValue holds the type Id loaded by cargarCombo, and btnEditar_Click saves it from
        ' this text box.
        txtTipoUsuario.Text = cmbTipoUsuario.SelectedValue
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
