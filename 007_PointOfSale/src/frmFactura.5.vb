' Loads a stored sales document or an estimate into the sale grid dgvDatos, and lets the cashier
' edit, export and validate it. The grid keeps a fixed column order: 0 product code, 1
' description, 2 quantity, 3 price, 4 discount percent, 5 tax, 6 discount amount, 7 line total.
' Every loader, the line editor and the JSON export rely on that order, and SumarTotales
' recomputes the totals after each change to the grid. Data moves between forms through the shared
' VariablesClases.Factura, Cliente and Detalle objects and through Variables.PasaCodigo, which
' callers must set before calling the loaders. Each database step opens the shared ConexionDB
' connection and closes it again in both its success and error paths.
Imports MessagingToolkit.QRCode.Codec
Imports MySql.Data
Imports Newtonsoft.Json


Partial Public Class frmFactura
    Inherits Form

    '------------------ Actualizar DESDE--------------------------
    Public Sub ConsultaFacturaClave()
        ''''cambio ya no reenviaremos
        Variables.Reenviado = True
        ' query stays empty when the label holds none of the four codes handled below.
        Dim query As String = ""

        'Limpia Factura para actualizar
        VariablesClases.Factura = New clsFactura
        'optiene los datos de la factura
        If lblCodigoReferencia.Text = "01" Then
            ' The reference code picks the header table: "01" Factura, "02" NotaDebito, "03"
            ' NotaCredito, "04" Tiquete; all four tables are read with the same column names
            ' below.
            query = "SELECT * FROM Factura WHERE Factura.Id = @Id"
        ElseIf lblCodigoReferencia.Text = "02" Then
            query = "SELECT * FROM NotaDebito WHERE NotaDebito.Id = @Id"
        ElseIf lblCodigoReferencia.Text = "03" Then
            query = "SELECT * FROM NotaCredito WHERE NotaCredito.Id = @Id"
        ElseIf lblCodigoReferencia.Text = "04" Then
            query = "SELECT * FROM Tiquete WHERE Tiquete.Id = @Id"
        End If
        Try
            ConexionDB.Conectar()
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(query, ConexionDB.Conexion)
            ' Precondition: Variables.PasaCodigo must already hold the Id of the document to
            ' reload.
            cmd.Parameters.AddWithValue("@Id", Variables.PasaCodigo)
            Dim datareader As MySql.Data.MySqlClient.MySqlDataReader
            datareader = cmd.ExecuteReader
            ' Only the first matching row is used; if none matches, Factura stays the empty object
            ' created above, and its Id still drives the detail query.
            If datareader.Read Then
                VariablesClases.Factura.Id = datareader("Id").ToString
                VariablesClases.Factura.IdCliente = datareader("IdCliente").ToString
                VariablesClases.Factura.MedioPago = datareader("MedioPago").ToString
                VariablesClases.Factura.Fecha = datareader("Fecha").ToString
                VariablesClases.Factura.Hora = datareader("Hora").ToString
                VariablesClases.Factura.Condicion = datareader("Condicion").ToString
                VariablesClases.Factura.Estado = datareader("Estado").ToString
                VariablesClases.Factura.IdCaja = datareader("IdCaja").ToString
                VariablesClases.Factura.IdCajero = datareader("IdCajero").ToString
                ' CDbl fails on a DBNull amount, which ends in the Catch and aborts the whole load
                ' before the client or any lines are loaded.
                VariablesClases.Factura.SubTotal = CDbl(datareader("SubTotal"))
                VariablesClases.Factura.TotalDescuento = CDbl(datareader("DescTotal"))
                VariablesClases.Factura.TotalExento = CDbl(datareader("Exento"))
                VariablesClases.Factura.TotalGravado = CDbl(datareader("Gravado"))
                VariablesClases.Factura.TotalImpuesto = CDbl(datareader("ImpVenta"))
                VariablesClases.Factura.TotalFactura = CDbl(datareader("Total"))
                VariablesClases.Factura.CodigoReferencia = datareader("CodigoReferencia").ToString
                VariablesClases.Factura.ClaveReferencia = datareader("ClaveReferencia").ToString
                VariablesClases.Factura.CodigoMoneda = datareader("CodigoMoneda").ToString
                VariablesClases.Factura.CodigoPago = datareader("CodigoPago").ToString
                VariablesClases.Factura.Plazo = datareader("Plazo").ToString
                VariablesClases.Factura.ImpuestoServicio = CDbl(datareader("ImpServ").ToString)
                VariablesClases.Factura.ActividadEmisor = datareader("ActividadEmisor").ToString()
                VariablesClases.Factura.ActividadReceptor = datareader("ActividadReceptor").ToString()
            End If
            ' The reader is closed before the shared connection is released.
            datareader.Close()
            cmd.Dispose()

            ConexionDB.Desconectar()
        Catch ex As Exception
            ConexionDB.Desconectar()
            MsgBox("No se puede abrir la conexión !  " & ex.ToString())
            ' Leaving here keeps the grid and the client fields unchanged after a failed header
            ' read.
            Exit Sub
        End Try

        ' PasaCodigo is reused as the hand-off to CargarDatosCliente, so the document Id it held
        ' is overwritten with the client Id.
        Variables.PasaCodigo = VariablesClases.Factura.IdCliente
        ConsultasSQL.CargarDatosCliente()
        txtNombreCliente.Text = VariablesClases.Cliente.NombreComercial
        lblCodigoCliente.Text = VariablesClases.Cliente.Id

        'Carga la actividad del Receptor
        lblActividadEmisor.Text = VariablesClases.Factura.ActividadEmisor
        ' Both activity labels come from the stored header, not from the client's current record.
        lblActividadReceptor.Text = VariablesClases.Factura.ActividadReceptor

        Try
            'optiene los datos de la factura para los detalles
            ConexionDB.Conectar()
            If lblCodigoReferencia.Text = "01" Then
                ' The INNER JOIN on Productos.Codigo supplies each line's description, so lines
                ' whose product has no match in Productos are not returned.
                query = "SELECT FacturaDetalle.IdFactura, FacturaDetalle.IdProducto, Productos.Detalle, FacturaDetalle.Cantidad, FacturaDetalle.Precio, FacturaDetalle.Impuesto, FacturaDetalle.Descuento, FacturaDetalle.MontoDescuento, FacturaDetalle.TotalLinea FROM Productos INNER JOIN FacturaDetalle ON Productos.Codigo = FacturaDetalle.IdProducto WHERE (((FacturaDetalle.IdFactura)=" & VariablesClases.Factura.Id & "));"
            ElseIf lblCodigoReferencia.Text = "02" Then
                query = "SELECT NotaDebitoDetalle.IdNotaDebito, NotaDebitoDetalle.IdProducto, Productos.Detalle, NotaDebitoDetalle.Cantidad, NotaDebitoDetalle.Precio, NotaDebitoDetalle.Impuesto, NotaDebitoDetalle.Descuento, NotaDebitoDetalle.MontoDescuento, NotaDebitoDetalle.TotalLinea FROM Productos INNER JOIN NotaDebitoDetalle ON Productos.Codigo = NotaDebitoDetalle.IdProducto WHERE (((NotaDebitoDetalle.IdNotaDebito)=" & VariablesClases.Factura.Id & "));"
            ElseIf lblCodigoReferencia.Text = "03" Then
                query = "SELECT NotaCreditoDetalle.IdNotaCredito, NotaCreditoDetalle.IdProducto, Productos.Detalle, NotaCreditoDetalle.Cantidad, NotaCreditoDetalle.Precio, NotaCreditoDetalle.Impuesto, NotaCreditoDetalle.Descuento, NotaCreditoDetalle.MontoDescuento, NotaCreditoDetalle.TotalLinea FROM Productos INNER JOIN NotaCreditoDetalle ON Productos.Codigo = NotaCreditoDetalle.IdProducto WHERE (((NotaCreditoDetalle.IdNotaCredito)=" & VariablesClases.Factura.Id & "));"
            ElseIf lblCodigoReferencia.Text = "04" Then
                query = "SELECT TiqueteDetalle.IdTiquete, TiqueteDetalle.IdProducto, Productos.Detalle, TiqueteDetalle.Cantidad, TiqueteDetalle.Precio, TiqueteDetalle.Impuesto, TiqueteDetalle.Descuento, TiqueteDetalle.MontoDescuento, TiqueteDetalle.TotalLinea FROM Productos INNER JOIN TiqueteDetalle ON Productos.Codigo = TiqueteDetalle.IdProducto WHERE (((TiqueteDetalle.IdTiquete)=" & VariablesClases.Factura.Id & "));"
            End If
            Dim da As New MySqlClient.MySqlDataAdapter(query, ConexionDB.Conexion)
            Dim dt As New DataTable

            ' Fill loads every line into memory, so the connection can be closed before the grid
            ' is filled.
            da.Fill(dt)
            ConexionDB.Desconectar()
            ' One clsFactura is reused as scratch for every row; only its field values go into the
            ' grid.
            Dim detalle As New clsFactura
            For Each row As DataRow In dt.Rows
                detalle.IdProducto = row("IdProducto").ToString
                detalle.Detalle = row("Detalle").ToString
                detalle.Cantidad = CDbl(row("Cantidad").ToString)
                detalle.Precio = CDbl(row("Precio").ToString)
                detalle.Descuento = CDbl(row("Descuento").ToString)
                detalle.Impuesto = CDbl(row("Impuesto").ToString)
                detalle.MontoDescuento = CDbl(row("MontoDescuento").ToString)
                detalle.TotalLinea = CDbl(row("TotalLinea").ToString)
                ' Rows are appended in the grid's fixed column order; the grid is not cleared
                ' first, unlike in CargarEstimado.
                dgvDatos.Rows.Add(detalle.IdProducto, detalle.Detalle, detalle.Cantidad, detalle.Precio, detalle.Descuento, detalle.Impuesto, detalle.MontoDescuento, detalle.TotalLinea)
            Next
        Catch ex As Exception
            ConexionDB.Desconectar()
            MsgBox("No se puede abrir la conexión !  " & ex.ToString())
        End Try
        ' Totals are recomputed from the grid contents rather than taken from the stored header.
        SumarTotales()
        FormatoGrilla()

    End Sub

    ''teclas aceleradoras-----------------------------------------------------------------------------------
    Private Sub frmFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifiers, so Shift+F1 or Ctrl+F1 does not match; each match is routed
        ' through the button's own Click handler.
        If e.KeyData = Keys.F1 Then
            btnProductos.PerformClick()
        End If
        If e.KeyData = Keys.F2 Then
            btnClientes.PerformClick()
        End If
        If e.KeyData = Keys.F3 Then
            btnFacturas.PerformClick()
        End If
        If e.KeyData = Keys.F4 Then
            btnAbrirCajon.PerformClick()
        End If
        If e.KeyData = Keys.F5 Then
            btnBorrarLinea.PerformClick()
        End If
        If e.KeyData = Keys.F6 Then
            btnVerProducto.PerformClick()
        End If
        If e.KeyData = Keys.F7 Then
            btnCobro.PerformClick()
        End If
        If e.KeyData = Keys.F8 Then
            btnSalir.PerformClick()
        End If

    End Sub

    'Editar línea de venta desde el detalle
    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        ' Any failure here, such as a double-click with no current row, is caught and ignored
        ' silently.
        Try
            Dim fila As Integer = dgvDatos.CurrentRow.Index
            ' The edited row index is kept in the class-level row.
            row = fila
            Dim frmEditar As New frmEditarLineaVenta
            ''carga datos al formulario editar linea
            frmEditar.txtCodigo.Text = dgvDatos.Item(0, fila).Value.ToString
            frmEditar.txtDetalle.Text = dgvDatos.Item(1, fila).Value.ToString
            ' A fresh Detalle object holds the line's original values, shared with the edit
            ' dialog.
            VariablesClases.Detalle = New clsFactura
            VariablesClases.Detalle.Cantidad = CDbl(dgvDatos.Item(2, fila).Value)
            VariablesClases.Detalle.Precio = CDbl(dgvDatos.Item(3, fila).Value.ToString)
            VariablesClases.Detalle.Descuento = CDbl(dgvDatos.Item(4, fila).Value.ToString)
            VariablesClases.Detalle.Impuesto = CDbl(dgvDatos.Item(5, fila).Value.ToString)
            VariablesClases.Detalle.MontoDescuento = CDbl(dgvDatos.Item(6, fila).Value.ToString)
            VariablesClases.Detalle.TotalLinea = CDbl(dgvDatos.Item(7, fila).Value.ToString)
            ' Values are shown with two decimals, e.g. 2.5 appears as "2.50".
            frmEditar.txtCantidad.Text = VariablesClases.Detalle.Cantidad.ToString("0.00")
            frmEditar.txtPrecio.Text = VariablesClases.Detalle.Precio.ToString("0.00")
            frmEditar.txtDescuento.Text = VariablesClases.Detalle.Descuento.ToString("0.00")
            frmEditar.txtTarifa.Text = VariablesClases.Detalle.Impuesto.ToString("0.00")
            frmEditar.txtMontoDescuento.Text = VariablesClases.Detalle.MontoDescuento.ToString("0.00")
            frmEditar.txtImporte.Text = VariablesClases.Detalle.TotalLinea.ToString("0.00")
            ' ShowDialog blocks until the dialog closes; its text boxes are then copied back
            ' without checking how it was closed.
            frmEditar.ShowDialog()
            ' Cells receive the dialog's strings, not numbers; SumarTotales and CrearJson convert
            ' them back.
            dgvDatos.Rows(e.RowIndex).Cells(2).Value = frmEditar.txtCantidad.Text
            dgvDatos.Rows(e.RowIndex).Cells(3).Value = frmEditar.txtPrecio.Text
            dgvDatos.Rows(e.RowIndex).Cells(4).Value = frmEditar.txtDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(5).Value = frmEditar.txtTarifa.Text
            dgvDatos.Rows(e.RowIndex).Cells(6).Value = frmEditar.txtMontoDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(7).Value = frmEditar.txtImporte.Text

            SumarTotales()
            txtCodigo.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ' Evento que se dispara cuando se ha introducido algo en el textbox (txtCantidad)
    Private Sub txtCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtCantidad.TextChanged
        ' Caps the quantity at two decimals by truncating, not rounding: "12.345" becomes "12.34".
        Dim input As String = txtCantidad.Text
        If input.Contains(".") Then
            ' Only the period is treated as a decimal separator; in "1.2.3" only the text between
            ' the first and second period is checked.
            Dim parts As String() = input.Split("."c)
            If parts.Length > 1 Then
                'Si el Número de decimales es mayor que 2 solo permite 2
                If parts(1).Length > 2 Then
                    ' Assigning Text raises this event again; on that pass there are at most two
                    ' decimals, so nothing changes.
                    txtCantidad.Text = parts(0) & "." & parts(1).Substring(0, 2)
                    ' Setting Text moves the caret to the start, so it is put back at the end for
                    ' further typing.
                    txtCantidad.SelectionStart = txtCantidad.Text.Length ' Mueve cursor al final
                End If
            End If
        End If
    End Sub

    'crear archivo Json
    Public Sub CrearJson()
        Dim path As String = ""
        Dim stamp As String = ""    ''fecha
        Try
            'Crea el json

            Dim vFactura As New Json.Documento
            'asigna documento Encabezado
            vFactura.Id = VariablesClases.Factura.Consecutivo
            vFactura.IdCliente = VariablesClases.Factura.IdCliente
            vFactura.NombreCliente = VariablesClases.Cliente.NombreComercial
            vFactura.Email = VariablesClases.Cliente.CorreoElectronico
            vFactura.MedioPago = VariablesClases.Factura.MedioPago
            vFactura.Fecha = VariablesClases.Factura.Fecha
            vFactura.Hora = VariablesClases.Factura.Hora
            vFactura.Condicion = VariablesClases.Factura.Condicion
            vFactura.Estado = VariablesClases.Factura.Estado
            vFactura.IdCaja = VariablesClases.Factura.IdCaja
            vFactura.IdCajero = VariablesClases.Factura.IdCajero
            ' Amounts are taken from the total text boxes as displayed, so the file matches what
            ' is on screen.
            vFactura.SubTotal = txtSubTotal.Text
            vFactura.DescTotal = txtDescuento.Text
            vFactura.Exento = txtExento.Text
            vFactura.Gravado = txtGravado.Text
            vFactura.ImpVenta = txtImpuesto.Text
            vFactura.Total = txtTotal.Text
            vFactura.CodigoReferencia = VariablesClases.Factura.CodigoReferencia
            vFactura.ClaveReferencia = VariablesClases.Factura.ClaveReferencia
            vFactura.CodigoMoneda = VariablesClases.Factura.CodigoMoneda
            vFactura.CodigoPago = VariablesClases.Factura.CodigoPago
            vFactura.Plazo = VariablesClases.Factura.Plazo
            ' Taken from the ImpuestoServicio read from the row.
            vFactura.ImpServ = VariablesClases.Factura.ImpuestoServicio
            ''Carga el detalle
            vFactura.DetalleServicio = New Dictionary(Of Integer, Json.FacturaDetalle)
            ' Detail lines are keyed from 1 upward in grid order.
            Dim cont As Integer = 1
            For Each row As DataGridViewRow In dgvDatos.Rows
                Dim vDetalle As New Json.FacturaDetalle
                ' A row whose first two cells are empty throws here, which sends control to the
                ' Catch, and no file is written.
                vDetalle.IdProducto = row.Cells(0).Value.ToString '' producto
                vDetalle.Detalle = row.Cells(1).Value.ToString '' detalle
                vDetalle.Cantidad = Convert.ToDouble(row.Cells(2).Value)  '' cantidad
                vDetalle.Precio = Convert.ToDouble(row.Cells(3).Value) '' precio 
                vDetalle.Descuento = Convert.ToDouble(row.Cells(4).Value) '' descuento 
                vDetalle.Impuesto = Convert.ToDouble(row.Cells(5).Value) '' impuesto 
                vDetalle.MontoDescuento = Convert.ToDouble(row.Cells(6).Value) '' monto descuento 
                vDetalle.TotalLinea = Convert.ToDouble(row.Cells(7).Value) '' importe
                vFactura.DetalleServicio.Add(cont, vDetalle)
                cont = cont + 1
            Next
            vFactura.Electronica = New Json.Electronica
            vFactura.Electronica.IdInterno = ""
            ' TipoDoc comes from the header; IdInterno is always sent blank.
            vFactura.Electronica.TipoDoc = VariablesClases.Factura.TipoDocumento

            ''crea el Json
            stamp = Format(CDate(VariablesClases.Factura.Fecha), "yyyy-MM-dd HH-mm-ss")
            ' stamp was built from Fecha through CDate, so its time part comes from Fecha, not
            ' Hora; a date-only value yields "00-00-00". It uses dashes because colons are not
            ' allowed in Windows file names.
            Dim Data As String = JsonConvert.SerializeObject(vFactura)
            ' The file name joins the document type text, the stamp and the displayed total inside
            ' a Json folder under the program's folder; that folder must exist, or the writer
            ' throws.
            path = Application.StartupPath & "\Json\" & cmbDocumento.Text & " " & stamp & " Total " & txtTotal.Text & ".json"
            ' The writer opens in append mode, so exporting the same document twice adds a second
            ' JSON line to the same file.
            Dim sw As New System.IO.StreamWriter(path, True)
            '' Escribe el texto
            sw.WriteLine(Data)
            sw.Close()
        Catch ex As Exception
            ' Every failure, including a bad grid value or a bad date, ends in this one generic
            ' message.
            MsgBox("Error al escribir el Archivo..!", vbCritical, "Error")
        End Try

    End Sub
    'FIN FUNCIONES

    '------nueva opcion abre el form nuevo o edita 
    Private Sub btnNuevoCliente_Click(sender As Object, e As EventArgs) Handles btnNuevoCliente.Click
        ' The default form instance is shown as an MDI child of Form1, so repeated clicks reuse
        ' the same form.
        frmRegistroClientesNuevo.MdiParent = Form1
        frmRegistroClientesNuevo.Show()
    End Sub

    'lee la cadena del qr y lo genera para mostrar y despliega con picQRCode
    Private Sub GerarQRCode()
        ' Variables.Clave must be set beforehand; an empty or whitespace value only shows a
        ' notice.
        If String.IsNullOrWhiteSpace(Variables.Clave) = True Then
            MessageBox.Show("Introduzca un texto para generar el código QR", "Aviso",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                Dim encoder As QRCodeEncoder = New QRCodeEncoder
                Dim img As Bitmap = encoder.Encode(Variables.Clave)

                picQRCode.Image = img
                ' The second picture box gets its own copy, so the two controls never share one
                ' Bitmap.
                picImagem.Image = DirectCast(img.Clone, Bitmap)
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Error",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''cargar precios plus
    Private Sub cmdPlus_Click(sender As Object, e As EventArgs) Handles cmdPlus.Click
        ' The shared NombreForm marker is set to "Factura" before the price list opens.
        Variables.NombreForm = "Factura"
        ' The current client's price level is passed to the list through its label.
        frmListaPlus.lblPrecio.Text = VariablesClases.Cliente.Precio
        frmListaPlus.MdiParent = Form1
        frmListaPlus.Show()
        txtCodigo.Focus()
    End Sub

    Private Sub btnDolar_Click(sender As Object, e As EventArgs) Handles btnDolar.Click
        ' A new instance is created and shown modally on every click.
        Dim frmPrecioDolar As New frmPrecioDolar()
        frmPrecioDolar.ShowDialog()
    End Sub

    ''Boton cargar estimados
    Private Sub btnEstimados_Click(sender As Object, e As EventArgs) Handles btnEstimados.Click
        Variables.NombreForm = "Factura"
        frmListaEstimados.MdiParent = Form1
        frmListaEstimados.Show()
    End Sub
    ''' <summary>
    ''' Loads an estimate by Id: first its client, then its lines, which replace the grid contents;
    ''' totals and the entry fields are reset afterwards.
    ''' </summary>
    Public Sub CargarEstimado(numeroFactura As Integer)
        Try
            ' Ingresa los valores del query
            ConexionDB.Conectar()

            Dim queryId As String = "SELECT IdCliente FROM estimado WHERE Id = @Id"
            Using cmdId As New MySql.Data.MySqlClient.MySqlCommand(queryId, ConexionDB.Conexion)
                cmdId.Parameters.AddWithValue("@Id", numeroFactura)

                ' ExecuteScalar returns Nothing when no estimate matches, and DBNull when it
                ' matches but has no client.
                Dim resultadoId = cmdId.ExecuteScalar()

                If resultadoId IsNot Nothing AndAlso Not IsDBNull(resultadoId) Then
                    Variables.PasaCodigo = Convert.ToInt32(resultadoId)
                Else
                    MsgBox("No se encontró el IdCliente para el Id especificado.", MsgBoxStyle.Exclamation, "Aviso")
                    ' Exit Sub inside the Try still runs the Finally, so the connection is
                    ' released.
                    Exit Sub
                End If

            End Using

            ' The connection is closed before CargarCliente and opened again for the lines query.
            ConexionDB.Desconectar()

            CargarCliente()

            ' Carga de la Factura
            Dim queryCompleto As String = "
            SELECT 
                ed.IdProducto, 
                p.Detalle AS ProductoDetalle, 
                ed.Cantidad, 
                ed.Precio, 
                ed.Descuento, 
                ed.Impuesto, 
                ed.MontoDescuento,
                ed.TotalLinea
            FROM estimadodetalle ed
            LEFT JOIN productos p ON ed.IdProducto = p.Codigo
            WHERE ed.IdEstimado = @Id;"

            ' The LEFT JOIN keeps lines whose product is missing from productos; DBNull.ToString
            ' then gives an empty description.
            ConexionDB.Conectar()

            Using cmd As New MySql.Data.MySqlClient.MySqlCommand(queryCompleto, ConexionDB.Conexion)
                cmd.Parameters.AddWithValue("@Id", numeroFactura)

                Using reader As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader()
                    ' The grid is cleared only once the lines reader is open, so a failed query
                    ' leaves the previous lines.
                    dgvDatos.Rows.Clear()

                    While reader.Read()
                        ' Convert.ToDecimal throws on a NULL amount, which stops the loop and
                        ' reaches the Catch with the rows added so far.
                        dgvDatos.Rows.Add(
                            reader("IdProducto").ToString,
                            reader("ProductoDetalle").ToString,
                            Convert.ToDecimal(reader("Cantidad")),
                            Convert.ToDecimal(reader("Precio")),
                            Convert.ToDecimal(reader("Descuento")),
                            Convert.ToDecimal(reader("Impuesto")),
                            Convert.ToDecimal(reader("MontoDescuento")),
                            Convert.ToDecimal(reader("TotalLinea"))
                        )
                    End While
                End Using
            End Using

            ' Carga los cambios 
            FormatoGrilla()

            ' ultima línea 
            If dgvDatos.RowCount > 0 AndAlso dgvDatos.CurrentCell IsNot Nothing Then
                ' The current cell moves to the last row in the same column; the guard avoids a
                ' null CurrentCell.
                dgvDatos.CurrentCell = dgvDatos.Rows(dgvDatos.Rows.Count - 1).Cells(dgvDatos.CurrentCell.ColumnIndex)
            End If

            SumarTotales()

            ' After loading, the entry fields are reset so the next typed item starts clean.
            LimpiarCamposArticulo()
            ConexionDB.Desconectar()

        Catch ex As Exception
            MsgBox("Error al obtener los datos de la factura: " & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ConexionDB.Desconectar()
        End Try

    End Sub


    Private Sub LimpiarCamposArticulo()
        ' Limpiar los campos de texto
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtPrecio.Text = "0.00"
        ' The quantity defaults to one unit, which keeps txtCantidad_TextChanged within two
        ' decimals.
        txtCantidad.Text = "1.00" ' Valor por defecto
        ' Establecer el enfoque en el primer campo
        txtCodigo.Focus()
    End Sub


    ' Valida "Referencia a otro documento"
    Private Function ValidarReferenciaSeleccionada() As Boolean
        ' SelectedValue is Nothing when no option is chosen or the combo has no value binding.
        If cmbReferencia.SelectedValue Is Nothing Then
            MessageBox.Show("Debe seleccionar una opción de referencia.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Dim codigoSeleccionado As Integer
        ' Convertir el valor seleccionado (puede ser el código) a entero
        If Not Integer.TryParse(cmbReferencia.SelectedValue.ToString(), codigoSeleccionado) Then
            MessageBox.Show("Opción seleccionada no es válida.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' Validar según el código
        Select Case codigoSeleccionado
            Case 1 ' Anula documento de referencia 
                Return True
            Case 2 ' Corrige texto del documento de referencia 
                Return True
            Case 4 ' Referencia a otro documento - SE DEJA DE USAR
                MessageBox.Show("La opción 'Referencia a otro documento' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 7
                Return True
            Case Else
                MessageBox.Show("Código de referencia no reconocido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
        End Select
    End Function

    'Validar documento electronico por codigo de documento
    Private Function ValidarDocumentoSeleccionado() As Boolean
        ' Same pattern as ValidarReferenciaSeleccionada, applied to the document type combo.
        If cmbDocumento.SelectedValue Is Nothing Then
            MessageBox.Show("Debe seleccionar un tipo de documento.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Dim codigoSeleccionado As Integer
        ' Convertir el valor seleccionado (puede ser el código) a entero
        If Not Integer.TryParse(cmbDocumento.SelectedValue.ToString(), codigoSeleccionado) Then
            MessageBox.Show("Opción seleccionada no es válida.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Validar según el código
        Select Case codigoSeleccionado
            Case 1
                Return True
            Case 2 'Nota de Débito 
                Return True
            Case 3
                Return True
            Case 4
                Return True
            Case Else
                MessageBox.Show("Código de documento no reconocido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
        End Select
    End Function


    ''====================================================================MOSTRAR ACTIVIDADES ECONOMICAR DEL CLIENTE ==========================================+-
    Private Sub btnActividadReceptor_Click(sender As Object, e As EventArgs) Handles btnActividadReceptor.Click
        ' PasaCodigo is set to the current client before the activities list can be opened.
        Variables.PasaCodigo = VariablesClases.Cliente.Id

        Try
            ConexionDB.Conectar()
            Dim vTieneActividades As Integer = 0
            ' ConexionDB.buscar is asked to count the client's rows in actividadesreceptor, with
            ' the client Id bound to the ? placeholder.
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader = ConexionDB.buscar(
            "actividadesreceptor", "COUNT(*) AS TieneDatos", "WHERE IdCliente = ?", New Object() {VariablesClases.Cliente.Id}
            )

            ' vTieneActividades stays 0 when no data comes back, which leads to the no-activities
            ' message.
            If ConexionDB.hayDatos(dr) Then
                If dr.Read() Then
                    vTieneActividades = CInt(dr("TieneDatos"))
                End If
            End If
            ' The connection is released before any form or message is shown.
            ConexionDB.Desconectar()
            If vTieneActividades > 0 Then
                ' The default instance is reused; BringToFront raises it when it is already open
                ' behind other MDI children.
                With frmListaActividadReceptor
                    .MdiParent = Form1
                    .Show()
                    .BringToFront()
                End With
            Else
                MessageBox.Show("Cliente no tiene actividades económicas...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show("Error al consultar actividades: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
