''' <summary>
''' Maintains the Rutas table through a single form: a grid lists the rows, and text boxes hold the
''' selected Id and Nombre. Clicking a grid row fills txtCodigo and txtNombre, and whether txtCodigo
''' is empty decides the path. Guardar inserts only when it is empty, while Editar and Borrar act
''' only on the Id it holds. Each database action is wrapped in Conectar and Desconectar, then
''' followed by CargarGilla to refresh the grid and LimpiarTextos to reset the inputs. The Close
''' entry is removed from the system menu, which leaves btnSalir as the button that closes the form.
''' </summary>
Public Class frmRegistroRutas
    Dim dv As New DataView

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmRegistroRutas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hwndMenu As Integer
        Dim intEstadoMenu As Integer
        ' Passing False returns the window's current system menu so it can be edited, rather than
        ' restoring the default one.
        hwndMenu = GetSystemMenu(Me.Handle, False)

        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        intEstadoMenu = RemoveMenu(hwndMenu, &HF060, 0)
        'Cargando Gilla
        CargarGilla()
    End Sub

    ''' <summary>
    ''' Clearing txtCodigo puts the form into insert mode, and the other buttons stay disabled until
    ''' a save re-enables them.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A non-empty txtCodigo means a grid row was picked, so saving it as a new row is refused.
        If txtCodigo.TextLength = 0 Then
            'Conectando
            Conectar()
            ' Only Nombre is supplied, and the Id is not set here.
            agregar("Rutas", "Nombre", New Object() {txtNombre.Text.Trim()})
            'Desconectando
            Desconectar()
            'Actualizando gilla
            CargarGilla()
            'Limpiando textos
            LimpiarTextos()
            'Activando botones
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Updating needs an Id that came from a grid row click.
        If txtCodigo.TextLength > 0 Then
            'Conectando
            Conectar()
            'actualizando
            actualizar("Rutas", "Nombre", "where Id = ?", New Object() {txtNombre.Text, txtCodigo.Text})
            'Desconectando
            Desconectar()
            'Actualizando gilla
            CargarGilla()
            'Limpiando textos
            LimpiarTextos()
            'Activando botones
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If


    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' With no row selected, the click does nothing and shows no message.
        If txtCodigo.TextLength > 0 Then
            'Conectando
            Conectar()
            'Eliminando
            Eliminar("Rutas", "where Id = ?", New Object() {txtCodigo.Text})
            'DeSconectando 
            Desconectar()
            'Actualizando gilla
            CargarGilla()
            'Limpiando textos
            LimpiarTextos()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads every route ordered by Id, and formatting runs only if at least one row came back.
    ''' </summary>
    Private Sub CargarGilla()
        'Conectando
        Conectar()
        'Cargando grilla
        cargarGrid("Rutas", "*", "order by Id", dvgDatos)
        'Desconectando
        Desconectar()
        'Formatando grilla
        If dvgDatos.RowCount > 0 Then
            FormataGrilla()
        End If
    End Sub

    ''' <summary>
    ''' Relies on column 0 being Id and column 1 Nombre, as returned by the "*" selection.
    ''' </summary>
    Private Sub FormataGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Nombre"
            .Columns(0).Width = 50
            .Columns(1).Width = 105
        End With
    End Sub

    Private Sub LimpiarTextos()
        txtCodigo.Clear()
        txtNombre.Clear()
        ' Focus goes to the name box so the user can type straight away.
        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Copying the row fills txtCodigo, which switches Editar and Borrar to act on this Id.
    ''' Convert.ToString turns a DBNull cell into an empty string.
    ''' </summary>
    Private Sub dvgDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellClick
        If dvgDatos.RowCount > 0 Then
            txtCodigo.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            txtNombre.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
        End If
    End Sub

    ''' <summary>
    ''' Runs a database query on every keystroke, and this reload does not call FormataGrilla.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        'Conectando
        Conectar()
        'Cargando grilla
        cargarGrid("Rutas", "*", "where Nombre Like '" & txtBuscar.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)
        'Desconectando
        Desconectar()
    End Sub
End Class
