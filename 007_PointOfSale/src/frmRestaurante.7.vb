' Runs the restaurant sales screen: it checks a sale before opening the touch payment form, lets a
' grid line be edited in a dialog, and sends kitchen orders (comandas) to print. It stores,
' reloads and extends open orders for a table in the MySQL tables temp and tempdetalle, and marks
' the table busy in mesas. The methods share the form-level Mesa, Zona, Mesero and Comanda
' objects, the Respuesta flag and the dgvDatos grid, whose columns 0 to 7 are code, detail,
' quantity, price, discount, tax, discount amount and line total. lblParpadeo holds the mode: "1"
' blocks new orders and "2" blocks charging. BuscaComanda and EditaComanda need Mesa.Id and a
' Comanda object to be set first, for example by CargarComanda or btnComanda_Click.
Imports MySql.Data.MySqlClient
Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a chain of guard checks, and each one shows a message and leaves on failure. Only when
    ''' every check passes does it copy the total, document, currency and payment type into
    ''' frmCobroTactil and show that form as an MDI child of Form1.
    ''' </summary>
    Private Sub btnCobro_Click(sender As Object, e As EventArgs) Handles btnCobro.Click

        If String.IsNullOrWhiteSpace(txtActividadEmisor.Text) Then
            MessageBox.Show("La actividad del emisor no puede estar vacía", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' When the mode label holds "2", charging is refused.
        If lblParpadeo.Text = "2" Then
            MessageBox.Show("No se puede cobrar una orden de pedido...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Zone, table and waiter are required only when there is no reference key, so a sale that
        ' carries a reference can go ahead without a table.
        If lblClaveReferencia.Text = "" Then
            If lblCodigoZona.Text = "" Then
                MsgBox("Seleccione Mesa", vbInformation + vbOKOnly, ":::Point Of Sale:::")
                Exit Sub
            End If
            If lblCodigoMesa.Text = "" Then
                MsgBox("Seleccione Mesa", vbInformation + vbOKOnly, ":::Point Of Sale:::")
                Exit Sub
            End If
            If lblCodigoMesero.Text = "" Then
                MsgBox("Seleccione Mesero", vbInformation + vbOKOnly, ":::Point Of Sale:::")
                Exit Sub
            End If

        End If

        ' The client Id is stored before the empty-grid check, so it is set even when the method
        ' leaves right after.
        Variables.PasaCodigo = Cliente.Id
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The credit limit applies only to clients other than "1" whose condition is "Crédito".
        ' After SumarPendientes, the current total is added to the pending balance, and the sale
        ' is refused when the sum reaches the limit. Example: 800 pending plus a 200 total against
        ' a 1000 limit gives 1000 >= 1000, so the sale is refused. And evaluates both sides.
        If Cliente.Id <> "1" And Cliente.Condicion = "Crédito" Then
            SumarPendientes()
            'Agregar el monto de la factura al saldo pendiente
            'Acumular el monto de la factura
            Variables.SaldoPendiente += txtTotal
            If Variables.SaldoPendiente >= Cliente.CreditoMaximo Then
                MessageBox.Show("Crédito Excedido...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If
        ' Stored only after the credit check has passed.
        Variables.MontoFactura = txtTotal
        ' Document value "3" against reference code "03" is refused, and both reference labels are
        ' cleared so the reference must be chosen again.
        If cmbDocumento.SelectedValue = "3" And lblCodigoReferencia.Text = "03" Then
            MessageBox.Show("A Nota de crédito no se puede hacer Nota de crédito...!!!", "Atención", MessageBoxButtons.OK)
            lblCodigoReferencia.Text = ""
            lblClaveReferencia.Text = ""
            Exit Sub
        End If
        ' Client "1" cannot take document "1", and any other client cannot take document "04". The
        ' values are compared as strings, so "04" and "4" do not match.
        If lblCodigoCliente.Text = "1" And cmbDocumento.SelectedValue = "1" Then
            MessageBox.Show("Cliente Genérico no se puede realizar factura...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lblCodigoCliente.Text <> "1" And cmbDocumento.SelectedValue = "04" Then
            MessageBox.Show("Cliente no se puede realizar Tiquete electrónico..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Document "3" needs a reference code before it can be charged.
        If cmbDocumento.SelectedValue = "3" And lblCodigoReferencia.Text = "" Then
            MessageBox.Show("Faltan Datos de Referencia..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' This check uses the combo's display text, not its value.
        If cmbDocumento.Text = "Nota de débito electrónica" Then
            MessageBox.Show("Opción Nota Debito no está disponible..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' ValidarReferenciaSeleccionada runs only when a reference key exists, and a False result
        ' stops the charge.
        If Not String.IsNullOrEmpty(lblClaveReferencia.Text) Then
            If Not ValidarReferenciaSeleccionada() Then
                Exit Sub ' Detener si la referencia no está seleccionada
            End If
        End If
        ' Records the calling screen's name in shared Variables before the payment form opens.
        Variables.NombreForm = "Restaurante"
        frmCobroTactil.MdiParent = Form1
        ' Formats with grouping and two decimals, so 1234.5 shows as "1,234.50" under a culture
        ' that uses those separators.
        frmCobroTactil.lblTotal.Text = txtTotal.ToString("###,##0.00")
        frmCobroTactil.lblOperacion.Text = cmbDocumento.Text
        frmCobroTactil.lblMoneda.Text = cmbMoneda.Text
        frmCobroTactil.lblTipoPago.Text = cmbPago.Text
        frmCobroTactil.txtPago.Focus()
        frmCobroTactil.Show()
    End Sub

    ''' <summary>
    ''' Closing is refused while the grid still holds lines, so the only way out is to remove them
    ''' first.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        If dgvDatos.RowCount > 0 Then
            MessageBox.Show("La factura esta con datos, elimine todas las líneas para poder salir..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the clicked row into frmEditarLineaVenta, shows it modally, then writes its text boxes
    ''' back into cells 2 to 7 however the dialog was closed. It then recalculates the totals. Any
    ''' error, such as a null cell, is shown in a message box instead of being thrown.
    ''' </summary>
    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        Try
            Dim fila As Integer = dgvDatos.CurrentRow.Index
            ' Keeps the row index in the form-level row field for use outside this handler.
            row = fila
            Dim frm = New frmEditarLineaVenta
            frm.txtCodigo.Text = dgvDatos.Item(0, fila).Value.ToString
            Dim CodDetalle As String = (dgvDatos.Item(1, fila).Value.ToString)
            frm.txtDetalle.Text = CodDetalle

            ' The values pass through clsFactura properties so ToString("0.00") can format them,
            ' for example 3 becomes "3.00".
            Detalle = New clsFactura
            Detalle.Cantidad = dgvDatos.Item(2, fila).Value
            Detalle.Precio = dgvDatos.Item(3, fila).Value.ToString
            Detalle.Descuento = dgvDatos.Item(4, fila).Value.ToString
            Detalle.Impuesto = dgvDatos.Item(5, fila).Value.ToString
            Detalle.MontoDescuento = dgvDatos.Item(6, fila).Value.ToString
            Detalle.TotalLinea = dgvDatos.Item(7, fila).Value.ToString
            frm.txtCantidad.Text = Detalle.Cantidad.ToString("0.00")
            frm.txtPrecio.Text = Detalle.Precio.ToString("0.00")
            frm.txtDescuento.Text = Detalle.Descuento.ToString("0.00")
            frm.txtTarifa.Text = Detalle.Impuesto.ToString("0.00")
            frm.txtMontoDescuento.Text = Detalle.MontoDescuento.ToString("0.00")
            frm.txtImporte.Text = Detalle.TotalLinea.ToString("0.00")
            ' ShowDialog blocks until the editor closes, so the reads below see the user's final
            ' values.
            frm.ShowDialog()

            ' Actualizar el DataGridView con los nuevos valores después de cerrar el formulario de edición
            ' Actualización directa en el DataGridView
            dgvDatos.Rows(e.RowIndex).Cells(2).Value = frm.txtCantidad.Text
            ' The cells receive the text-box strings, not numbers. NuevaComanda and EditaComanda
            ' later turn them back into numbers with CDbl.
            dgvDatos.Rows(e.RowIndex).Cells(3).Value = frm.txtPrecio.Text
            dgvDatos.Rows(e.RowIndex).Cells(4).Value = frm.txtDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(5).Value = frm.txtTarifa.Text
            dgvDatos.Rows(e.RowIndex).Cells(6).Value = frm.txtMontoDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(7).Value = frm.txtImporte.Text
            ' The dialog is disposed only after every value has been read from it.
            frm.Dispose()
            ' The totals are recalculated from the updated cells.
            SumarTotales()
            txtCodigo.Focus()
        Catch ex As Exception
            ' Mostrar el mensaje de error
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Needs mode other than "1", a zone, table and waiter, and at least one line. It then builds
    ''' fresh order objects from the labels and the current time, checks the total, and opens
    ''' frmImprimirComanda.
    ''' </summary>
    Private Sub btnComanda_Click(sender As Object, e As EventArgs) Handles btnComanda.Click
        Dim total As Double
        If lblParpadeo.Text = "1" Then
            MessageBox.Show("Está en estado de facturación termine el proceso o puede cancelar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lblCodigoZona.Text = "" Then
            MsgBox("Seleccione Mesa", vbInformation + vbOKOnly, ":::Point Of Sale:::")
            Exit Sub
        End If
        If lblCodigoMesa.Text = "" Then
            MsgBox("Seleccione Mesa", vbInformation + vbOKOnly, ":::Point Of Sale:::")
            Exit Sub
        End If
        If lblCodigoMesero.Text = "" Then
            MsgBox("Seleccione Mesero", vbInformation + vbOKOnly, ":::Point Of Sale:::")
            Exit Sub
        End If
        'Imprimir Comanda 

        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Runs before the total is checked, so it still happens if the total parse below fails.
        DesahabilitarMesas()
        ' New objects replace the shared ones, so any Comanda.Id left from an earlier lookup is
        ' dropped.
        Comanda = New clsComanda
        Mesa = New clsMesas
        Mesero = New clsMeseros
        Zona = New clsZonas
        Mesa.Id = lblCodigoMesa.Text
        Zona.Id = lblCodigoZona.Text
        Mesero.Id = lblCodigoMesero.Text
        ' The text form year-month-day hour:minute:second is stored as the order date.
        Comanda.Fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

        ' Convertir y asignar el total
        If Double.TryParse(CStr(txtTotal), total) Then
            ' txtTotal is turned to text and parsed again, and a failed parse stops before the
            ' print form opens.
            Comanda.TotalLinea = total
        Else
            MessageBox.Show("El total no es un número válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Variables.NombreForm = "Restaurante"
        frmImprimirComanda.MdiParent = Form1
        frmImprimirComanda.Show()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the table by Mesa.Id and copies its Estado. Respuesta is True only when a row was
    ''' found and stays False when there is no row or an error occurs.
    ''' </summary>
    Sub BuscaEstadoMesa()
        ' Reset first so a True left from an earlier call is not kept.
        Respuesta = False
        Try
            Conectar()
            Dim cmd = Conexion.CreateCommand
            cmd.CommandText = "SELECT mesas.Id, mesas.Nombre, mesas.IdZona, mesas.Estado 
                               FROM mesas WHERE mesas.Id = @Id"
            ' Mesa must already hold the Id of the table to look up.
            cmd.Parameters.AddWithValue("@Id", Mesa.Id)
            Dim dr = cmd.ExecuteReader
            If dr.Read Then
                Mesa.Estado = dr("Estado").ToString
                Respuesta = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            ' Checked in Finally so the connection is closed on both success and error.
            If Conexion.State = ConnectionState.Open Then Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the table's order with Estado 1 and loads its Id and Total into the shared Comanda. It
    ''' sets Respuesta to True only on a match, and Comanda must already exist.
    ''' </summary>
    Sub BuscaComanda()
        ' Sets the shared Comanda's Estado to 1, which is then used as the query filter.
        Comanda.Estado = 1
        Respuesta = False
        Try
            Conectar()
            Dim cmd = Conexion.CreateCommand
            cmd.CommandText = "SELECT temp.Id, temp.IdMesa, temp.IdZona, temp.IdMesero, temp.Estado, temp.Total
                               FROM temp
                               WHERE temp.IdMesa = @IdMesa AND temp.Estado = @Estado"
            cmd.Parameters.AddWithValue("@IdMesa", Mesa.Id)
            cmd.Parameters.AddWithValue("@Estado", Comanda.Estado)
            Dim dr = cmd.ExecuteReader
            ' Only the first matching row is used.
            If dr.Read Then
                Comanda.Id = CInt(dr("Id"))
                Comanda.Total = CDbl(dr("Total"))
                Respuesta = True
            End If
            ' Closed here on success. The state check in Finally then skips a second close.
            Desconectar()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            If Conexion.State = ConnectionState.Open Then Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Sums the grid, then inserts one temp header, one tempdetalle line per grid row, and marks
    ''' the table busy. Nothing is written when the grid is empty.
    ''' </summary>
    Sub NuevaComanda()
        SumarTotales()
        Comanda.Estado = 1
        ' The header total comes from the freshly summed txtTotal.
        Comanda.Total = txtTotal
        ' Crear comanda
        If dgvDatos.RowCount > 0 Then
            Conectar()
            Try
                Dim urlComanda As String = "INSERT INTO temp(Fecha, IdMesa, IdZona, IdMesero, Estado, Total, Nota) 
                                                 VALUES (@Fecha, @IdMesa, @IdZona, @IdMesero, @Estado, @Total, @Nota)"
                Dim cmd As New MySqlCommand(urlComanda, Conexion)

                ' Agregar parámetros para evitar inyección SQL
                cmd.Parameters.AddWithValue("@Fecha", Comanda.Fecha)
                cmd.Parameters.AddWithValue("@IdMesa", Mesa.Id)
                cmd.Parameters.AddWithValue("@IdZona", Zona.Id)
                cmd.Parameters.AddWithValue("@IdMesero", Mesero.Id)
                cmd.Parameters.AddWithValue("@Estado", Comanda.Estado)
                cmd.Parameters.AddWithValue("@Total", Comanda.Total)
                cmd.Parameters.AddWithValue("@Nota", Comanda.Nota)

                cmd.ExecuteNonQuery()

                ' Obtener el ID de la comanda insertada
                cmd = New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
                ' LAST_INSERT_ID is tracked per connection, so it must run on the same Conexion
                ' right after the header insert to get the new Id.
                Comanda.Id = CInt(cmd.ExecuteScalar())

                ' Insertar líneas de detalle
                For Each row As DataGridViewRow In dgvDatos.Rows
                    ' Parameters bind by name, so the AddWithValue order does not need to match
                    ' the column list.
                    Dim sql = "INSERT INTO tempdetalle(IdTemp, IdProducto, Detalle, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) 
                                               VALUES (@IdTemp, @IdProducto, @Detalle, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)"
                    cmd = New MySqlCommand(sql, Conexion)
                    ' Agregar parámetros para evitar inyección SQL
                    cmd.Parameters.AddWithValue("@IdTemp", Comanda.Id)
                    ' CDbl parses cell text using the current culture. Text that is not numeric
                    ' throws here, and the catch reports that the order was not created.
                    cmd.Parameters.AddWithValue("@IdProducto", CStr(row.Cells(0).Value))
                    cmd.Parameters.AddWithValue("@Detalle", CStr(row.Cells(1).Value))
                    cmd.Parameters.AddWithValue("@Cantidad", CDbl(row.Cells(2).Value))
                    cmd.Parameters.AddWithValue("@Precio", CDbl(row.Cells(3).Value))
                    cmd.Parameters.AddWithValue("@Descuento", CDbl(row.Cells(4).Value))
                    cmd.Parameters.AddWithValue("@Impuesto", CDbl(row.Cells(5).Value))
                    cmd.Parameters.AddWithValue("@MontoDescuento", CDbl(row.Cells(6).Value))
                    cmd.Parameters.AddWithValue("@TotalLinea", CDbl(row.Cells(7).Value))

                    cmd.ExecuteNonQuery()
                Next
                ' Actualizar estado de mesa
                cmd = New MySqlCommand("UPDATE mesas SET Estado = @Estado WHERE Id = @Id", Conexion)
                ' State 1 marks the table as holding an open order.
                cmd.Parameters.AddWithValue("@Estado", 1)
                cmd.Parameters.AddWithValue("@Id", Mesa.Id)

                cmd.ExecuteNonQuery()
                MessageBox.Show("Nueva orden creada Mesa  : " & Mesa.Id)
            Catch ex As Exception
                MessageBox.Show("No se creó la orden..." & vbCrLf & ex.Message)
            Finally
                ' The connection is closed whether the inserts succeeded or failed.
                Desconectar()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds the grid total to the stored Comanda.Total, then inserts every grid row as a new line
    ''' under the existing Comanda.Id and rewrites the header's Total and Nota. No stored line is
    ''' deleted or changed, and Comanda.Id must already be loaded.
    ''' </summary>
    Sub EditaComanda()
        SumarTotales()
        ' Adds both amounts with Val, for example a stored 150 plus a grid total of 50 gives 200.
        Comanda.Total = Val(Comanda.Total) + Val(txtTotal) ' actualizar el nuevo total
        If dgvDatos.RowCount > 0 Then
            Conectar()
            Try
                For Each row As DataGridViewRow In dgvDatos.Rows
                    ' Insertar líneas de detalle
                    Dim sql = "INSERT INTO tempdetalle(IdTemp, IdProducto, Detalle, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) 
                                                VALUES (@IdTemp, @IdProducto, @Detalle, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)"
                    Dim cmd = New MySqlCommand(sql, Conexion)
                    ' Agregar parámetros para evitar inyección SQL
                    cmd.Parameters.AddWithValue("@IdTemp", Comanda.Id)
                    cmd.Parameters.AddWithValue("@IdProducto", CStr(row.Cells(0).Value))
                    cmd.Parameters.AddWithValue("@Detalle", CStr(row.Cells(1).Value))
                    cmd.Parameters.AddWithValue("@Cantidad", CDbl(row.Cells(2).Value))
                    cmd.Parameters.AddWithValue("@Precio", CDbl(row.Cells(3).Value))
                    cmd.Parameters.AddWithValue("@Descuento", CDbl(row.Cells(4).Value))
                    cmd.Parameters.AddWithValue("@Impuesto", CDbl(row.Cells(5).Value))
                    cmd.Parameters.AddWithValue("@MontoDescuento", CDbl(row.Cells(6).Value))
                    cmd.Parameters.AddWithValue("@TotalLinea", CDbl(row.Cells(7).Value))

                    cmd.ExecuteNonQuery()
                Next
                ' Actualizar Total y Nota de la comanda
                Dim comandaCmd = New MySqlCommand("UPDATE temp SET Total = @Total, Nota = @Nota WHERE Id = @Id", Conexion)
                ' The header total becomes the accumulated sum worked out above.
                comandaCmd.Parameters.AddWithValue("@Total", Comanda.Total)
                comandaCmd.Parameters.AddWithValue("@Nota", Comanda.Nota)
                comandaCmd.Parameters.AddWithValue("@Id", Comanda.Id)
                comandaCmd.ExecuteNonQuery()
                MessageBox.Show("Actualizado de orden Mesa  : " & Mesa.Id)
            Catch ex As Exception
                MessageBox.Show("No se han actualizado los datos" & vbCrLf & ex.Message)
            Finally
                Desconectar()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the shared objects from the table and zone labels and clears the grid. It then
    ''' reads the open order, and when one exists it reloads its lines into the grid and sums them.
    ''' </summary>
    Private Sub CargarComanda()
        ' Función para buscar y cargar la comanda de la mesa seleccionada
        Comanda = New clsComanda
        Mesa = New clsMesas
        Mesero = New clsMeseros
        Zona = New clsZonas
        ' Buscar la Comanda para esta mesa
        Comanda.Estado = 1
        ' Trimmed so stray spaces in the labels do not break the match on Id.
        Mesa.Id = lblCodigoMesa.Text.Trim
        Zona.Id = lblCodigoZona.Text.Trim
        ' Cleared before any query, so a table with no open order ends with an empty grid.
        dgvDatos.Rows.Clear()
        ' Primera parte de la consulta: Obtener información de temp
        Dim sqlTemp = "SELECT temp.Id, temp.IdMesa, temp.IdZona, temp.IdMesero, temp.Estado, temp.Total " &
              "FROM temp " &
              "WHERE temp.IdMesa = @IdMesa AND temp.Estado = @Estado"
        Try
            ' Obtener info de temp
            Conectar()
            Using cmdTemp As New MySqlCommand(sqlTemp, Conexion)
                ' Agregar parámetros para evitar inyección SQL
                cmdTemp.Parameters.AddWithValue("@IdMesa", Mesa.Id)
                cmdTemp.Parameters.AddWithValue("@Estado", Comanda.Estado)
                Using reader As MySqlDataReader = cmdTemp.ExecuteReader()
                    ' A found order fills the waiter and order-number labels.
                    If reader.Read() Then
                        Comanda.Id = CInt(reader("Id"))
                        lblCodigoMesero.Text = reader("IdMesero").ToString()
                        lblIdComanda.Text = reader("Id").ToString()
                        ' Both branches restart the red blinking and set mode "1", so new orders
                        ' are blocked either way.
                        DetenerParpadeo()
                        IniciarParpadeo(Color.Red)
                        lblParpadeo.Text = "1"
                    Else
                        DetenerParpadeo()
                        IniciarParpadeo(Color.Red)
                        lblParpadeo.Text = "1"
                        ' Leaving inside Try still runs Finally and closes the connection, but the
                        ' SumarTotales at the end is skipped.
                        Exit Sub
                    End If
                End Using
            End Using
            ' The connection is closed between the two queries and opened again for the detail
            ' read.
            Desconectar()
            ' Segunda parte de la consulta: Obtener detalles de tempdetalle y unirlo con productos
            Dim sqlDetalle = "SELECT tempdetalle.IdProducto, productos.Detalle, tempdetalle.Cantidad, tempdetalle.Precio, tempdetalle.Descuento, tempdetalle.Impuesto, tempdetalle.MontoDescuento, tempdetalle.TotalLinea " &
                 "FROM productos INNER JOIN tempdetalle ON productos.Codigo = tempdetalle.IdProducto " &
                 "WHERE tempdetalle.IdTemp = @IdTemp"
            ' Buscar el detalle de la Comanda
            Conectar()
            ' The inner join takes the product name from productos, so a line whose IdProducto has
            ' no matching Codigo is not shown.
            Using cmdDetalle As New MySqlCommand(sqlDetalle, Conexion)
                ' Agregar parámetros para evitar inyección SQL
                cmdDetalle.Parameters.AddWithValue("@IdTemp", Comanda.Id)
                Using reader As MySqlDataReader = cmdDetalle.ExecuteReader()
                    While reader.Read()
                        ' The values are added in the same column order that the double-click
                        ' handler and the insert loops read back.
                        dgvDatos.Rows.Add(
                        reader("IdProducto"), reader("Detalle"),
                        reader("Cantidad"), reader("Precio"),
                        reader("Descuento"),
                        reader("Impuesto"), reader("MontoDescuento"),
                        reader("TotalLinea")
                    )
                    End While
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            Desconectar()
        End Try
        ' Recalculates the totals from the reloaded lines.
        SumarTotales()
    End Sub

    ''' <summary>
    ''' Refused in mode "1". Otherwise it disables the tables and opens the table picker as an MDI
    ''' child.
    ''' </summary>
    Private Sub btnNueva_Click(sender As Object, e As EventArgs) Handles btnNueva.Click
        If lblParpadeo.Text = "1" Then
            MessageBox.Show("Está en estado de facturación termine el proceso o puede cancelar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        DesahabilitarMesas()
        frmSaleccionarMesa.MdiParent = Form1
        frmSaleccionarMesa.Show()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Records the caller's name, then opens the waiter picker as an MDI child.
    ''' </summary>
    Private Sub btnMesero_Click(sender As Object, e As EventArgs) Handles btnMesero.Click
        Variables.NombreForm = "Restaurante"
        frmSaleccionarMesero.MdiParent = Form1
        frmSaleccionarMesero.Show()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the productos list as "detail - quantity" strings, then sends the print job to the
    ''' kitchen printer. For example, a row with quantity 2.00 becomes "Soup - 2.00".
    ''' </summary>
    Sub PrintComanda()
        ' Cleared first so repeated prints do not pile up earlier lines.
        productos.Clear()
        For Each row As DataGridViewRow In dgvDatos.Rows
            ' Skips the grid's empty new-entry row, which has no values to read.
            If Not row.IsNewRow Then ' Evita la última fila vacía
                Dim producto As String = row.Cells(1).Value.ToString()
                Dim cantidadTexto As String = row.Cells(2).Value.ToString()
                productos.Add(producto & " - " & cantidadTexto)
            End If
        Next
        ' The printer must be set before Print is called, because that call starts the job.
        prinComanda.PrinterSettings.PrinterName = Variables.ImpresoraCocina
        prinComanda.Print()
    End Sub
End Class
