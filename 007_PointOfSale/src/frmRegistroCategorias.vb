Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Maintains the Categorias table. The grid lists rows filtered by a name prefix, a click loads a
''' row into the text boxes, and whether txtCodigo is empty decides if Guardar adds a row or Editar
''' updates one.
''' </summary>
Public Class frmRegistroCategorias
    ''' <summary>
    ''' Holds the full source path of the last picked image; CopiarFoto copies from it. txtFoto
    ''' holds only the file name.
    ''' </summary>
    Dim rutaFoto As String = ""

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmRegistroCategorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' txtBuscar is still empty at load time, so every category is listed.
        CargarGrilla()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        ' These buttons stay disabled until a save turns them back on.
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Only the name is required; the image may stay empty.
        If txtNombre.Text.Trim = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An empty code means no row was picked from the grid, so this is a new category.
        If txtCodigo.TextLength = 0 Then
            Conectar()
            ' Id is left out of the insert, so the new row's code comes from the table, and the
            ' reload that follows shows it.
            agregar("Categorias", "Nombre,Foto", New Object() {txtNombre.Text.Trim(), txtFoto.Text.Trim()})
            Desconectar()
            CargarGrilla()
            LimpiarTextos()
            ' Turns back on the buttons that btnNuevo switched off.
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If txtNombre.Text.Trim = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A code in txtCodigo only arrives through a grid click, so only a row picked from the
        ' grid can be updated.
        If txtCodigo.TextLength > 0 Then
            Conectar()
            ' The values of the SET fields come first, then the Id for "Id = ?".
            actualizar("Categorias", "Nombre,Foto", "where Id = ?", New Object() {txtNombre.Text.Trim(), txtFoto.Text.Trim(), txtCodigo.Text})
            Desconectar()
            CargarGrilla()
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' Deleting needs a code picked from the grid; with no code the click does nothing.
        If txtCodigo.TextLength > 0 Then
            Conectar()
            Eliminar("Categorias", "where Id = ?", New Object() {txtCodigo.Text})
            Desconectar()
            CargarGrilla()
            LimpiarTextos()
        End If
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        OpenFileDialog.Filter = "Imagenes (*.JPG;*.PNG)|*.JPG;*.PNG"
        ' Clearing FileName stops the dialog from offering the previous pick.
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            rutaFoto = OpenFileDialog.FileName
            ' Only the file name is stored: the touch screens read category images from FolderSalida\Imagen\.
            txtFoto.Text = Path.GetFileName(rutaFoto)
            ' The copy happens right after the pick, before anything is saved, so the image sits
            ' in the folder even if the category is never saved.
            CopiarFoto()
        End If
    End Sub

    Private Sub CopiarFoto()
        ' FolderSalida is joined without adding a separator, so it has to end in "\". A
        ' FolderSalida ending that way plus foto.png gives FolderSalida\Imagen\foto.png.
        Dim destino As String = FolderSalida & "Imagen\" & txtFoto.Text
        Try
            ' True lets an existing file with the same name be overwritten, so two categories
            ' whose images share a file name end up sharing one file.
            File.Copy(rutaFoto, destino, True)
        Catch e As IOException
            ' Only IOException is caught. The message is shown, and the picked name stays in
            ' txtFoto.
            MessageBox.Show(e.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the categories whose name starts with the text in txtBuscar (all of them when it is empty).
    ''' </summary>
    Private Sub CargarGrilla()
        Try
            Conectar()
            ' The connection Conectar opens is closed in Finally, even when Fill fails.
            Dim da As New MySqlDataAdapter("SELECT Id, Nombre, Foto FROM Categorias WHERE Nombre LIKE @Nombre ORDER BY Id", Conexion)
            ' The % goes after the typed text, so "Be" matches names starting with Be and an empty
            ' box matches every name. A % or _ typed by the user also acts as a wildcard.
            da.SelectCommand.Parameters.AddWithValue("@Nombre", txtBuscar.Text & "%")
            Dim dt As New DataTable
            da.Fill(dt)
            ' FormatoGrilla comes after DataSource because it reaches the three columns by index.
            dvgDatos.DataSource = dt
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
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Imagen"
            .Columns(0).Width = 80
            .Columns(1).Width = 350
            .Columns(2).Width = 170
        End With
    End Sub

    Private Sub LimpiarTextos()
        txtCodigo.Clear()
        txtNombre.Clear()
        txtFoto.Clear()
        txtNombre.Focus()
    End Sub

    Private Sub dvgDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellClick
        If dvgDatos.RowCount > 0 Then
            ' With a code in place, Guardar refuses the row and Editar and Borrar act on this Id.
            txtCodigo.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            txtNombre.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
            txtFoto.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(2).Value)
        End If
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Each keystroke runs a new query and rebuilds the grid.
        CargarGrilla()
    End Sub
End Class
