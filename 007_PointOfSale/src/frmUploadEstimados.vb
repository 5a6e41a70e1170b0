Imports System.IO
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

''' <summary>
''' Moves estimates out: each estimate listed (estimado and its estimadodetalle lines) is written as
''' one JSON file to a shared folder, by default FolderSalida\NubeXml, where frmDownloadEstimados of
''' another point of sale picks it up.
''' </summary>
Public Class frmUploadEstimados
    ''' <summary>
    ''' Win32 declarations from user32; Load uses them to take the Close command off this window's
    ''' system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmUploadEstimados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' &HF060 is SC_CLOSE and flag 0 selects the item by command id, so the title-bar close box
        ' is disabled and the form is left to btnSalir.
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' The default range is today, from midnight to now; CargarEstimados widens both ends to
        ' whole days anyway.
        datInicio.Value = Now.Date
        datFinal.Value = Now
        ' No separator is added here, so the path is FolderSalida\NubeXml only when FolderSalida
        ' already ends with one.
        txtCarpeta.Text = FolderSalida & "NubeXml"
        CargarEstimados()
    End Sub

    Private Sub CargarEstimados()
        ' Both bounds become text with fixed times, so BETWEEN covers the whole first and last day
        ' whatever time the pickers hold. With datFinal at 15:40, an estimate saved at 18:00 that
        ' day is still listed.
        Dim fd As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim ff As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")
        Try
            ' Conectar opens the shared Conexion that the adapter uses. The Finally calls
            ' Desconectar even when the query fails.
            Conectar()
            ' The LEFT JOIN keeps estimates whose IdCliente has no client row, with a null name.
            ' The column order is relied on: FormatoGrilla formats by position, and btnSubir reads
            ' column 0 as the estimate Id.
            Dim da As New MySqlDataAdapter("SELECT estimado.Id, Clientes.NombreComercial, estimado.Fecha, estimado.Condicion, estimado.Total
                                            FROM estimado LEFT JOIN Clientes ON Clientes.Id = estimado.IdCliente
                                            WHERE estimado.Fecha BETWEEN @fd AND @ff ORDER BY estimado.Id", Conexion)
            da.SelectCommand.Parameters.AddWithValue("@fd", fd)
            da.SelectCommand.Parameters.AddWithValue("@ff", ff)
            Dim dt As New DataTable
            da.Fill(dt)
            dgvDatos.DataSource = dt
            ' This runs after binding because the grid builds its columns from the DataTable when
            ' DataSource is set.
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by index, so they must follow the SELECT order of CargarEstimados.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Estimado"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "Condicion"
            .Columns(4).HeaderText = "Total"
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' "0,0.00" groups thousands and keeps two decimals: 1234.5 shows as 1,234.50, using
            ' the current culture's separators.
            .Columns(4).DefaultCellStyle.Format = "0,0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).Width = 100
            .Columns(1).Width = 400
            .Columns(2).Width = 120
            .Columns(3).Width = 120
            .Columns(4).Width = 120
        End With
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        CargarEstimados()
    End Sub

    Private Sub btnCarpeta_Click(sender As Object, e As EventArgs) Handles btnCarpeta.Click
        FolderBrowserDialog1.SelectedPath = txtCarpeta.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtCarpeta.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnSubir_Click(sender As Object, e As EventArgs) Handles btnSubir.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim n As Integer = 0
        Try
            ' This also creates missing parent folders, and does nothing when the folder already
            ' exists.
            Directory.CreateDirectory(txtCarpeta.Text)
            ' One separate connection is opened once and shared by every SubirEstimado call; Using
            ' closes it even when an upload throws.
            Using conn As New MySqlConnection(ConexionDB.CadenaConexion)
                conn.Open()
                ' Every listed row is uploaded, not just the selected one. An exception on any row
                ' ends the loop in the Catch, so files already written stay and the count is not
                ' shown.
                For Each fila As DataGridViewRow In dgvDatos.Rows
                    SubirEstimado(conn, Convert.ToInt32(fila.Cells(0).Value))
                    n += 1
                Next
            End Using
            MessageBox.Show("Estimados subidos: " & n, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al subir los estimados: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Estimado_(IdCaja)_(Id).json: the till in the name keeps estimates of two points of sale
    ''' with the same Id apart. Uploading the same estimate again replaces its file.
    ''' </summary>
    Private Sub SubirEstimado(conn As MySqlConnection, id As Integer)
        ' Json.NET writes a DataSet as one object with a property per table, named by the Fill
        ' calls below: "estimado" holds the header row and "estimadodetalle" holds its lines.
        Dim ds As New DataSet("Estimado")
        Dim da As New MySqlDataAdapter("SELECT * FROM estimado WHERE Id = @Id", conn)
        da.SelectCommand.Parameters.AddWithValue("@Id", id)
        da.Fill(ds, "estimado")
        ' Lines ordered by Id keep that order in the file; an estimate without lines gives an
        ' empty array.
        Dim da2 As New MySqlDataAdapter("SELECT * FROM estimadodetalle WHERE IdEstimado = @Id ORDER BY Id", conn)
        da2.SelectCommand.Parameters.AddWithValue("@Id", id)
        da2.Fill(ds, "estimadodetalle")
        ' Rows(0) throws when the estimate no longer exists, which ends the whole upload. A null
        ' IdCaja becomes an empty string: Id 5 then gives Estimado__5.json, while IdCaja 914 gives
        ' Estimado_914_5.json.
        Dim caja As String = Convert.ToString(ds.Tables("estimado").Rows(0)("IdCaja"))
        ' WriteAllText overwrites any existing file of the same name.
        File.WriteAllText(Path.Combine(txtCarpeta.Text, "Estimado_" & caja & "_" & id & ".json"), JsonConvert.SerializeObject(ds, Formatting.Indented))
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
