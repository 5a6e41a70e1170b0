' Lists estimates with their client's trade name for a chosen date range in a grid and opens
' related estimate forms from the same screen. On load the form removes its Close command and
' fills the grid. CargarFacturas queries, binds the result and then calls FormatoGrilla, which
' formats the columns by the position they have in the SELECT. The buttons check Usuario.Tipo
' before opening other MDI children or dialogs. Print and email first put the selected row's Id
' into the shared PasaTipoDocumento and PasaCodigo values.
Imports MySql.Data.MySqlClient

Public Class frmMenuEstimados

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmMenuEstimados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 0 makes RemoveMenu treat &HF060 as the Close command ID (SC_CLOSE) rather than as a
        ' position in the window's system menu.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' With Close removed from the system menu, the title-bar close button is also disabled, so
        ' the form is left through cmdSalir.
        Dim menuHabilitado = RemoveMenu(hMenu, &HF060, 0)
        CargarFacturas()
    End Sub
    Private Sub CargarFacturas()
        ' The start is pinned to midnight and the end to 23:59:59, and BETWEEN includes both ends.
        ' So the whole of the first and last selected days is covered, even when the pickers hold
        ' a time of day.
        Dim fd As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim ff As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        ' Desconectar in Finally closes the connection whether the fill succeeds or raises an
        ' error.
        ConexionDB.Conectar()
        Dim sSQL As String = ""
        Try
            ' The column order here (Id, trade name, payment method, date, condition, total) is
            ' what FormatoGrilla's indexes 0 to 5 depend on. The inner join leaves out estimates
            ' whose IdCliente has no matching client.
            sSQL = "SELECT estimado.Id, " &
                "Clientes.NombreComercial, " &
                "estimado.MedioPago, " &
                "estimado.Fecha, " &
                "estimado.Condicion, " &
                "estimado.Total " &
                "FROM " &
                "Clientes " &
                "INNER JOIN estimado ON Clientes.Id = estimado.IdCliente " &
                "WHERE estimado.Fecha Between @fd And @ff"
            Dim cmd As New MySqlCommand(sSQL, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@fd", fd)
            cmd.Parameters.AddWithValue("@ff", ff)
            Dim da As New MySqlDataAdapter(cmd)
            Dim dt As New DataTable
            da.Fill(dt)
            Me.dvgDatos.DataSource = dt
            Call FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub FormatoGrilla()
        With Me.dvgDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Factura"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Tipo"
            .Columns(3).HeaderText = "Fecha"
            .Columns(4).HeaderText = "Estado"
            .Columns(5).HeaderText = "Total"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Shows group separators and two decimals, so 1234.5 appears as 1,234.50 in a culture
            ' that uses these separators.
            .Columns(5).DefaultCellStyle.Format = "0,0.00"
            ' This lookup uses the DataTable column name from the query, not the header text set
            ' above.
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(0).Width = 110
            .Columns(1).Width = 350
            .Columns(2).Width = 120
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 120
        End With
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub btnSubir_Click(sender As Object, e As EventArgs) Handles btnSubir.Click
        ' Upload and download allow only user types 1 and 2. Printing and the estimate form also
        ' admit type 3.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmUploadEstimados.MdiParent = Form1
            frmUploadEstimados.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnBajar_Click(sender As Object, e As EventArgs) Handles btnBajar.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmDownloadEstimados.MdiParent = Form1
            frmDownloadEstimados.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Call CargarFacturas()
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Or Usuario.Tipo = 3 Then
            If dvgDatos.RowCount = 0 Then
                MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
            PasaTipoDocumento = "Estimado"
            ' Cell 0 holds estimado.Id. The shared values are set before the dialog opens, so they
            ' describe the row selected at that moment.
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            Dim oT As New frmImprimirDocumentoEstimado
            oT.ShowDialog()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdProductos_Click(sender As Object, e As EventArgs) Handles cmdProductos.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Or Usuario.Tipo = 3 Then
            frmEstimado.MdiParent = Form1
            frmEstimado.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdEmail_Click(sender As Object, e As EventArgs) Handles cmdEmail.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            If dvgDatos.RowCount = 0 Then
                MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The grid can have rows yet no current row, for example when nothing is selected.
            If dvgDatos.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione una fila válida.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            PasaTipoDocumento = "Estimado"
            PasaCodigo = Convert.ToString(dvgDatos.CurrentRow.Cells(0).Value)
            With frmCorreosDocumentos
                .MdiParent = Form1
                .Show()
                ' Show leaves an already open instance where it is, so BringToFront raises it
                ' above the other MDI children.
                .BringToFront()
            End With
            Exit Sub
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
