' Loads every row of the cabys table into a DataView bound to the grid, so the user can narrow the
' rows by a text prefix and pick one. Radio buttons choose which of the three columns the prefix
' is matched against. Picking a row with Enter on the grid or with the accept button copies its
' code and tax value into Variables and into frmRegistroProductos, sets Variables.BuscarCodigo to
' True and closes the form.
Imports MySql.Data.MySqlClient
Public Class frmListaCabys
    ''' <summary>
    ''' The grid's only data source: its Table is set once on load, and every later filter changes
    ''' RowFilter on this same view, so the grid's RowCount is always the filtered count.
    ''' </summary>
    Private dv As New DataView

    Private Sub frmListaCabys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim da As MySqlDataAdapter
            Dim ds As DataSet
            Call Conectar()
            da = New MySqlDataAdapter("select Codigo,Detalle,Impuesto from cabys", Conexion)
            ds = New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dvgDatos.DataSource = dv
            lblCount.Text = dvgDatos.RowCount
            Call FormatoGrilla()
            Call Desconectar()

        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Headers and widths are set by position, so they depend on the query returning Codigo,
    ''' Detalle and Impuesto in that order.
    ''' </summary>
    Private Sub FormatoGrilla()

        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Impuesto"

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Width = 115
            .Columns(1).Width = 575
            .Columns(2).Width = 75

        End With
    End Sub

    ''' <summary>
    ''' Makes the typed text literal inside a DataView LIKE pattern. Brackets, * and % are wrapped
    ''' in brackets so they are not wildcards, and a quote is doubled so it stays inside the quoted
    ''' literal. For example, 5%' becomes 5[%]''.
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In texto
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Runs on every keystroke. Only a trailing % is added, so this is a prefix match. Empty text
    ''' gives LIKE '%', and when no radio button is checked the filter is left as it was. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        Try
            If radDescripcion.Checked Then
                dv.RowFilter = "Detalle LIKE '" & EscaparFiltro(txtFiltro.Text) & "%'"
                lblCount.Text = dvgDatos.RowCount

            ElseIf radCodigo.Checked Then
                dv.RowFilter = "Codigo LIKE '" & EscaparFiltro(txtFiltro.Text) & "%'"
                lblCount.Text = dvgDatos.RowCount

            ElseIf radImpuesto.Checked Then
                dv.RowFilter = "Impuesto LIKE '" & EscaparFiltro(txtFiltro.Text) & "%'"
                lblCount.Text = dvgDatos.RowCount

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dvgDatos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dvgDatos.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Stops the grid's default Enter handling, which would otherwise move to the next row
            ' before the values are read, and also stops KeyPress from being raised.
            e.SuppressKeyPress = True
            Try
                If dvgDatos.RowCount > 0 Then
                    ' Cells 0 and 2 hold Codigo and Impuesto, matching the query's column order.
                    Variables.PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
                    Variables.PasaPorcCabys = Convert.ToString(dvgDatos.CurrentRow.Cells(2).Value)
                    frmRegistroProductos.txtCabys.Text = Variables.PasaCodigo
                    frmRegistroProductos.txtPorcentajeCabys.Text = Variables.PasaPorcCabys
                    Variables.BuscarCodigo = True
                    Me.Close()
                Else
                    MessageBox.Show("No hay datos para procesar....")
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' On Enter this handler only refocuses the grid or warns that the grid is empty; it never
    ''' selects a row.
    ''' </summary>
    Private Sub dvgDatos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dvgDatos.KeyPress

        If e.KeyChar = Chr(13) Then
            Try
                If dvgDatos.RowCount > 0 Then
                    dvgDatos.Focus()
                Else
                    MessageBox.Show("No hay datos para procesar....")
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reaches the same result as the Enter path, but reads the values by index from the current
    ''' cell's row. The column index is overwritten with 0 and then 2, so the column the user had
    ''' focused does not matter.
    ''' </summary>
    Private Sub CargarDatos()
        Try
            If dvgDatos.RowCount > 0 Then
                Dim row As Integer = dvgDatos.CurrentCell.RowIndex

                Dim column As Integer = dvgDatos.CurrentCell.ColumnIndex

                column = 0
                Variables.PasaCodigo = dvgDatos(column, row).Value
                column = 2
                Variables.PasaPorcCabys = dvgDatos(column, row).Value
                frmRegistroProductos.txtCabys.Text = Variables.PasaCodigo
                frmRegistroProductos.txtPorcentajeCabys.Text = Variables.PasaPorcCabys
                Variables.BuscarCodigo = True
                Me.Close()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call CargarDatos()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the filter box sends focus to the grid, so a second Enter there picks the
    ''' highlighted row.
    ''' </summary>
    Private Sub txtFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress

        If e.KeyChar = Chr(13) Then

            If dvgDatos.RowCount > 0 Then
                dvgDatos.Focus()
            Else
                MessageBox.Show("No hay datos para procesar....")
            End If
        End If

    End Sub

End Class
