' Manages the activity records of one client in the actividadesreceptor table. The client code and
' name are read from Variables when the form loads, and that code limits every grid load, search,
' insert and update. Clicking a grid row copies its Id, Codigo and Descripcion into the edit
' boxes. Whether txtID is empty or filled decides if Guardar inserts or Editar updates. Each
' database step sits between Conectar and Desconectar, and after a change the grid is reloaded
' through CargarGilla and the boxes are cleared.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class frmRegistroActividadReceptor
    Dim dv As New DataView


#Region "void"
    ''' <summary>
    ''' These user32 imports are called only from the Load handler, to remove Close from the
    ''' window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer,
        ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
        ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
#End Region


    Private Sub frmRegistroActividadReceptor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim HwndMenu As Integer
        Dim StatusMenu As Integer
        ' A bRevert of 0 returns the handle of the window's current system menu rather than
        ' resetting it to the default menu.
        HwndMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the window's
        ' system menu, not a position.
        StatusMenu = RemoveMenu(HwndMenu, &HF060, 0)

        ' The client is chosen before this form opens. The code copied into txtCodigoCliente is
        ' what every later query and insert filters by.
        txtCodigoCliente.Text = Variables.PasaCodigo
        txtNombreCliente.Text = Variables.NombreCliente

        ' The trimmed text is converted implicitly to the Integer parameter, so a blank or
        ' non-numeric client code throws at this call.
        CargarGilla(txtCodigoCliente.Text.Trim)

    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        LimpiarTextos()

        ' Borrar and Editar stay disabled until a successful Guardar or a grid row selection enables them again.
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False


    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' The check uses And, so the save goes ahead when either Codigo or Descripcion has text
        ' and stops only when both are empty.
        If txtCodigo.Text = "" And txtDescripcion.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Client code "1" is rejected here and in Editar, so no activity is ever written for it
        ' from this form.
        If txtCodigoCliente.Text = "1" Then
            MsgBox("Cliente Genérico no requiere actividad.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An empty txtID means the boxes do not hold a row picked from the grid, so this is an
        ' insert. A filled txtID is refused here and belongs to Editar.
        If txtID.TextLength = 0 Then 'guardamos uno nueva
            Conectar()
            ' The values are given in the same order as the column list: client code, then Codigo,
            ' then Descripcion.
            agregar("actividadesreceptor", "IdCliente,Codigo,Descripcion",
                     New Object() {txtCodigoCliente.Text.Trim, txtCodigo.Text.Trim, txtDescripcion.Text.Trim})

            Desconectar()

            CargarGilla(txtCodigoCliente.Text.Trim)
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True

        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.",
                    MsgBoxStyle.Exclamation)
        End If


    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click

        If txtCodigo.Text = "" And txtDescripcion.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtCodigoCliente.Text = "1" Then
            MsgBox("Cliente Genérico no requiere actividad.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtID.TextLength > 0 Then 'actualizamos uno existente
            Conectar()
            ' The four values fill the three columns in order and then the Id = ? placeholder, so
            ' txtID must stay last in the array.
            actualizar("actividadesreceptor", "IdCliente,Codigo,Descripcion",
                                                      "where Id = ?",
                                                      New Object() {txtCodigoCliente.Text.Trim, txtCodigo.Text.Trim, txtDescripcion.Text, txtID.Text})

            Desconectar()
            CargarGilla(txtCodigoCliente.Text.Trim)
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True

        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.",
                    MsgBoxStyle.Exclamation)
        End If



    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        ' With no row selected, nothing is deleted, no message is shown and the button states are
        ' left as they are.
        If txtID.TextLength > 0 Then

            Conectar()
            Eliminar("actividadesreceptor", "where Id = ?",
                                                          New Object() {txtID.Text})
            Desconectar()
            CargarGilla(txtCodigoCliente.Text.Trim)
            LimpiarTextos()


        End If


    End Sub

    Private Sub CargarGilla(idCliente As Integer)
        Conectar()
        ' Because idCliente is an Integer, only a number can reach this concatenated filter.
        Dim filtro As String = "WHERE IdCliente = " & idCliente & " ORDER BY Id"
        Dim tabla As String = "actividadesreceptor"
        Dim campos As String = "Id,Codigo,IdCliente,Descripcion"

        cargarGrid(tabla, campos, filtro, dvgDatos)
        Desconectar()

        ' Column headers and widths are set only when rows came back.
        If dvgDatos.RowCount > 0 Then
            FormataGrilla()
        End If


    End Sub

    Private Sub FormataGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' These column indexes follow the field order in campos, so reordering that list
            ' shifts these headers and widths.
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Código"
            .Columns(2).HeaderText = "Id-Cliente"
            .Columns(3).HeaderText = "Descripción"

            .Columns(0).Width = 50
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 670

        End With
    End Sub

    Private Sub LimpiarTextos()
        txtID.Clear()
        txtCodigo.Clear()
        txtDescripcion.Clear()


        txtDescripcion.Focus()
    End Sub

    Private Sub dvgDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellClick

        ' Values are read from CurrentRow, not e.RowIndex. Column 2 (IdCliente) is not copied,
        ' because the client stays fixed by txtCodigoCliente.
        If dvgDatos.RowCount > 0 Then

            'TRAER EL DATO DE LA FILA ACTUAL 
            txtID.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            txtCodigo.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
            txtDescripcion.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(3).Value)
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True

        End If
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged

        Dim idCliente As Integer

        ' This is an implicit conversion to Integer, so a non-numeric client code throws before
        ' any query runs.
        idCliente = txtCodigoCliente.Text.Trim

        Conectar()
        ' Single quotes are doubled so the typed text stays inside the SQL literal. The trailing %
        ' makes this a prefix match on Descripcion, so an empty box lists every row of the client.
        Dim filtro As String = "WHERE IdCliente = " & idCliente & " AND Descripcion LIKE '" + txtBuscar.Text.Replace("'", "''") + "%'"
        Dim tabla As String = "actividadesreceptor"
        Dim campos As String = "Id,Codigo,IdCliente,Descripcion"

        cargarGrid(tabla, campos, filtro, dvgDatos)
        Desconectar()

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub

    Private Sub btnGetDataFromAPI_Click(sender As Object, e As EventArgs) Handles btnGetDataFromAPI.Click
        ' frmActividades is used as a shared default instance, so each click shows that same form
        ' inside Form1's MDI container.
        frmActividades.MdiParent = Form1
        frmActividades.Show()


    End Sub

    Private Sub btnListaClientes_Click(sender As Object, e As EventArgs) Handles btnListaClientes.Click
        'llamar frmClientes para elegir cliante * Ya no es necesario * 
    End Sub

    Sub CargarCliente()

        ' This repeats the copy made in Load, but the grid is not reloaded, so it keeps its
        ' current rows until CargarGilla runs.
        txtCodigoCliente.Text = Variables.PasaCodigo
        txtNombreCliente.Text = Variables.NombreCliente

    End Sub


End Class
