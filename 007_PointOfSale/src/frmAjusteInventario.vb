Imports MySql.Data.MySqlClient

''' <summary>
''' Holds a physical-count list in dvgDatos; the grid rows are the only working state, filled one
''' product at a time or per supplier, and written to productos and kardex on save.
''' </summary>
Public Class frmAjusteInventario
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmAjusteInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gets this window's system menu and removes one entry from it by its command code before
        ' the grid is set up.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        PrepararGrilla()
    End Sub

    ''' <summary>
    ''' Columns: 0 Codigo, 1 Detalle, 2 Existencia (as read), 3 Conteo (the only editable one), 4 Costo.
    ''' </summary>
    Private Sub PrepararGrilla()
        ' The guard lets AgregarLinea call this before every line without adding a second set of
        ' columns; Limpiar clears rows only, so the columns survive it.
        If dvgDatos.Columns.Count > 0 Then Exit Sub
        With dvgDatos
            .Columns.Add("Codigo", "Codigo")
            .Columns.Add("Detalle", "Detalle")
            .Columns.Add("Existencia", "Existencia")
            .Columns.Add("Conteo", "Conteo fisico")
            .Columns.Add("Costo", "Costo")
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            For i As Integer = 0 To 4
                ' Only i = 3 gives False, so the count is the one cell a user can type into; code,
                ' detail, stock and cost stay as read.
                .Columns(i).ReadOnly = (i <> 3)
            Next
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(0).Width = 150
            .Columns(1).Width = 420
            .Columns(2).Width = 110
            .Columns(3).Width = 110
            .Columns(4).Width = 100
        End With
    End Sub

    Private Sub AgregarLinea(codigo As String, detalle As String, existencia As Double, costo As Double)
        PrepararGrilla()
        ' A product already in the list keeps its line and count.
        For Each fila As DataGridViewRow In dvgDatos.Rows
            ' Codes are compared as exact text; Convert.ToString turns an empty cell into an empty
            ' string rather than failing.
            If Convert.ToString(fila.Cells(0).Value) = codigo Then Exit Sub
        Next
        ' Stock goes into both column 2 and column 3, so a new line starts with its count equal to
        ' its stock, for example 12 and 12, and btnGuardar skips it until the count is edited.
        dvgDatos.Rows.Add(codigo, detalle, existencia, existencia, costo)
    End Sub

    ''' <summary>
    ''' Called by frmListaProductos (NombreForm "AjusteInventario") with the code in PasaCodigo.
    ''' </summary>
    Public Sub CargarProducto()
        CargarDatosProducto()
        ' Respuesta is read right after the lookup; when it is False neither the code box nor the
        ' grid changes.
        If Respuesta Then
            txtCodigo.Text = Producto.Codigo
            AgregarLinea(Producto.Codigo, Producto.Detalle, Producto.Existencia, Producto.Costo)
        End If
    End Sub

    ''' <summary>
    ''' Called by frmListaProveedores (NombreForm "AjustarInventario"): lists every product of the
    ''' supplier for a physical count.
    ''' </summary>
    Public Sub CargarProveedor()
        CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
        Try
            Conectar()
            Dim cmd As New MySqlCommand("SELECT Codigo, Detalle, Existencia, Costo FROM productos WHERE IdProveedor = @IdProveedor ORDER BY Codigo", Conexion)
            cmd.Parameters.AddWithValue("@IdProveedor", Proveedor.Id)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            For Each r As DataRow In dt.Rows
                ' A NULL stock or cost becomes 0, so such a product appears with 0 stock and 0
                ' count; products already listed keep their line, so a count edited earlier is not
                ' reset by loading the supplier.
                AgregarLinea(r("Codigo").ToString, r("Detalle").ToString, If(IsDBNull(r("Existencia")), 0, r("Existencia")), If(IsDBNull(r("Costo")), 0, r("Costo")))
            Next
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            ' Desconectar runs in Finally, so the shared connection is closed whether the load
            ' succeeded or the error box was shown.
            Desconectar()
        End Try
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' CargarProducto takes no argument; the trimmed code reaches it through PasaCodigo,
            ' the same way the product list hands a code back.
            PasaCodigo = txtCodigo.Text.Trim
            CargarProducto()
        End If
    End Sub

    Private Sub cmdProducto_Click(sender As Object, e As EventArgs) Handles cmdProducto.Click
        ' The product list and the supplier list learn the caller from different strings,
        ' AjusteInventario here and AjustarInventario in cmdBuscar_Click, and each must match what
        ' that list checks.
        NombreForm = "AjusteInventario"
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "AjustarInventario"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub

    ''' <summary>
    ''' Sets each counted product's stock to its count and writes the difference to the kardex:
    ''' IdTransaccion 1 (entry) when stock rises, 2 (exit) when it falls. Lines left unchanged are skipped.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If dvgDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar....")
            Exit Sub
        End If
        For Each fila As DataGridViewRow In dvgDatos.Rows
            ' Every row is checked before anything is written, so one empty or non-numeric count
            ' stops the whole save with nothing changed.
            If Not IsNumeric(fila.Cells(3).Value) Then
                MessageBox.Show("Conteo no valido para el producto " & Convert.ToString(fila.Cells(0).Value), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        ' One Kardex object is reused for every line: date, document type, zero invoice and sale
        ' value, and note are set once, so all lines of one save share the same timestamp.
        Kardex = New clsKardex
        Kardex.Fecha = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
        Kardex.TipoDoc = "Ajuste"
        Kardex.IdFactura = 0
        Kardex.Venta = 0
        Kardex.Nota = If(txtNota.Text.Trim = "", "Ajuste de inventario", txtNota.Text.Trim)
        Dim ajustados As Integer = 0
        Try
            ' This Using block opens its own connection instead of the shared one; each UPDATE and
            ' INSERT runs as soon as its line is reached, so an error partway leaves earlier lines
            ' saved and the grid not cleared.
            Using conn As New MySqlConnection(ConexionDB.CadenaConexion)
                conn.Open()
                For Each fila As DataGridViewRow In dvgDatos.Rows
                    Dim existencia As Double = Convert.ToDouble(fila.Cells(2).Value)
                    Dim conteo As Double = Convert.ToDouble(fila.Cells(3).Value)
                    ' Exact Double comparison: a line whose count equals its stock writes nothing
                    ' and is not counted in ajustados.
                    If conteo = existencia Then Continue For

                    Kardex.IdProducto = Convert.ToString(fila.Cells(0).Value)
                    ' Worked case: stock 10, count 7 and cost 5 give IdTransaccion 2, Cantidad 3
                    ' and Total 15; a count of 13 would give IdTransaccion 1 with the same
                    ' quantity and total.
                    Kardex.IdTransaccion = If(conteo > existencia, 1, 2)
                    Kardex.Cantidad = Math.Abs(conteo - existencia)
                    Kardex.Costo = Convert.ToDouble(fila.Cells(4).Value)
                    Kardex.Total = Kardex.Cantidad * Kardex.Costo

                    Dim cmd As New MySqlCommand("UPDATE productos SET Existencia = @Existencia WHERE Codigo = @Codigo", conn)
                    ' Stock is set to the count itself, not moved by the difference, so the new
                    ' stock equals what was counted.
                    cmd.Parameters.AddWithValue("@Existencia", conteo)
                    cmd.Parameters.AddWithValue("@Codigo", Kardex.IdProducto)
                    cmd.ExecuteNonQuery()

                    Dim cmd2 As New MySqlCommand("INSERT INTO kardex(Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) 
                                                  VALUES(@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)", conn)
                    With cmd2.Parameters
                        .AddWithValue("@Fecha", Kardex.Fecha)
                        .AddWithValue("@IdTransaccion", Kardex.IdTransaccion)
                        .AddWithValue("@IdFactura", Kardex.IdFactura)
                        .AddWithValue("@Doc", Kardex.TipoDoc)
                        .AddWithValue("@IdProducto", Kardex.IdProducto)
                        .AddWithValue("@Cantidad", Kardex.Cantidad)
                        .AddWithValue("@Costo", Kardex.Costo)
                        .AddWithValue("@Venta", Kardex.Venta)
                        .AddWithValue("@Total", Kardex.Total)
                        .AddWithValue("@Nota", Kardex.Nota)
                    End With
                    cmd2.ExecuteNonQuery()
                    ajustados += 1
                Next
            End Using
            MessageBox.Show("Ajuste guardado con éxito (" & ajustados & " productos)", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Limpiar runs only after every line succeeded; on an error the grid stays as it was
            ' so the counts can be reviewed.
            Limpiar()
        Catch ex As MySqlException
            MessageBox.Show("Error en la base de datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Limpiar()
        dvgDatos.Rows.Clear()
        txtCodigo.Clear()
        txtNota.Clear()
        txtNombreProveedor.Clear()
        lblCodigoProveedor.Text = ""
    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        Limpiar()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
