' Maintains the actividadesemisor table from one form: a grid lists the rows, clicking a row
' copies its Id, Código and Descripción into the text boxes, and the buttons insert, update or
' delete using those boxes. Each database step opens the shared ConexionDB connection, makes one
' call and closes it again. After every change the grid is reloaded and the boxes are cleared.
' Whether a save inserts or updates depends on txtID: empty means a new row, filled means a row
' picked from the grid.
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class frmRegistroActividadEmisor
    Dim dv As New DataView

    ''' <summary>
    ''' Win32 imports used on load to take the Close item off the window menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer,
           ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
               ByVal nPosition As Integer,
               ByVal wFlags As Integer) As Integer
    Private Sub frmRegistroActividadEmisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim nCount As Integer

        hMenu = GetSystemMenu(Me.Handle, 0)
        ' GetSystemMenu with bRevert 0 returns the window menu for changing, and 0 (MF_BYCOMMAND)
        ' makes &HF060 the command id of Close (SC_CLOSE), not a position.
        nCount = RemoveMenu(hMenu, &HF060, 0)
        ' The grid is filled only after the menu change.
        Call CargarGilla()
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ' Clearing txtID makes the next Guardar an insert; txtCodigo keeps its text.
        Call LimpiarTextos()
        ' These stay disabled until a successful insert turns them back on; Guardar stays enabled.
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' Rejects only when both fields are empty, so Código "01" with an empty Descripción still
        ' passes.
        If txtCodigo.Text = "" AndAlso txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An empty txtID means no grid row is loaded, so this is an insert.
        If txtID.TextLength = 0 Then


            Call ConexionDB.Conectar()
            Call ConexionDB.agregar("actividadesemisor", "Codigo,Descripcion", txtCodigo.Text.Trim(), txtNombre.Text.Trim())
            Call ConexionDB.Desconectar()

            Call CargarGilla()
            Call LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            ' A row loaded from the grid cannot be saved again as a new one.
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)

        End If

    End Sub
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' Only Descripción is required here; an empty Código is accepted.
        If txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If txtID.TextLength > 0 Then
            Call ConexionDB.Conectar()

            ' Values go in the order Código, Descripción, then Id for the where placeholder.
            Call ConexionDB.actualizar("actividadesemisor", "Codigo,Descripcion", "where Id = ?", txtCodigo.Text.Trim(), txtNombre.Text, txtID.Text)
            Call ConexionDB.Desconectar()

            Call CargarGilla()
            Call LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' Deleting needs a row loaded from the grid; nothing is asked before it runs.
        If txtID.TextLength > 0 Then
            Call ConexionDB.Conectar()
            Call ConexionDB.Eliminar("actividadesemisor", "where Id = ?", txtID.Text)
            Call ConexionDB.Desconectar()
            Call CargarGilla()
            Call LimpiarTextos()
        End If
    End Sub
    Private Sub CargarGilla()
        Call ConexionDB.Conectar()
        Call ConexionDB.cargarGrid("actividadesemisor", "*", "order by Id", dvgDatos)
        Call ConexionDB.Desconectar()
        ' Formatting runs only when rows came back.
        If dvgDatos.RowCount > 0 Then
            Call FormataGrilla()
        End If
    End Sub
    Private Sub FormataGrilla()

        With (dvgDatos)
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Indexes assume select * returns Id, Codigo, Descripcion in that order.
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Código"
            .Columns(2).HeaderText = "Descripción"

            .Columns(0).Width = 50
            .Columns(1).Width = 100
            .Columns(2).Width = 600

        End With
    End Sub
    Private Sub LimpiarTextos()
        txtID.Clear()
        txtNombre.Clear()
        txtNombre.Focus()
    End Sub
    Private Sub dvgDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellClick
        If dvgDatos.RowCount > 0 Then
            ' Convert.ToString turns a DBNull cell into an empty string.
            txtID.Text = (Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value))
            txtCodigo.Text = (Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value))
            txtNombre.Text = (Convert.ToString(dvgDatos.CurrentRow.Cells(2).Value))
        End If
    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Call ConexionDB.Conectar()
        ' Backslashes are doubled before quotes, so the typed text stays inside the literal; it
        ' matches as a prefix, e.g. "Ven" finds "Ventas". FormataGrilla is not called here.
        Call ConexionDB.cargarGrid("actividadesemisor", "*", "where Descripcion Like '" & txtBuscar.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)
        Call ConexionDB.Desconectar()
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnGetDataFromAPI_Click(sender As Object, e As EventArgs) Handles btnGetDataFromAPI.Click
        ' PasaCedula is cleared before frmActividades opens as an MDI child of Form1.
        PasaCedula = ""
        frmActividades.MdiParent = Form1
        frmActividades.Show()
    End Sub
End Class
