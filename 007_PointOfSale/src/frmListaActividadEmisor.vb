Imports MySql.Data.MySqlClient
''' <summary>
''' Lists the issuer's activities (actividadesemisor) and hands the chosen code to
''' CargarOtraActividadEmisor of the sale screen named by Variables.NombreForm.
''' </summary>
Public Class frmListaActividadEmisor

    Private Sub frmListaActividadEmisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim da As MySqlDataAdapter
            Dim ds As New DataSet
            Call Conectar()
            ' Every activity is listed, with no filter, in Id order.
            da = New MySqlDataAdapter("select Codigo,Descripcion from actividadesemisor order by Id", Conexion)
            da.Fill(ds)
            ' Columns follow the SELECT, 0 Codigo and 1 Descripcion, which FormatoGrilla and
            ' Seleccionar rely on.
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
        ' With no current row, as when the list is empty, nothing is handed on and the form stays
        ' open.
        If dvgDatos.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione una actividad...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' PasaCodigo carries the activity code to the sale screen called below.
        PasaCodigo = dvgDatos.CurrentRow.Cells(0).Value.ToString()
        ' Only Factura, GestionTactil and Restaurante receive it; any other NombreForm just closes
        ' the list.
        Select Case NombreForm
            Case "Factura"
                frmFactura.CargarOtraActividadEmisor()
            Case "GestionTactil"
                frmGestionTactil.CargarOtraActividadEmisor()
            Case "Restaurante"
                frmRestaurante.CargarOtraActividadEmisor()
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
