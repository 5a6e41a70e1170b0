''' <summary>
''' Shows the fixed IVA rate codes with a description and a numeric rate for each, and sends the
''' chosen code and its rate back to the product registration screen. The table is built in memory
''' on load. Codigo and Descripcion are text columns, while Tarifa is typed Double so that 0.5 stays
''' a number and FormatoGrilla can right-align it. The same three triggers as the tax list lead to
''' CargarDatos: Accept, a double click and Enter. It fills txtCodigoTarifa and txtTarifa together
''' and then closes the form.
''' </summary>
Public Class frmListaTarifas
    ''' <summary>
    ''' IVA rate codes of the electronic documents (CodigoTarifa), with the rate each one stands for.
    ''' </summary>
    Private Sub frmListaTarifas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Descripcion")
        ' The Double type makes the 0 and 0.5 literals in the rows below numbers. Convert.ToString
        ' later turns them back into text, so 13 gives "13", and 0.5 gives "0.5" under a culture
        ' whose decimal separator is a dot.
        dt.Columns.Add("Tarifa", GetType(Double))
        dt.Rows.Add("01", "Tarifa 0% (Articulo 32, num 1, RLIVA)", 0)
        dt.Rows.Add("02", "Tarifa reducida 1%", 1)
        dt.Rows.Add("03", "Tarifa reducida 2%", 2)
        dt.Rows.Add("04", "Tarifa reducida 4%", 4)
        ' Several codes share a rate: 0 for 01, 05, 10 and 11, and 4 for 04 and 06. Only the code
        ' tells these rows apart.
        dt.Rows.Add("05", "Transitorio 0%", 0)
        dt.Rows.Add("06", "Transitorio 4%", 4)
        dt.Rows.Add("07", "Tarifa transitoria 8%", 8)
        dt.Rows.Add("08", "Tarifa general 13%", 13)
        dt.Rows.Add("09", "Tarifa reducida 0.5%", 0.5)
        dt.Rows.Add("10", "Tarifa exenta", 0)
        dt.Rows.Add("11", "Tarifa 0% sin derecho a credito", 0)
        dvgDatos.DataSource = dt
        FormatoGrilla()
    End Sub

    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Descripcion"
            .Columns(0).Width = 70
            .Columns(1).Width = 370
            .Columns(2).HeaderText = "Tarifa"
            .Columns(2).Width = 80
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    ''' <summary>
    ''' Hands the code and its rate to frmRegistroProductos, as frmListaCabys does with the CABYS code, so VerificarImpuestos finds them matching.
    ''' </summary>
    Private Sub CargarDatos()
        If dvgDatos.RowCount > 0 AndAlso dvgDatos.CurrentRow IsNot Nothing Then
            Variables.PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            frmRegistroProductos.txtCodigoTarifa.Text = Variables.PasaCodigo
            ' Cells(2) is the Tarifa column. The code and the rate come from the same CurrentRow,
            ' so they always belong to one row.
            frmRegistroProductos.txtTarifa.Text = Convert.ToString(dvgDatos.CurrentRow.Cells(2).Value)
            Me.Close()
        Else
            MessageBox.Show("No hay datos para procesar....")
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        CargarDatos()
    End Sub

    Private Sub dvgDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellDoubleClick
        CargarDatos()
    End Sub

    Private Sub dvgDatos_KeyDown(sender As Object, e As KeyEventArgs) Handles dvgDatos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Keeps the grid from moving to the next row before the code is read.
            e.SuppressKeyPress = True
            CargarDatos()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
