Imports MySql.Data.MySqlClient

''' <summary>
''' Builds a purchase by hand: supplier and products come back from the list forms, lines collect in
''' dvgLista with tax worked out per line, and cmdGuardar_Click writes everything over one
''' connection.
''' </summary>
Public Class frmCompraManual
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmCompraManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removes one entry from this window's system menu by its command code.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' Item 0 is code "01" (contado) and item 1 code "02" (credito), as frmCompraXml maps them.
        cmbCondicion.Items.Clear()
        cmbCondicion.Items.Add("Contado")
        cmbCondicion.Items.Add("Crédito")
        ' Contado is the default; cmdGuardar_Click treats index 1 as credit and any other index as
        ' cash.
        cmbCondicion.SelectedIndex = 0
        ' Plazo starts at 0 and is replaced by the supplier's term once a supplier is chosen.
        txtPlazo.Text = "0"
        txtNota.Text = "Compra de mercaderia"
        PrepararGrilla()
    End Sub

    ''' <summary>
    ''' Columns: 0 Codigo, 1 Detalle, 2 Cantidad, 3 Costo, 4 Impuesto (rate), 5 Monto impuesto, 6 Total linea.
    ''' </summary>
    Private Sub PrepararGrilla()
        ' The guard keeps a second call from adding a second set of columns.
        If dvgLista.Columns.Count > 0 Then Exit Sub
        With dvgLista
            .Columns.Add("Codigo", "Codigo")
            .Columns.Add("Detalle", "Detalle")
            .Columns.Add("Cantidad", "Cantidad")
            .Columns.Add("Costo", "Costo")
            .Columns.Add("Impuesto", "IVA %")
            .Columns.Add("MontoImpuesto", "Impuesto")
            .Columns.Add("TotalLinea", "Total")
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Columns 2 to 6 hold numbers, so they share the two-decimal format, right alignment
            ' and width.
            For i As Integer = 2 To 6
                .Columns(i).DefaultCellStyle.Format = "0.00"
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(i).Width = 100
            Next
            .Columns(0).Width = 130
            .Columns(1).Width = 300
        End With
    End Sub

    ''' <summary>
    ''' Called by frmListaProveedores (NombreForm "CompraManual") with the supplier Id in PasaCodigo.
    ''' </summary>
    Public Sub CargarProveedor()
        CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
        ' An empty or missing supplier term falls back to "0" so the box does not start empty.
        txtPlazo.Text = If(String.IsNullOrEmpty(Proveedor.Plazo), "0", Proveedor.Plazo)
    End Sub

    ''' <summary>
    ''' Called by frmListaProductos (NombreForm "CompraManual") with the product code in PasaCodigo.
    ''' The product's present cost and tax rate are proposed for the line.
    ''' </summary>
    Public Sub CargarProducto()
        CargarDatosProducto()
        ' When Respuesta is False after the lookup, the line fields keep whatever they held.
        If Respuesta = False Then Exit Sub
        txtCodigo.Text = Producto.Codigo
        lblDetalle.Text = Producto.Detalle
        ' Cost and rate are only proposals; the user can change them before cmdAgregar_Click reads
        ' the boxes.
        txtCosto.Text = Producto.Costo.ToString("0.00")
        txtImpuesto.Text = Producto.Tarifa.ToString()
        txtCantidad.Text = "1"
        txtCantidad.Focus()
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' Both list forms receive the same NombreForm, CompraManual, and call back CargarProveedor
        ' or CargarProducto accordingly.
        NombreForm = "CompraManual"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub

    Private Sub cmdProducto_Click(sender As Object, e As EventArgs) Handles cmdProducto.Click
        NombreForm = "CompraManual"
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' The code goes through PasaCodigo, trimmed, because CargarProducto takes no argument.
            PasaCodigo = txtCodigo.Text.Trim
            CargarProducto()
        End If
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If txtCodigo.Text.Trim = "" Or lblDetalle.Text = "" Then
            MessageBox.Show("No hay un producto seleccionado...")
            Exit Sub
        End If
        ' Quantity must be numeric and above zero, and OrElse keeps CDbl from running on a
        ' non-numeric quantity. Cost and rate only need to be numeric, so zero is accepted, and a
        ' zero rate makes the line exempt on save.
        If Not IsNumeric(txtCantidad.Text) OrElse CDbl(txtCantidad.Text) <= 0 Or Not IsNumeric(txtCosto.Text) Or Not IsNumeric(txtImpuesto.Text) Then
            MessageBox.Show("Por favor, ingrese valores numéricos válidos en todos los campos.")
            Exit Sub
        End If
        Dim cantidad As Double = CDbl(txtCantidad.Text)
        Dim costo As Double = CDbl(txtCosto.Text)
        Dim tarifa As Double = CDbl(txtImpuesto.Text)
        ' Tax is rounded per line: quantity 3, cost 10.00 and rate 13 give 3 × 10 × 13 / 100 =
        ' 3.90, and the line total is 30.00 + 3.90 = 33.90.
        Dim montoImpuesto As Double = Math.Round(cantidad * costo * tarifa / 100, 2)
        ' There is no duplicate check: adding the same code twice gives two lines, each written as
        ' its own detail, stock and kardex row.
        dvgLista.Rows.Add(txtCodigo.Text.Trim, lblDetalle.Text, cantidad, costo, tarifa, montoImpuesto, cantidad * costo + montoImpuesto)
        SumarTotales()
        ' The entry fields are emptied so the next product starts from a blank line.
        txtCodigo.Clear()
        lblDetalle.Text = ""
        txtCantidad.Clear()
        txtCosto.Clear()
        txtImpuesto.Clear()
        txtCodigo.Focus()
    End Sub

    Private Sub cmdBorrarLinea_Click(sender As Object, e As EventArgs) Handles cmdBorrarLinea.Click
        If dvgLista.CurrentRow IsNot Nothing Then
            dvgLista.Rows.Remove(dvgLista.CurrentRow)
            ' Totals are recomputed from the remaining rows, not adjusted by the removed line.
            SumarTotales()
        End If
    End Sub

    ''' <summary>
    ''' Subtotal is rebuilt from quantity times cost, and tax from the already rounded column 5, so
    ''' with the 33.90 line alone the boxes show 30.00, 3.90 and 33.90; an empty grid gives 0.00 in
    ''' all three.
    ''' </summary>
    Private Sub SumarTotales()
        Dim subTotal, impuesto As Double
        For Each fila As DataGridViewRow In dvgLista.Rows
            subTotal += Convert.ToDouble(fila.Cells(2).Value) * Convert.ToDouble(fila.Cells(3).Value)
            impuesto += Convert.ToDouble(fila.Cells(5).Value)
        Next
        txtSubTotal.Text = subTotal.ToString("0.00")
        txtTotalImpuesto.Text = impuesto.ToString("0.00")
        txtTotal.Text = (subTotal + impuesto).ToString("0.00")
    End Sub

    ''' <summary>
    ''' Saves the purchase as frmCompraXml does for one read from an XML: compra, compradetalle,
    ''' stock and cost of each product, one kardex entry per line and, on credit, an abonocompra row.
    ''' </summary>
    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        If lblCodigoProveedor.Text = "" Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        If dvgLista.Rows.Count = 0 Then
            MessageBox.Show("Faltan los detalles de factura....!!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Fresh Factura and Kardex objects for each save keep values from an earlier purchase out
        ' of this one.
        Factura = New clsFactura()
        Kardex = New clsKardex
        ' CInt reads the label, which the check above required to be filled with Proveedor.Id.
        Factura.IdProveedor = CInt(lblCodigoProveedor.Text)
        Factura.CodigoMoneda = "CRC"
        Factura.TipoDocumento = "01"
        ' Fecha carries date and time and Hora the time alone, both read from the clock at save.
        Factura.Fecha = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
        Factura.Hora = Format(DateTime.Now, "HH:mm:ss")
        Factura.ClaveReferencia = ""
        Factura.CodigoReferencia = ""
        Factura.TotalDescuento = 0
        ' Header totals are zeroed and then summed from the grid rather than taken from the text
        ' boxes.
        Factura.SubTotal = 0
        Factura.TotalGravado = 0
        Factura.TotalExento = 0
        Factura.TotalImpuesto = 0
        For Each fila As DataGridViewRow In dvgLista.Rows
            Dim neto As Double = Convert.ToDouble(fila.Cells(2).Value) * Convert.ToDouble(fila.Cells(3).Value)
            Factura.SubTotal += neto
            ' A line with a rate above zero counts as taxed, otherwise as exempt: 3 × 10.00 at 13
            ' adds 30.00 to TotalGravado, the same line at 0 adds 30.00 to TotalExento, and
            ' SubTotal gets 30.00 either way.
            If Convert.ToDouble(fila.Cells(4).Value) > 0 Then
                Factura.TotalGravado += neto
            Else
                Factura.TotalExento += neto
            End If
            Factura.TotalImpuesto += Convert.ToDouble(fila.Cells(5).Value)
        Next
        ' No discount is applied, so the total is subtotal plus tax, matching txtTotal.
        Factura.TotalFactura = Factura.SubTotal + Factura.TotalImpuesto
        Factura.IdCaja = Terminal.Id
        Factura.IdCajero = Cajero.Id
        Factura.Nota = txtNota.Text.Trim
        Factura.MedioPago = "Efectivo"
        Factura.Plazo = txtPlazo.Text.Trim
        ' Credit leaves the purchase Pendiente with payment code 02; cash marks it Cancelado with
        ' 01.
        If cmbCondicion.SelectedIndex = 1 Then
            Factura.Estado = "Pendiente"
            Factura.Condicion = "Crédito"
            Factura.CodigoPago = "02"
        Else
            Factura.Estado = "Cancelado"
            Factura.Condicion = "Contado"
            Factura.CodigoPago = "01"
        End If

        Try
            ' A private connection in Using is closed even on an error; each statement runs as it
            ' is reached, so a failure partway keeps the rows already written.
            Using conn As New MySqlConnection(ConexionDB.CadenaConexion)
                conn.Open()
                Dim cmd As New MySqlCommand("INSERT INTO compra(IdProveedor, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, CodigoMoneda, CodigoPago, Plazo, Nota) 
                                             VALUES (@IdProveedor, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, @IdCaja, @IdCajero, @SubTotal, @DescTotal, @Exento, @Gravado, @Impuesto, @TotalFactura, @CodigoReferencia, @ClaveReferencia, @CodigoMoneda, @CodigoPago, @Plazo, @Nota)", conn)
                With cmd.Parameters
                    .AddWithValue("@IdProveedor", Factura.IdProveedor)
                    .AddWithValue("@MedioPago", Factura.MedioPago)
                    .AddWithValue("@Fecha", Factura.Fecha)
                    .AddWithValue("@Hora", Factura.Hora)
                    .AddWithValue("@Condicion", Factura.Condicion)
                    .AddWithValue("@Estado", Factura.Estado)
                    .AddWithValue("@IdCaja", Factura.IdCaja)
                    .AddWithValue("@IdCajero", Factura.IdCajero)
                    .AddWithValue("@SubTotal", Factura.SubTotal)
                    .AddWithValue("@DescTotal", Factura.TotalDescuento)
                    .AddWithValue("@Exento", Factura.TotalExento)
                    .AddWithValue("@Gravado", Factura.TotalGravado)
                    .AddWithValue("@Impuesto", Factura.TotalImpuesto)
                    .AddWithValue("@TotalFactura", Factura.TotalFactura)
                    .AddWithValue("@CodigoReferencia", Factura.CodigoReferencia)
                    .AddWithValue("@ClaveReferencia", Factura.ClaveReferencia)
                    .AddWithValue("@CodigoMoneda", Factura.CodigoMoneda)
                    .AddWithValue("@CodigoPago", Factura.CodigoPago)
                    .AddWithValue("@Plazo", Factura.Plazo)
                    .AddWithValue("@Nota", Factura.Nota)
                End With
                cmd.ExecuteNonQuery()
                ' LAST_INSERT_ID is per connection, so it must run on conn right after the compra
                ' INSERT to give that purchase's Id, which every detail, kardex and abono row then
                ' uses.
                Factura.Consecutivo = CInt(New MySqlCommand("SELECT LAST_INSERT_ID()", conn).ExecuteScalar())

                ' Fields common to every line are set once; IdTransaccion 1 marks each kardex row
                ' as stock coming in.
                Kardex.IdFactura = Factura.Consecutivo
                Kardex.Fecha = Factura.Fecha
                Kardex.Nota = Factura.Nota
                Kardex.TipoDoc = "Compra"
                Kardex.IdTransaccion = 1
                Kardex.Venta = 0.00

                For Each fila As DataGridViewRow In dvgLista.Rows
                    Factura.IdProducto = fila.Cells(0).Value.ToString()
                    Factura.Cantidad = Convert.ToDouble(fila.Cells(2).Value)
                    Factura.Precio = Convert.ToDouble(fila.Cells(3).Value)
                    Factura.Impuesto = Convert.ToDouble(fila.Cells(4).Value)
                    ' Column 6 is the line total with tax, 33.90 in the example, and it becomes
                    ' both compradetalle.TotalLinea and the kardex Total.
                    Factura.TotalLinea = Convert.ToDouble(fila.Cells(6).Value)

                    Dim cmd1 As New MySqlCommand("INSERT INTO compradetalle(IdCompra, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) 
                                                  VALUES(@IdCompra, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)", conn)
                    With cmd1.Parameters
                        .AddWithValue("@IdCompra", Factura.Consecutivo)
                        .AddWithValue("@IdProducto", Factura.IdProducto)
                        .AddWithValue("@Cantidad", Factura.Cantidad)
                        .AddWithValue("@Precio", Factura.Precio)
                        .AddWithValue("@Impuesto", Factura.Impuesto)
                        .AddWithValue("@Descuento", 0)
                        .AddWithValue("@MontoDescuento", 0)
                        .AddWithValue("@TotalLinea", Factura.TotalLinea)
                    End With
                    cmd1.ExecuteNonQuery()

                    ' The purchase cost becomes the product's cost; its sale prices stay as they are.
                    Dim cmd2 As New MySqlCommand("UPDATE productos SET Existencia = Existencia + @Cantidad, Costo = @Costo WHERE Codigo = @Codigo", conn)
                    cmd2.Parameters.AddWithValue("@Cantidad", Factura.Cantidad)
                    cmd2.Parameters.AddWithValue("@Costo", Factura.Precio)
                    cmd2.Parameters.AddWithValue("@Codigo", Factura.IdProducto)
                    cmd2.ExecuteNonQuery()

                    ' One kardex entry per grid line, with the purchase cost as unit cost and the
                    ' quantity as bought.
                    Dim cmd4 As New MySqlCommand("INSERT INTO kardex(Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) 
                                                  VALUES(@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)", conn)
                    With cmd4.Parameters
                        .AddWithValue("@Fecha", Kardex.Fecha)
                        .AddWithValue("@IdTransaccion", Kardex.IdTransaccion)
                        .AddWithValue("@IdFactura", Kardex.IdFactura)
                        .AddWithValue("@Doc", Kardex.TipoDoc)
                        .AddWithValue("@IdProducto", Factura.IdProducto)
                        .AddWithValue("@Cantidad", Factura.Cantidad)
                        .AddWithValue("@Costo", Factura.Precio)
                        .AddWithValue("@Venta", Kardex.Venta)
                        .AddWithValue("@Total", Factura.TotalLinea)
                        .AddWithValue("@Nota", Kardex.Nota)
                    End With
                    cmd4.ExecuteNonQuery()
                Next

                ' Only a credit purchase gets an abonocompra row; a cash purchase ends with the
                ' lines.
                If Factura.Estado = "Pendiente" Then
                    ' As for an XML purchase on credit: one abonocompra row with Abono and Saldo of 0.
                    Abono = New clsAbonoFactura
                    Abono.IdFactura = Factura.Consecutivo
                    Abono.Fecha = Factura.Fecha
                    Abono.TipoDocumento = Factura.TipoDocumento
                    Abono.IdProveedor = Factura.IdProveedor
                    Abono.IdCaja = Factura.IdCaja
                    Abono.IdCajero = Factura.IdCajero
                    Abono.Abono = 0
                    Abono.Saldo = 0
                    Abono.MedioPago = Factura.MedioPago
                    Dim cmd3 As New MySqlCommand("INSERT INTO abonocompra(IdCompra, Fecha, TipoDocumento, IdProveedor, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdCompra, @Fecha, @TipoDocumento, @IdProveedor, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)", conn)
                    With cmd3.Parameters
                        .AddWithValue("@IdCompra", Abono.IdFactura)
                        .AddWithValue("@Fecha", Abono.Fecha)
                        .AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                        .AddWithValue("@IdProveedor", Abono.IdProveedor)
                        .AddWithValue("@IdCaja", Abono.IdCaja)
                        .AddWithValue("@IdCajero", Abono.IdCajero)
                        .AddWithValue("@Abono", Abono.Abono)
                        .AddWithValue("@Saldo", Abono.Saldo)
                        .AddWithValue("@MedioPago", Abono.MedioPago)
                    End With
                    cmd3.ExecuteNonQuery()
                End If
            End Using
            ' After success, the lines and totals are cleared, while supplier, condition, term and
            ' note stay for the next purchase.
            MessageBox.Show("Compra guardada con éxito", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dvgLista.Rows.Clear()
            SumarTotales()
        Catch ex As MySqlException
            ' On an error the grid is kept so the lines can be seen, but rows written before the
            ' failure remain in the database.
            MessageBox.Show("Error en la base de datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
