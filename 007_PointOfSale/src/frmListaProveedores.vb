' Shows a supplier lookup list in a grid and hands the chosen supplier's Id back to whichever form
' opened it. On load, and again on each edit of the filter box, it connects through ConexionDB,
' fills dvgDatos from Proveedores, disconnects and reapplies column formatting. Choosing a row
' with Aceptar or Enter stores the row's first cell in PasaCodigo and then calls CargarProveedor
' on the form whose key matches NombreForm, so NombreForm must be set before this list opens. The
' Close command is removed from the window's system menu at load.
Imports System.Data.Odbc
Public Class frmListaProveedores
    ''' <summary>
    ''' Win32 imports used at load to strip the Close command, with window and menu handles declared
    ''' as Integer.
    ''' </summary>
    Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmListaProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'OCULTAR EL CONTROL MENU DEL FORMULARIO QUE LLAMA EL PROCEDIMIENTO
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim dwResult As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' Each grid fill opens and closes its own connection, so the connection is held only for
        ' the fill.
        Call ConexionDB.Conectar
        ConexionDB.cargarGrid("Proveedores", "Id,NombreComercial,Telefono,CorreoElectronico", "order by Id", dvgDatos)
        ConexionDB.Desconectar()
        ' Formatting runs after the fill because it addresses columns by index 0 to 3, which exist
        ' only once the four requested fields are loaded.
        FormatodvgDatos()
    End Sub
    ''' <summary>
    ''' Column indexes here must follow the field list given to cargarGrid: Id, NombreComercial,
    ''' Telefono, CorreoElectronico; widths total 870 pixels.
    ''' </summary>
    Private Sub FormatodvgDatos()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Telefono"
            .Columns(3).HeaderText = "Correo Electronico"
            .Columns(0).Width = 150
            .Columns(1).Width = 370
            .Columns(2).Width = 100
            .Columns(3).Width = 250
        End With
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' With zero rows CurrentRow would be Nothing, so the empty case shows a message instead of
        ' reading a cell.
        If dvgDatos.RowCount > 0 Then
            PasaCodigo = ""
            ' Cell 0 holds Id, converted to text (Id 12 becomes "12"), and it is set before
            ' CargarProveedor, which takes no arguments.
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            ' NombreForm selects the target form; a key that matches none of these tests just
            ' closes the list without notifying any form.
            If NombreForm = "Productos" Then
                frmRegistroProductos.CargarProveedor()
            End If
            If NombreForm = "CodigoProveedor" Then
                frmCodigoProveedor.CargarProveedor()
            End If
            If NombreForm = "RegistroProveedores" Then
                frmRegistroProveedores.CargarProveedor()
            End If
            If NombreForm = "CompraManual" Then
                frmCompraManual.CargarProveedor()
            End If
            If NombreForm = "frmPagoFacturasCompra" Then
                frmPagoFacturasCompra.CargarProveedor()
            End If
            If NombreForm = "frmListaComprasCredito" Then
                frmListaComprasCredito.CargarProveedor()
            End If
            ' The key "frmReporteProductosXproveedor" dispatches to
            ' frmReporteInventarioXproveedor, so key and form name differ here.
            If NombreForm = "frmReporteProductosXproveedor" Then
                frmReporteInventarioXproveedor.CargarProveedor()
            End If
            If NombreForm = "frmReporteInventarioMaxyMin" Then
                frmReporteInventarioMaxyMin.CargarProveedor()
            End If
            If NombreForm = "frmReporteInventarioPedido" Then
                frmReporteInventarioPedido.CargarProveedor()
            End If
            If NombreForm = "frmReporteComprasXproveedor" Then
                frmReporteComprasXproveedor.CargarProveedor()
            End If
            If NombreForm = "frmListaCodigosXproveedor" Then
                frmListaCodigosXproveedor.CargarProveedor()
            End If
            If NombreForm = "AjustarInventario" Then
                frmAjusteInventario.CargarProveedor()
            End If


            ' Closing comes after the callback, so the caller already holds the Id when the list
            ' disappears.
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Return Then
            ' SuppressKeyPress stops the grid's own Enter handling from moving to the next row, so
            ' CurrentRow stays on the highlighted supplier.
            e.SuppressKeyPress = True
            ' Same dispatch as btnAceptar_Click; a new target form has to be added in both
            ' handlers.
            If dvgDatos.RowCount > 0 Then
                PasaCodigo = ""
                PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
                If NombreForm = "Productos" Then
                    frmRegistroProductos.CargarProveedor()
                End If
                If NombreForm = "CodigoProveedor" Then
                    frmCodigoProveedor.CargarProveedor()
                End If
                If NombreForm = "RegistroProveedores" Then
                    frmRegistroProveedores.CargarProveedor()
                End If
                If NombreForm = "CompraManual" Then
                    frmCompraManual.CargarProveedor()
                End If
                If NombreForm = "frmPagoFacturasCompra" Then
                    frmPagoFacturasCompra.CargarProveedor()
                End If
                If NombreForm = "frmListaComprasCredito" Then
                    frmListaComprasCredito.CargarProveedor()
                End If
                If NombreForm = "frmReporteProductosXproveedor" Then
                    frmReporteInventarioXproveedor.CargarProveedor()
                End If
                If NombreForm = "frmReporteInventarioMaxyMin" Then
                    frmReporteInventarioMaxyMin.CargarProveedor()
                End If
                If NombreForm = "frmReporteInventarioPedido" Then
                    frmReporteInventarioPedido.CargarProveedor()
                End If
                If NombreForm = "frmReporteComprasXproveedor" Then
                    frmReporteComprasXproveedor.CargarProveedor()
                End If
                If NombreForm = "frmListaCodigosXproveedor" Then
                    frmListaCodigosXproveedor.CargarProveedor()
                End If
                If NombreForm = "AjustarInventario" Then
                    frmAjusteInventario.CargarProveedor()
                End If
                Me.Close()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Enter in the filter box moves focus to the grid, so a second Enter there selects the
        ' current row through dvgDatos_KeyDown; Handled keeps the character out of the text box.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If dvgDatos.RowCount > 0 Then
                dvgDatos.Focus()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Call ConexionDB.Conectar
        ' The filter is a prefix match on NombreComercial: typing "a'b" builds where
        ' NombreComercial Like 'a''b%', with single quotes and backslashes each doubled; unlike
        ' the load, no order by clause is passed.
        ConexionDB.cargarGrid("Proveedores", "Id,NombreComercial,Telefono,CorreoElectronico", "where NombreComercial Like '" & txtFiltro.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)
        ConexionDB.Desconectar()
        FormatodvgDatos()
    End Sub

    ''' <summary>
    ''' Salir closes without setting PasaCodigo or calling any CargarProveedor.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
