Imports System.IO
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

''' <summary>
''' Moves estimates in: the JSON files frmUploadEstimados wrote to the shared folder are saved as new
''' estimates here (new Ids, same client Id, dates and lines), then moved to its Procesados subfolder
''' so none is taken twice.
''' </summary>
Public Class frmDownloadEstimados
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Each name is both an estimado column and a column of the file's estimado table. The same
    ''' array builds the column list and the parameter list in BajarEstimado, so their order always
    ''' matches. Id is not among them, so the database gives each estimate a new one. A name missing
    ''' from the file makes est(campo) throw, and that file is rolled back.
    ''' </summary>
    Private ReadOnly CamposEstimado() As String = {"IdCliente", "MedioPago", "Fecha", "Hora", "Condicion", "Estado", "IdCaja", "IdCajero", "SubTotal", "DescTotal", "Exento", "Gravado", "ImpVenta", "Total", "CodigoReferencia", "ClaveReferencia", "CodigoMoneda", "CodigoPago", "Plazo", "ImpServ"}
    ''' <summary>
    ''' Detail columns copied from each estimadodetalle row. IdEstimado is left out because
    ''' BajarEstimado sets it from the new header Id.
    ''' </summary>
    Private ReadOnly CamposDetalle() As String = {"IdProducto", "Cantidad", "Precio", "Impuesto", "Descuento", "MontoDescuento", "TotalLinea"}

    Private Sub frmDownloadEstimados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Takes one entry off the form's system menu before the pending files are listed.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        txtCarpeta.Text = FolderSalida & "NubeXml"
        CargarArchivos()
    End Sub

    ''' <summary>
    ''' Json.NET turns each top-level array of the file into a table of the DataSet, named after its
    ''' property, such as estimado and estimadodetalle. A missing or malformed file throws to the
    ''' caller.
    ''' </summary>
    Private Shared Function LeerArchivo(archivo As String) As DataSet
        Return JsonConvert.DeserializeObject(Of DataSet)(File.ReadAllText(archivo))
    End Function

    ''' <summary>
    ''' Lists the estimate files waiting in the folder.
    ''' </summary>
    Private Sub CargarArchivos()
        Dim dt As New DataTable
        dt.Columns.Add("Archivo")
        dt.Columns.Add("Cliente")
        dt.Columns.Add("Fecha", GetType(Date))
        dt.Columns.Add("Total", GetType(Double))
        Try
            If Directory.Exists(txtCarpeta.Text) Then
                ' Only the top folder is searched, so files already moved to Procesados are not
                ' listed again.
                For Each archivo As String In Directory.GetFiles(txtCarpeta.Text, "Estimado_*.json")
                    ' Only the first estimado row is read. A file without that table or row
                    ' throws, the Catch below ends the loop, and files after it are not listed.
                    Dim r As DataRow = LeerArchivo(archivo).Tables("estimado").Rows(0)
                    dt.Rows.Add(Path.GetFileName(archivo), r("IdCliente"), r("Fecha"), r("Total"))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error al leer los archivos: " & ex.Message)
        End Try
        dgvDatos.DataSource = dt
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Column indexes follow the Add order above: 0 Archivo, 1 Cliente, 2 Fecha, 3 Total.
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(3).DefaultCellStyle.Format = "0,0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).Width = 400
            .Columns(1).Width = 120
            .Columns(2).Width = 120
            .Columns(3).Width = 120
        End With
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        CargarArchivos()
    End Sub

    Private Sub btnCarpeta_Click(sender As Object, e As EventArgs) Handles btnCarpeta.Click
        FolderBrowserDialog1.SelectedPath = txtCarpeta.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtCarpeta.Text = FolderBrowserDialog1.SelectedPath
            CargarArchivos()
        End If
    End Sub

    Private Sub btnBajar_Click(sender As Object, e As EventArgs) Handles btnBajar.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim n As Integer = 0
        Try
            Dim procesados As String = Path.Combine(txtCarpeta.Text, "Procesados")
            ' CreateDirectory does nothing when the folder already exists.
            Directory.CreateDirectory(procesados)
            ' One connection serves every file, while each file gets its own transaction in
            ' BajarEstimado.
            Using conn As New MySqlConnection(ConexionDB.CadenaConexion)
                conn.Open()
                ' The files are taken from the grid as last listed, not from a new read of the
                ' folder.
                For Each fila As DataGridViewRow In dgvDatos.Rows
                    Dim nombre As String = Convert.ToString(fila.Cells(0).Value)
                    Dim archivo As String = Path.Combine(txtCarpeta.Text, nombre)
                    BajarEstimado(conn, LeerArchivo(archivo))
                    ' The file is moved only after BajarEstimado has committed, so a file whose
                    ' insert fails stays in the folder. Overwrite True lets a same-named file
                    ' already in Procesados be replaced.
                    File.Copy(archivo, Path.Combine(procesados, nombre), True)
                    File.Delete(archivo)
                    n += 1
                Next
            End Using
            MessageBox.Show("Estimados bajados: " & n, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' An error ends the loop. Files before it are saved and moved, while the failing one
            ' and the rest stay waiting.
            MessageBox.Show("Error al bajar los estimados: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Relists so the grid shows only the files still in the folder.
        CargarArchivos()
    End Sub

    ''' <summary>
    ''' Inserts the estimate and its lines in one transaction, so a bad file leaves nothing behind.
    ''' </summary>
    Private Sub BajarEstimado(conn As MySqlConnection, ds As DataSet)
        Dim est As DataRow = ds.Tables("estimado").Rows(0)
        ' Leaving the Using without Commit, as when an insert throws, rolls back the header and
        ' any lines already inserted.
        Using tr As MySqlTransaction = conn.BeginTransaction()
            ' Builds, for example, INSERT INTO estimado(IdCliente, MedioPago, ...) VALUES
            ' (@IdCliente, @MedioPago, ...), with every value sent as a parameter.
            Dim cmd As New MySqlCommand("INSERT INTO estimado(" & String.Join(", ", CamposEstimado) & ") VALUES (@" & String.Join(", @", CamposEstimado) & ")", conn, tr)
            For Each campo As String In CamposEstimado
                cmd.Parameters.AddWithValue("@" & campo, est(campo))
            Next
            cmd.ExecuteNonQuery()
            ' The Id the database gave the new header. Every line below points to it instead of to
            ' the Id in the file.
            Dim nuevoId As Long = cmd.LastInsertedId
            ' A file without a detail table still saves the header, with no lines.
            If ds.Tables.Contains("estimadodetalle") Then
                For Each linea As DataRow In ds.Tables("estimadodetalle").Rows
                    Dim cmd2 As New MySqlCommand("INSERT INTO estimadodetalle(IdEstimado, " & String.Join(", ", CamposDetalle) & ") VALUES (@IdEstimado, @" & String.Join(", @", CamposDetalle) & ")", conn, tr)
                    cmd2.Parameters.AddWithValue("@IdEstimado", nuevoId)
                    For Each campo As String In CamposDetalle
                        cmd2.Parameters.AddWithValue("@" & campo, linea(campo))
                    Next
                    cmd2.ExecuteNonQuery()
                Next
            End If
            tr.Commit()
        End Using
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
