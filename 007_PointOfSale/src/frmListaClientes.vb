''' <summary>
''' Lets the user pick a customer from a grid and hands the choice to whichever form asked for it.
''' On load, the window's Close command is removed from its system menu. The grid is filled through
''' ConexionDB with the customer Id, name, phone and email, and it is filled again on every
''' keystroke in txtFiltro. Accepting a row, by button or by Enter in the grid, writes the code and
''' name into the shared PasaCodigo and NombreCliente. The shared NombreForm then selects which
''' form's CargarCliente reads them, and the picker closes.
''' </summary>
Public Class frmListaClientes

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmListaClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim lRetval As Integer

        ' A bRevert of 0 returns the window's own system menu instead of resetting it. The &HF060
        ' command identifier is then removed by command (flags 0), which drops the Close entry
        ' from that menu.
        hMenu = GetSystemMenu(Me.Handle, 0)
        lRetval = RemoveMenu(hMenu, &HF060, 0)

        ConexionDB.Conectar()
        ' The order of this column list fixes the column indexes that FormatodvgDatos and the
        ' selection handlers rely on: 0 is the code and 1 is the name.
        ConexionDB.cargarGrid("Clientes", "Id,NombreComercial,Telefono,CorreoElectronico", "order by Id", dvgDatos)
        ConexionDB.Desconectar()
        FormatodvgDatos()

    End Sub

    ''' <summary>
    ''' Applied again after every reload of the grid, so headers and widths also hold after
    ''' filtering. It indexes columns 0 to 3, so it assumes the four-column list passed to
    ''' cargarGrid.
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

    Private Sub btnAceptar_Click_1(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The row count guards against an empty grid. In that case nothing is written to the
        ' shared values and the form stays open.
        If dvgDatos.RowCount > 0 Then
            PasaCodigo = ""
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            NombreCliente = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
            ' NombreForm is only read here, not set. Each known value calls that form's
            ' CargarCliente after PasaCodigo and NombreCliente are already filled. A value that
            ' matches none of these still closes the picker, with the shared values set but no
            ' form notified.
            If NombreForm = "Factura" Then
                frmFactura.CargarCliente()
            End If
            If NombreForm = "Clientes" Then
                frmRegistroClientes.CargarCliente()
            End If
            If NombreForm = "frmPagoFacturasVenta" Then
                frmPagoFacturasVenta.CargarCliente()
            End If
            If NombreForm = "frmListaFacturasCredito" Then
                frmListaFacturasCredito.CargarCliente()
            End If
            If NombreForm = "frmReporteVentasXcliente" Then
                frmReporteVentasXcliente.CargarCliente()
            End If
            If NombreForm = "Restaurante" Then
                frmRestaurante.CargarCliente()
            End If
            If NombreForm = "GestionTactil" Then
                frmGestionTactil.CargarCliente()
            End If
            If NombreForm = "Estimado" Then
                frmEstimado.CargarCliente()
            End If

            If NombreForm = "CorreosVentas" Then
                frmCorreosVentas.CargarCliente()
            End If
            If NombreForm = "CorreosDocumentos" Then
                frmCorreosDocumentos.CargarCliente()
            End If
            If NombreForm = "ActividadReceptor" Then
                frmRegistroActividadReceptor.CargarCliente()
            End If
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Enter does not choose a customer from the text box. It only moves focus to the grid,
        ' where the KeyDown handler does the choosing. Marking the key handled stops the default
        ' processing of Enter in the text box.
        If (e.KeyChar = ChrW(13)) Then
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
            ' Suppressing the key keeps the grid from moving to the next row on Enter. Without it,
            ' CurrentRow could be a row other than the one the user highlighted.
            e.SuppressKeyPress = True
            If dvgDatos.RowCount > 0 Then
                PasaCodigo = ""
                PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
                NombreCliente = Convert.ToString(dvgDatos.CurrentRow.Cells(1).Value)
                If NombreForm = "Factura" Then
                    frmFactura.CargarCliente()
                End If
                If NombreForm = "Clientes" Then
                    frmRegistroClientes.CargarCliente()
                End If
                If NombreForm = "frmPagoFacturasVenta" Then
                    frmPagoFacturasVenta.CargarCliente()
                End If
                If NombreForm = "frmListaFacturasCredito" Then
                    frmListaFacturasCredito.CargarCliente()
                End If
                If NombreForm = "frmReporteVentasXcliente" Then
                    frmReporteVentasXcliente.CargarCliente()
                End If
                If NombreForm = "Restaurante" Then
                    frmRestaurante.CargarCliente()
                End If
                If NombreForm = "GestionTactil" Then
                    frmGestionTactil.CargarCliente()
                End If
                If NombreForm = "Estimado" Then
                    frmEstimado.CargarCliente()
                End If
                If NombreForm = "CorreosVentas" Then
                    frmCorreosVentas.CargarCliente()
                End If
                If NombreForm = "CorreosDocumentos" Then
                    frmCorreosDocumentos.CargarCliente()
                End If
                If NombreForm = "ActividadReceptor" Then
                    frmRegistroActividadReceptor.CargarCliente()
                End If
                Me.Close()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ConexionDB.Conectar()
        ' Backslashes are doubled first and single quotes second, so the text stays inside the
        ' quoted literal. For example, typing O'Br yields where NombreComercial Like 'O''Br%', a
        ' prefix match on the name. This query has no order by, unlike the one used on load.
        ConexionDB.cargarGrid("Clientes", "Id,NombreComercial,Telefono,CorreoElectronico", "where NombreComercial Like '" & txtFiltro.Text.Replace("\", "\\").Replace("'", "''") & "%'", dvgDatos)
        ConexionDB.Desconectar()
        FormatodvgDatos()
    End Sub
End Class
