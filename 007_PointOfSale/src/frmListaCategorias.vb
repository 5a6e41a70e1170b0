''' <summary>
''' Shows the categories in a grid so the user can pick one, and narrows the list by name prefix as
''' the user types in txtFiltro. Pressing the accept button, or Enter on the grid, puts the first
''' cell of the current row into PasaCodigo. Then, if NombreForm names a known caller, that form's
''' CargarCategoria is called, and the list closes. Each time the grid reloads, the call is wrapped
''' in Conectar/Desconectar and then followed by FormatodvgDatos.
''' </summary>
Public Class frmListaCategorias
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmListaCategorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lRetorno As Integer
        Dim lMenu As Integer

        ' A bRevert of 0 returns the form's current system menu rather than resetting it to the
        ' default.
        lMenu = GetSystemMenu(CInt(Me.Handle), 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        lRetorno = RemoveMenu(lMenu, &HF060, 0)

        Call Conectar()
        Call cargarGrid("Categorias", "Id,Nombre", "order by Id", dvgDatos)
        Call Desconectar()
        ' Formatting must run after loading, because it indexes Columns(0) and Columns(1).
        Call FormatodvgDatos()
    End Sub

    Private Sub FormatodvgDatos()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Column 0 holds Id, which both selection handlers read as the chosen code.
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Nombre"
            .Columns(0).Width = 150
            .Columns(1).Width = 500
        End With
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If dvgDatos.RowCount > 0 Then
            PasaCodigo = ""
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)

            ' Any other NombreForm value still sets PasaCodigo and closes, but no form is
            ' notified.
            If NombreForm = "Productos" Then
                frmRegistroProductos.CargarCategoria()
            End If
            If NombreForm = "frmReporteInventarioXcategoria" Then
                frmReporteInventarioXcategoria.CargarCategoria()
            End If
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter only moves focus to the grid, so a second Enter there selects the row through
            ' dvgDatos_KeyDown.
            e.Handled = True
            If dvgDatos.RowCount > 0 Then
                dvgDatos.Focus()

            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling from moving to the next row
            ' before CurrentRow is read.
            e.SuppressKeyPress = True

            If dvgDatos.RowCount > 0 Then
                PasaCodigo = ""
                PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)

                If NombreForm = "Productos" Then
                    frmRegistroProductos.CargarCategoria()
                End If
                If NombreForm = "frmReporteInventarioXcategoria" Then
                    frmReporteInventarioXcategoria.CargarCategoria()
                End If
                Me.Close()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Call Conectar()
        ' Quotes and backslashes are doubled, so typing O'Ne gives where Nombre Like 'O''Ne%'. An
        ' empty box gives Like '%', which lists every row, with no order clause.
        Call cargarGrid("Categorias", "Id,Nombre", "where Nombre Like '" & txtFiltro.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)
        Call Desconectar()
        Call FormatodvgDatos()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
