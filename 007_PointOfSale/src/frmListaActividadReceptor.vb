Imports MySql.Data.MySqlClient
''' <summary>
''' Lists the activities of the sale's customer (actividadesreceptor, IdCliente = PasaCodigo as set
''' by the caller) and hands the chosen code to CargarOtraActividaReceptor of the sale screen of
''' this terminal (configuracion.ModoUso).
''' </summary>
Public Class frmListaActividadReceptor

    Private Sub frmListaActividadReceptor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ds As New DataSet
            Call Conectar()
            Dim cmd As New MySqlCommand("select Codigo,Descripcion from actividadesreceptor where IdCliente = @IdCliente order by Id", Conexion)
            ' PasaCodigo holds the customer Id here. Seleccionar later overwrites it with the
            ' chosen activity code.
            cmd.Parameters.AddWithValue("@IdCliente", PasaCodigo)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(ds)
            ' Columns follow the SELECT, 0 Codigo and 1 Descripcion. A customer with no activities
            ' gives an empty grid.
            dvgDatos.DataSource = ds.Tables(0)
            Call FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar actividades: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Desconectar runs in Finally, on success or error.
            Call Desconectar()
        End Try
    End Sub

    Private Sub FormatoGrilla()
        With dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Descripcion"
            .Columns(0).Width = 100
            .Columns(1).Width = 450
        End With
    End Sub

    Private Sub Seleccionar()
        ' With no current row nothing is handed on and the form stays open.
        If dvgDatos.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione una actividad...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        PasaCodigo = dvgDatos.CurrentRow.Cells(0).Value.ToString()
        ' The screen is chosen by the terminal's mode, not by NombreForm: 1 Factura, 2
        ' Restaurante, 3 GestionTactil. Val returns 0 for text that does not start with a number,
        ' so then no screen is called and the form just closes.
        Select Case Val(ModoUso)
            Case 1
                frmFactura.CargarOtraActividaReceptor()
            Case 2
                frmRestaurante.CargarOtraActividaReceptor()
            Case 3
                frmGestionTactil.CargarOtraActividaReceptor()
        End Select
        Me.Close()
    End Sub

    Private Sub dvgDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgDatos.CellDoubleClick
        ' RowIndex is -1 on the header row, so a double-click there selects nothing.
        If e.RowIndex >= 0 Then Seleccionar()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Seleccionar()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
