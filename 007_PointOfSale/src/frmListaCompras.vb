Imports MySql.Data.MySqlClient

''' <summary>
''' Lists purchases in a date range, newest first, with a supplier-name filter that works on the
''' loaded rows, and hands the chosen purchase Id on.
''' </summary>
Public Class frmListaCompras
    ''' <summary>
    ''' Shared by CargarDatos, which fills it, and txtFiltro_TextChanged, which filters it.
    ''' </summary>
    Private dv As New DataView

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmListaCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' Takes one entry off the form's system menu.
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' The purchases of the current month are listed on opening.
        datInicio.Value = New Date(Now.Year, Now.Month, 1)
        datFinal.Value = Now
        CargarDatos()
    End Sub

    Private Sub CargarDatos()
        ' Whole days for the inclusive BETWEEN, so 1 to 15 May runs from 00:00:00 on the 1st to
        ' 23:59:59 on the 15th.
        Dim fecha1 As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim fecha2 As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Try
            Conectar()
            ' The LEFT JOIN keeps purchases that have no matching supplier row; for those,
            ' NombreComercial comes back null.
            Dim da As New MySqlDataAdapter("SELECT compra.Id, proveedores.NombreComercial, compra.Fecha, compra.Condicion, compra.Total
                                            FROM compra LEFT JOIN proveedores ON proveedores.Id = compra.IdProveedor
                                            WHERE compra.Fecha BETWEEN @fecha1 AND @fecha2 ORDER BY compra.Id DESC", Conexion)
            da.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
            da.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
            Dim ds As New DataSet
            da.Fill(ds)
            ' Bound through the DataView so the name filter works without a new query.
            dv.Table = ds.Tables(0)
            dvgDatos.DataSource = dv
            ' RowCount is read after binding, so the label shows the rows the current filter lets
            ' through.
            lblCount.Text = dvgDatos.RowCount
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
            .Columns(0).HeaderText = "Compra"
            .Columns(1).HeaderText = "Proveedor"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "Condicion"
            .Columns(4).HeaderText = "Total"
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).Width = 90
            .Columns(1).Width = 450
            .Columns(2).Width = 120
            .Columns(3).Width = 120
            .Columns(4).Width = 120
        End With
    End Sub

    ''' <summary>
    ''' Wildcards and brackets are wrapped in brackets and quotes doubled, so the typed text is literal
    ''' in the RowFilter.
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In texto
            ' For example, "50%" becomes "50[%]" and "O'Neil" becomes "O''Neil". A bracket becomes
            ' "[[]" or "[]]".
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                sb.Append("[").Append(ch).Append("]")
            ElseIf ch = "'"c Then
                sb.Append("''")
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Prefix match on the supplier name: typing O'Ne gives NombreComercial LIKE 'O''Ne%'. No
        ' query is run; only the rows already loaded are filtered.
        dv.RowFilter = "NombreComercial LIKE '" & EscaparFiltro(txtFiltro.Text) & "%'"
        lblCount.Text = dvgDatos.RowCount
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        CargarDatos()
    End Sub

    ''' <summary>
    ''' Hands the purchase Id in PasaCodigo to the form named by NombreForm.
    ''' </summary>
    Private Sub Aceptar()
        ' With no rows or no current row the form stays open.
        If dvgDatos.RowCount > 0 AndAlso dvgDatos.CurrentRow IsNot Nothing Then
            ' Cells(0) is compra.Id, read from the row as shown after any filter.
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            ' Only EtiquetaXcompra is called; for any other NombreForm the Id is just left in
            ' PasaCodigo.
            If NombreForm = "EtiquetaXcompra" Then frmEtiquetaXcompra.CargarFactura()
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Aceptar()
    End Sub

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid moving to the next row before the current one is read.
            e.SuppressKeyPress = True
            Aceptar()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
