' Lists document records from the FacturaElectronica table for a date range, optionally filtered
' by send status, in the dgvLista grid. The search button picks one of three loaders by radio
' button. Each loader joins its own document table with Clientes and FacturaElectronica, fills the
' shared DataView dv and binds it to the grid, then formats, counts and colours the rows.
' FormatoGrid, ColorearLinea and the click handlers all depend on the fixed column order of those
' SELECT lists. Other handlers pass the current row's consecutive number to an XML viewer form,
' copy a row's key into txtClave, or open a lookup web page.
Imports MySql.Data.MySqlClient

Public Class frmReporteFacturaElectronica
    ''' <summary>
    ''' Win32 imports, used only on load to take the Close item out of the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Shared by all three loaders. Each search replaces its Table, so the grid shows only the
    ''' latest result.
    ''' </summary>
    Dim dv As New DataView
    ''' <summary>
    ''' Holds the query text built by whichever loader ran last.
    ''' </summary>
    Dim SqlQuery As String


    Private Sub frmReporteFacturaElectronica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Menu As Integer
        ' &HF060 is the standard Win32 command id for the system menu's Close item.
        Dim SC_CLOSE As Integer = &HF060
        Dim res As Integer

        Menu = GetSystemMenu(Me.Handle, 0) 'get the handle of this window
        ' With flag &H0 RemoveMenu reads the second argument as a command id, so SC_CLOSE
        ' picks the Close item wherever it sits in the system menu.
        res = RemoveMenu(Menu, SC_CLOSE, &H0) 'remove the close button

        CargarcmbEstado()

    End Sub

    ''' <summary>
    ''' Each checked button runs its own loader. If none is checked, nothing is loaded and the grid
    ''' keeps its previous contents.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        If RadioButton1.Checked = True Then CargarFacturas()
        If RadioButton2.Checked = True Then CargarNotaCredito()
        If RadioButton3.Checked = True Then CargarTiquetes()
    End Sub

    Private Sub CargarFacturas()
        Dim FechaInicio As String
        Dim FechaFin As String

        ' Both ends are widened to whole days. A start day D becomes "D 00:00:00" and an end day E
        ' becomes "E 23:59:59", so BETWEEN includes every time on both end days.
        FechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        FechaFin = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        If cmbEstado.Text.Trim = "Procesando" Or cmbEstado.Text.Trim = "Pendiente" Or cmbEstado.Text.Trim = "Fallido" Or
            cmbEstado.Text.Trim = "Correcto" Then
            ' TipoDocumento=1 keeps only FacturaElectronica rows of the kind stored in Factura.
            ' The join pairs Factura.Id with ConsecutivoInterno.
            SqlQuery = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda
                        FROM Factura INNER JOIN (Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente) ON Factura.Id = FacturaElectronica.ConsecutivoInterno
                        WHERE Factura.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=1 AND FacturaElectronica.EstadoEnvio=@Estado"
        Else
            ' Same join and date filter without the status condition. The nested join without
            ' parentheses pairs the tables the same way.
            SqlQuery = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
                        FROM Factura INNER JOIN Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente ON Factura.Id = FacturaElectronica.ConsecutivoInterno WHERE Factura.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=1"


        End If
        ' The connection must be open, or at least created, before the adapter takes
        ' ConexionDB.Conexion.
        ConexionDB.Conectar()

        Dim dacProduct As New MySqlDataAdapter(SqlQuery, ConexionDB.Conexion)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaFin", FechaFin)
        ' @Estado is added on both branches. The unfiltered query has no placeholder for it, so it
        ' has no effect there.
        dacProduct.SelectCommand.Parameters.AddWithValue("@Estado", cmbEstado.Text)
        Dim dstProduct As New DataSet
        ' Fill adds Tables(0) with its columns even when no row matches. The grid then shows an
        ' empty list instead of failing on Tables(0).
        dacProduct.Fill(dstProduct)
        dv.Table = dstProduct.Tables(0)
        dgvLista.DataSource = dv
        ' Sorts by the first column's name, the Id column, so rows appear in ascending Id order.
        dv.Sort = dgvLista.Columns(0).Name
        ' Must run after binding, because the grid columns only exist once the DataSource is set.
        FormatoGrid()
        ConexionDB.Desconectar()
        lblCount.Text = dgvLista.Rows.Count
        ' Runs after binding because it reads the bound cell values.
        ColorearLinea()
    End Sub

    ''' <summary>
    ''' Same steps as CargarFacturas, run against the Tiquete table with TipoDocumento=4.
    ''' </summary>
    Private Sub CargarTiquetes()
        Dim FechaInicio As String
        Dim FechaFin As String

        FechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        FechaFin = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        If cmbEstado.Text.Trim = "Procesando" Or cmbEstado.Text.Trim = "Pendiente" Or cmbEstado.Text.Trim = "Fallido" Or
            cmbEstado.Text.Trim = "Correcto" Then
            SqlQuery = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda
                        FROM Tiquete INNER JOIN (Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente) ON Tiquete.Id = FacturaElectronica.ConsecutivoInterno
                        WHERE Tiquete.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=4 AND FacturaElectronica.EstadoEnvio=@Estado"
        Else
            SqlQuery = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
                        FROM Tiquete INNER JOIN Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente ON Tiquete.Id = FacturaElectronica.ConsecutivoInterno WHERE Tiquete.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=4"


        End If
        ConexionDB.Conectar()

        Dim dacProduct As New MySqlDataAdapter(SqlQuery, ConexionDB.Conexion)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaFin", FechaFin)
        dacProduct.SelectCommand.Parameters.AddWithValue("@Estado", cmbEstado.Text)
        Dim dstProduct As New DataSet
        dacProduct.Fill(dstProduct)
        dv.Table = dstProduct.Tables(0)
        dgvLista.DataSource = dv
        dv.Sort = dgvLista.Columns(0).Name
        FormatoGrid()
        ConexionDB.Desconectar()
        lblCount.Text = dgvLista.Rows.Count
        ColorearLinea()
    End Sub

    ''' <summary>
    ''' Same steps as CargarFacturas, run against the NotaCredito table with TipoDocumento=3.
    ''' </summary>
    Private Sub CargarNotaCredito()
        Dim FechaInicio As String
        Dim FechaFin As String

        FechaInicio = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        FechaFin = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        If cmbEstado.Text.Trim = "Procesando" Or cmbEstado.Text.Trim = "Pendiente" Or cmbEstado.Text.Trim = "Fallido" Or
            cmbEstado.Text.Trim = "Correcto" Then
            SqlQuery = "SELECT NotaCredito.Id, Clientes.NombreComercial, NotaCredito.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda
                        FROM NotaCredito INNER JOIN (Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente) ON NotaCredito.Id = FacturaElectronica.ConsecutivoInterno
                        WHERE NotaCredito.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=3 AND FacturaElectronica.EstadoEnvio=@Estado"
        Else
            SqlQuery = "SELECT NotaCredito.Id, Clientes.NombreComercial, NotaCredito.Fecha, FacturaElectronica.TipoDocumento, FacturaElectronica.EstadoEnvio, FacturaElectronica.RespuestaHacienda, FacturaElectronica.ConsecutivoHacienda, FacturaElectronica.ClaveHacienda 
                        FROM NotaCredito INNER JOIN Clientes INNER JOIN FacturaElectronica ON Clientes.Id = FacturaElectronica.IdCliente ON NotaCredito.Id = FacturaElectronica.ConsecutivoInterno WHERE NotaCredito.Fecha Between @FechaInicio And @FechaFin AND FacturaElectronica.TipoDocumento=3"


        End If
        ConexionDB.Conectar()

        Dim dacProduct As New MySqlDataAdapter(SqlQuery, ConexionDB.Conexion)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        dacProduct.SelectCommand.Parameters.AddWithValue("@FechaFin", FechaFin)
        dacProduct.SelectCommand.Parameters.AddWithValue("@Estado", cmbEstado.Text)
        Dim dstProduct As New DataSet
        dacProduct.Fill(dstProduct)
        dv.Table = dstProduct.Tables(0)
        dgvLista.DataSource = dv
        dv.Sort = dgvLista.Columns(0).Name
        FormatoGrid()
        ConexionDB.Desconectar()
        lblCount.Text = dgvLista.Rows.Count
        ColorearLinea()
    End Sub

    ''' <summary>
    ''' Addresses columns by position, matching the SELECT order in all three loaders: Id, client
    ''' name, date, type, status, response, consecutive, key. Column 0 is headed "Factura" for
    ''' tickets and credit notes as well.
    ''' </summary>
    Private Sub FormatoGrid()
        With dgvLista
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Factura"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "Doc"
            .Columns(4).HeaderText = "Estado"
            .Columns(5).HeaderText = "Respuesta"
            .Columns(6).HeaderText = "Consecutivo"
            .Columns(7).HeaderText = "Clave"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Looked up by name. The bound column is called Fecha whichever table supplied it, so
            ' this works for all three loaders.
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(0).Width = 100
            .Columns(1).Width = 200
            .Columns(2).Width = 80
            .Columns(3).Width = 50
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 150
            .Columns(7).Width = 360

        End With
    End Sub

    Public Sub CargarcmbEstado()
        cmbEstado.Items.Clear()
        With cmbEstado
            .Items.Add("Todos")
            .Items.Add("Procesando")
            .Items.Add("Pendiente")
            .Items.Add("Fallido")
            .Items.Add("Correcto")
        End With
        cmbEstado.SelectedIndex = 0
    End Sub

    Private Sub cmdVerXml_Click(sender As Object, e As EventArgs) Handles cmdVerXml.Click
        If dgvLista.RowCount > 0 Then

            ' Column 6 is the consecutive number in the SELECT order. A null cell becomes an empty
            ' string. PasaCodigo is set before the viewer form is shown.
            PasaCodigo = Convert.ToString(dgvLista.CurrentRow.Cells(6).Value)
            ' Passes the three radio buttons to the viewer as its Tipos, together with the value
            ' in PasaCodigo.
            frmVerXmlVenta.Tipos = {RadioButton1, RadioButton2, RadioButton3}
            ' Shown as an MDI child of Form1, not as a separate window.
            frmVerXmlVenta.MdiParent = Form1
            frmVerXmlVenta.Show()
        End If
    End Sub

    ''' <summary>
    ''' Compares the text of column 5, the response column, with exact, case-sensitive matches.
    ''' "Aceptado" rows turn green-yellow, "Rechazado" rows turn red, and any other value keeps the
    ''' default row colour.
    ''' </summary>
    Private Sub ColorearLinea()
        Dim i As Integer
        ' Walks every grid row by index. Setting a row's DefaultCellStyle colours all of its
        ' cells.
        For i = 0 To dgvLista.RowCount - 1
            If Convert.ToString(dgvLista.Rows(i).Cells(5).Value) = "Aceptado" Then
                dgvLista.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
            ElseIf Convert.ToString(dgvLista.Rows(i).Cells(5).Value) = "Rechazado" Then
                dgvLista.Rows(i).DefaultCellStyle.BackColor = Color.Red
            ElseIf Convert.ToString(dgvLista.Rows(i).Cells(5).Value) = "Rechazado" Then
                dgvLista.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next i
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Clears the shared RespuestaH value before the form closes.
        RespuestaH = ""
        Close()
    End Sub

    Private Sub btnConsultaFactura_Click(sender As Object, e As EventArgs) Handles btnConsultaFactura.Click
        ConsultarFacturaManual()
    End Sub

    Private Sub ConsultarFacturaManual()
        Try
            ' Opens the lookup page through the shell, so it appears in the system's default
            ' browser.
            Process.Start("https://atv.hacienda.go.cr/ATV/frmConsultaFactura.aspx")
        Catch ex As Exception
            ' A failure to start the browser is only reported to the user, and the form stays
            ' usable.
            MessageBox.Show("Error al abrir navegador: " & ex.Message)
        End Try
    End Sub

    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick
        ' Verificar que el usuario no haya hecho clic en un encabezado o celda vacía
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        ' Verificar que haya una fila seleccionada y la columna exista
        If dgvLista.CurrentRow Is Nothing Then Exit Sub
        If dgvLista.Columns.Count <= 2 Then
            MessageBox.Show("La columna 2 no existe en el DataGridView")
            Exit Sub
        End If

        ' Column 7 is the key column in the SELECT order. A Nothing value leaves txtClave empty
        ' rather than throwing.
        Dim valor As Object = dgvLista.CurrentRow.Cells(7).Value
        txtClave.Text = If(valor IsNot Nothing, valor.ToString(), String.Empty)
    End Sub
End Class
