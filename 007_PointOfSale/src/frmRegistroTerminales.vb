''' <summary>
''' Maintains the Terminales table, where each row holds a name, a device, a printer and a warehouse
''' id. On load the form removes Close from its system menu, lists the terminals in the grid, fills
''' the warehouse combo and shows this machine's IP and host name. Clicking a grid row copies it
''' into the text boxes, and whether txtCodigo holds an Id decides if Guardar inserts or Editar
''' updates. Delete first asks IdRegistrado about four document tables through the shared
''' TablaFactura and IdDetalle values. Every database step is wrapped in Conectar and Desconectar.
''' </summary>
Public Class frmRegistroTerminales
    Dim dv As New DataView
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmRegistroTerminales_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim result As Integer = RemoveMenu(hMenu, &HF060, 0)

        ' GettingIpaddress must run before the two assignments below, because it is what sets the
        ' shared HostIP and HostName values they display.
        GettingIpaddress()
        CargarGilla()
        CargarBodegas()
        lblDirecioniP.Text = HostIP
        txtNombreEquipo.Text = HostName
    End Sub

    ''' <summary>
    ''' Works through the shared HostIP and HostName values rather than returning a value, so any
    ''' form that later reads them sees this machine's address and name.
    ''' </summary>
    Public Sub GettingIpaddress()
        Dim host As String = String.Empty
        'Find the Host Name of the PC
        host = System.Net.Dns.GetHostName()

        Dim strIp() As System.Net.IPAddress
        'Get all the IPAddresses associated with that host name
        strIp = System.Net.Dns.GetHostAddresses(host)
        ' The first IPv4 address returned for the host is kept in HostIP (else the last one). If none
        ' are returned, HostIP keeps its previous value.
        For cont = 0 To strIp.Length - 1
            HostIP = strIp(cont).ToString
            If strIp(cont).AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then Exit For
        Next
        HostName = host
    End Sub

    ''' <summary>
    ''' Starts a new entry with an empty Id, which makes Guardar insert; Guardar or Editar turns
    ''' these buttons back on after a successful save.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub CargarBodegas()
        Conectar()
        cargarCombo("Bodegas", "Id,Nombre", "order by Id", cmbBodega)
        ' Needs at least one warehouse row, because index 0 on an empty combo throws. Setting
        ' SelectedIndex in code does not raise SelectionChangeCommitted, so txtIdBodega stays
        ' empty until the user picks a warehouse or clicks a grid row.
        cmbBodega.SelectedIndex = 0

        Desconectar()
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' The four required fields are checked in order and the first empty one stops the save.
        ' Text of only spaces passes, because it is compared with "" before trimming.
        If txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtDispositivo.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtImpresora.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtIdBodega.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' txtCodigo is filled only by a grid click, so an empty Id means a new row and a loaded
        ' row cannot be inserted a second time.
        If txtCodigo.TextLength = 0 Then
            Conectar()

            ' The values array follows the column list one to one, so the four entries must stay
            ' in the same order as the four names.
            agregar("Terminales", "Nombre,NombreEquipo,Impresora,IdBodega",
                New Object() {txtNombre.Text.Trim(), txtDispositivo.Text.Trim(),
                txtImpresora.Text.Trim(), txtIdBodega.Text.Trim()})
            Desconectar()
            CargarGilla()
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Registro con éxito. Cierre el programa y vuelva a abrirlo para que los cambios tengan efecto..!", MsgBoxStyle.Exclamation)

        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If txtNombre.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtDispositivo.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtImpresora.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtIdBodega.Text = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtCodigo.TextLength > 0 Then
            Conectar()

            ' Parameters are positional: the four column values come first, then txtCodigo for the
            ' ? in the where clause. Nombre and the device are not trimmed here, unlike on insert.
            actualizar("Terminales", "Nombre,NombreEquipo,Impresora,IdBodega",
            "where Id = ?", New Object() {txtNombre.Text, txtDispositivo.Text,
                txtImpresora.Text.Trim(), txtIdBodega.Text.Trim(), txtCodigo.Text})
            Desconectar()
            CargarGilla()
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Registro actualizado con éxito. Cierre el programa y vuelva a abrirlo para que los cambios tengan efecto..!", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ' IdRegistrado reads TablaFactura and IdDetalle as shared values. IdDetalle is set once
        ' and reused while the table changes from Tiquete to Factura, NotaCredito and Estimado,
        ' and the first table holding the Id stops the delete. These checks run before the
        ' empty-Id test further down.
        TablaFactura = "Tiquete"
        IdDetalle = "IdCaja"
        If IdRegistrado(txtCodigo.Text) = True Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "Factura"

        If IdRegistrado(txtCodigo.Text) = True Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "NotaCredito"

        If IdRegistrado(txtCodigo.Text) = True Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "Estimado"

        If IdRegistrado(txtCodigo.Text) = True Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        If txtCodigo.TextLength > 0 Then
            Conectar()

            Eliminar("Terminales", "where Id = ?", New Object() {txtCodigo.Text})
            Desconectar()
            CargarGilla()
            LimpiarTextos()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Formatting is applied only when rows came back, because FormataGrilla addresses columns 0 to
    ''' 3 by index.
    ''' </summary>
    Private Sub CargarGilla()
        Conectar()

        cargarGrid("Terminales", "*", "order by Id", dvgDatos)

        Desconectar()
        If dvgDatos.RowCount > 0 Then
            FormataGrilla()
        End If
    End Sub

    Private Sub FormataGrilla()

        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' The titles assume that "*" returns Id, Nombre, device and printer as the first four
            ' columns. Column 4, the warehouse id, keeps its own header.
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Equipo"
            .Columns(3).HeaderText = "Impresora"

            .Columns(0).Width = 50
            .Columns(1).Width = 105
            .Columns(2).Width = 220
            .Columns(3).Width = 220

        End With
    End Sub

    Private Sub LimpiarTextos()
        ' The combo returns to its first item while txtIdBodega is cleared, so the two disagree
        ' until the user commits a new selection.
        cmbBodega.SelectedIndex = 0
        txtCodigo.Clear()
        txtNombre.Clear()
        txtDispositivo.Clear()
        txtImpresora.Clear()
        txtIdBodega.Clear()
        txtNombre.Focus()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Conectar()

        ' The search matches names that start with the typed text: "Caja" gives Like 'Caja%'.
        ' Backslashes are doubled and O'Neil becomes O''Neil so the quote stays inside the
        ' literal. These results skip FormataGrilla and carry no order by.
        cargarGrid("terminales", "*", "where Nombre Like '" & txtBuscar.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)

        Desconectar()
    End Sub

    Private Sub dvgDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellClick
        If dvgDatos.RowCount > 0 Then
            ' Cells 0 to 4 map to Id, name, device, printer and warehouse id. Convert.ToString
            ' turns a DBNull cell into "", which the required-field checks then reject.
            txtCodigo.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            txtNombre.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
            txtDispositivo.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(2).Value)
            txtImpresora.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(3).Value)
            txtIdBodega.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(4).Value)
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim frm As New frmListaImpresoras
        frm.ShowDialog()
        ' frmListaImpresoras passes its choice back through the shared PasaCodigo value, read only
        ' after ShowDialog returns, and whatever it holds is copied.
        txtImpresora.Text = PasaCodigo
    End Sub

    Private Sub cmbBodega_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbBodega.SelectionChangeCommitted
        ' This runs only on a selection the user commits, never on the SelectedIndex changes made
        ' in code.
        txtIdBodega.Text = cmbBodega.SelectedValue
    End Sub
End Class
