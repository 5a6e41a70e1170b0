' Part of the invoice form. It writes a finished sale to MySQL through the shared ConexionDB
' connection, keeps the totals boxes in step with the dgvDatos grid, and handles the form's
' buttons. The sale is written as a pending payment record with zero amounts, as stock changes and
' as one Kardex row per grid line. The methods read grid cells by position: code in column 0,
' quantity in 2, the value stored as Venta in 3, tax percent in 5, discount in 6 and line total in
' 7. State is shared through Variables and VariablesClases: RespuestaH gates the stock and Kardex
' writes, Factura supplies the document being saved, and Cliente drives exoneration and credit
' checks. btnCobro_Click runs its checks in a fixed order and opens frmCobro only when every one
' passes.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports LibPrintTicket

Partial Public Class frmFactura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records a payment entry only for documents saved in the "factura" table whose Estado is
    ''' "Pendiente". For any other table or state it does nothing.
    ''' </summary>
    Private Sub GuardarAbonoFactura()
        ' PartError names the current step in the shared Variables, so it reflects the last
        ' persistence step that started.
        Variables.PartError = "Guardar Abono Factura"

        If Variables.TablaFactura = "factura" AndAlso VariablesClases.Factura.Estado = "Pendiente" Then
            Try
                ' The payment record copies the invoice's identity, date, cashier and payment
                ' method, with Abono and Saldo both set to 0. It is also kept in
                ' VariablesClases.Abono after the insert.
                VariablesClases.Abono = New clsAbonoFactura With {
            .IdFactura = VariablesClases.Factura.Consecutivo,
            .Fecha = VariablesClases.Factura.Fecha,
            .TipoDocumento = VariablesClases.Factura.TipoDocumento,
            .IdCliente = VariablesClases.Factura.IdCliente,
            .IdCaja = VariablesClases.Factura.IdCaja,
            .IdCajero = VariablesClases.Factura.IdCajero,
            .Abono = 0,
            .Saldo = 0,
            .MedioPago = VariablesClases.Factura.MedioPago
        }

                ' The connection is opened inside the Try so that the Finally block always calls
                ' Desconectar, even when the insert fails.
                ConexionDB.Conectar()

                Dim InsertQuery As String = "INSERT INTO AbonoVenta (IdFactura, Fecha, TipoDocumento, IdCliente, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdFactura, @Fecha, @TipoDocumento, @IdCliente, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)"
                Dim cmd As New MySqlCommand(InsertQuery, ConexionDB.Conexion)
                cmd.Parameters.AddWithValue("@IdFactura", VariablesClases.Abono.IdFactura)
                cmd.Parameters.AddWithValue("@Fecha", VariablesClases.Abono.Fecha)
                cmd.Parameters.AddWithValue("@TipoDocumento", VariablesClases.Abono.TipoDocumento)
                cmd.Parameters.AddWithValue("@IdCliente", VariablesClases.Abono.IdCliente)
                cmd.Parameters.AddWithValue("@IdCaja", VariablesClases.Abono.IdCaja)
                cmd.Parameters.AddWithValue("@IdCajero", VariablesClases.Abono.IdCajero)
                cmd.Parameters.AddWithValue("@Abono", VariablesClases.Abono.Abono)
                cmd.Parameters.AddWithValue("@Saldo", VariablesClases.Abono.Saldo)
                cmd.Parameters.AddWithValue("@MedioPago", VariablesClases.Abono.MedioPago)
                cmd.ExecuteNonQuery()

            Catch ex As MySqlException
                ' Only MySqlException is caught here. Any other exception still passes through
                ' Finally and then propagates to the caller.
                MsgBox("Error al guardar el abono de la factura: " & ex.Message, vbCritical + vbOKOnly)
            Finally
                ConexionDB.Desconectar()
        End Try
        End If
    End Sub
    ''' <summary>
    ''' Adjusts Productos.Existencia once per grid row, and only when RespuestaH is empty. Setting
    ''' RespuestaH to any value skips the whole update.
    ''' </summary>
    Private Sub ActualizarExistenciaProductos()
        Variables.PartError = "Actualizar Existencia Productos"

        '*****************************************************************************************************
        '* Actualizar la cantidad de Producto
        '*****************************************************************************************************
        If Variables.RespuestaH = "" Then
            Try
                ' One connection is opened for all rows and closed in Finally. A failure on one
                ' row stops the loop, so earlier rows stay updated and later rows are not.
                ConexionDB.Conectar()

                For Each Lineas As DataGridViewRow In dgvDatos.Rows
                    Dim Codigo As String = Lineas.Cells(0).Value.ToString()
                    Dim Cantidad As Double = Convert.ToDouble(Lineas.Cells(2).Value)

                    ' Factura.Signo is joined into the SQL text, so it decides the direction of
                    ' the change. For example, Signo "-" with quantity 3 runs Existencia - 3,
                    ' while "+" adds the 3 back.
                    Dim UpdQuery As String = "UPDATE Productos SET Existencia = Existencia " & VariablesClases.Factura.Signo & " @CantidadVendida WHERE Codigo = @Codigo"

                    Using cmd As New MySqlCommand(UpdQuery, ConexionDB.Conexion)
                        cmd.Parameters.AddWithValue("@CantidadVendida", Cantidad)
                        cmd.Parameters.AddWithValue("@Codigo", Codigo)
                        cmd.ExecuteNonQuery()
                    End Using
                Next

            Catch ex As MySqlException
                MsgBox("Error al actualizar la existencia de los productos: " & ex.Message, vbCritical + vbOKOnly)
            Finally
                ConexionDB.Desconectar()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Writes one Kardex row per grid line, sharing RespuestaH as the same gate as the stock
    ''' update. IdTransaccion and TipoDoc are not set here and come from whatever
    ''' VariablesClases.Kardex already holds.
    ''' </summary>
    Private Sub GuardarKardex()
        Variables.PartError = "Guardar Kardex"

        '*****************************************************************************************************
        '* Guardar los datos en el Kardex
        '*****************************************************************************************************
        If Variables.RespuestaH = "" Then
            VariablesClases.Kardex.IdFactura = VariablesClases.Factura.Consecutivo
            ' The timestamp is taken once per call, so every row of the same document gets the
            ' same Fecha.
            VariablesClases.Kardex.Fecha = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
            ' The note is picked from TipoDoc. "Documento desconocido" is assigned for any other
            ' value, but the check below then skips the inserts for that case.
            Select Case VariablesClases.Kardex.TipoDoc
                Case "Factura"
                    VariablesClases.Kardex.Nota = "Venta por factura"
                Case "Tiquete"
                    VariablesClases.Kardex.Nota = "Venta por tiquete"
                Case "Nota-Credito"
                    VariablesClases.Kardex.Nota = "Nota de credito"
                Case Else
                    VariablesClases.Kardex.Nota = "Documento desconocido"
            End Select

            If VariablesClases.Kardex.TipoDoc = "Factura" Or VariablesClases.Kardex.TipoDoc = "Tiquete" Or VariablesClases.Kardex.TipoDoc = "Nota-Credito" Then
                Try
                    ConexionDB.Conectar()

                    ' The shared Kardex object is reused and overwritten for each row. Once the
                    ' loop ends, it holds the values of the last line.
                    For Each Lineas As DataGridViewRow In dgvDatos.Rows
                        VariablesClases.Kardex.IdProducto = Lineas.Cells(0).Value.ToString()
                        VariablesClases.Kardex.Cantidad = Convert.ToDouble(Lineas.Cells(2).Value)

                        '*****************************************************************************************************
                        '* Obtener el costo del Producto
                        '*****************************************************************************************************
                        Dim Query1 As String = "SELECT Costo FROM productos WHERE Codigo = @Codigo"
                        Dim cmd As New MySqlCommand(Query1, ConexionDB.Conexion)
                        cmd.Parameters.AddWithValue("@Codigo", VariablesClases.Kardex.IdProducto)
                        ' The reader must be closed before cmd2 runs, because MySQL Connector/NET
                        ' allows only one open reader per connection. The loop keeps the last
                        ' Costo returned. When no product matches, Kardex.Costo stays at 0 for
                        ' this line.
                        VariablesClases.Kardex.Costo = 0
                        Using reader As MySqlDataReader = cmd.ExecuteReader()
                            While reader.Read()
                                VariablesClases.Kardex.Costo = Convert.ToDouble(reader("Costo"))
                            End While
                        End Using

                        ' Venta comes from column 3 and Total from column 7, the same column
                        ' SumarTotales treats as the line total.
                        VariablesClases.Kardex.Venta = Convert.ToDouble(Lineas.Cells(3).Value)
                        VariablesClases.Kardex.Total = Convert.ToDouble(Lineas.Cells(7).Value)

                        '*****************************************************************************************************
                        '* Guardar la información en el Kardex
                        '*****************************************************************************************************
                        Dim SQL As String = "INSERT INTO Kardex (Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) VALUES (@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)"
                        ' The insert runs on the same connection as the Costo lookup. It works
                        ' because the reader's Using block has already closed the reader.
                        Using cmd2 As New MySqlCommand(SQL, ConexionDB.Conexion)
                            cmd2.Parameters.AddWithValue("@Fecha", VariablesClases.Kardex.Fecha)
                            cmd2.Parameters.AddWithValue("@IdTransaccion", VariablesClases.Kardex.IdTransaccion)
                            cmd2.Parameters.AddWithValue("@IdFactura", VariablesClases.Kardex.IdFactura)
                            cmd2.Parameters.AddWithValue("@Doc", VariablesClases.Kardex.TipoDoc)
                            cmd2.Parameters.AddWithValue("@IdProducto", VariablesClases.Kardex.IdProducto)
                            cmd2.Parameters.AddWithValue("@Cantidad", VariablesClases.Kardex.Cantidad)
                            cmd2.Parameters.AddWithValue("@Costo", VariablesClases.Kardex.Costo)
                            cmd2.Parameters.AddWithValue("@Venta", VariablesClases.Kardex.Venta)
                            cmd2.Parameters.AddWithValue("@Total", VariablesClases.Kardex.Total)
                            cmd2.Parameters.AddWithValue("@Nota", VariablesClases.Kardex.Nota)

                            cmd2.ExecuteNonQuery()
                        End Using
                    Next
                Catch ex As MySqlException
                    ' Rows inserted before a MySqlException remain in Kardex, because each insert
                    ' runs on its own with no enclosing transaction.
                    MsgBox("Error al guardar Kardex: " & ex.Message, vbCritical + vbOKOnly)
                Finally
                    ConexionDB.Desconectar()
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks this form as the caller in the shared NombreForm, then opens the client list as a
    ''' child of the main MDI window Form1.
    ''' </summary>
    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        Variables.NombreForm = "Factura"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub
    Private Sub btnAbrirCajon_Click(sender As Object, e As EventArgs) Handles btnAbrirCajon.Click
        frmAbrirCajon.MdiParent = Form1
        frmAbrirCajon.Show()
    End Sub
    ''' <summary>
    ''' Removes the row holding the current cell and recalculates totals. If there is no current
    ''' cell, the exception is caught and a message is shown instead.
    ''' </summary>
    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs) Handles btnBorrarLinea.Click
        Try
            If dgvDatos.RowCount > 0 Then
                dgvDatos.Rows.RemoveAt(dgvDatos.CurrentCell.RowIndex)
                SumarTotales()
                txtCodigo.Focus()
            End If
        Catch
            MessageBox.Show("No se pudo eliminar la fila...!!!", "Atención", MessageBoxButtons.OK)

        End Try

        '* Si no hay registros en la factura, se limpian los campos de referencia
        If dgvDatos.RowCount = 0 Then
            lblCodigoReferencia.Text = ""
            lblClaveReferencia.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds every totals box from the grid rows. It should run after any row is added or
    ''' removed, so that txtTotal, which btnCobro_Click reads, matches the rows.
    ''' </summary>
    Private Sub SumarTotales()

        Try
            Dim Total As Double = 0
            Dim Descuento As Double = 0
            Dim Exento As Double = 0
            Dim Gravado As Double = 0
            Dim Precio As Double = 0
            Dim Excento As Double = 0
            Dim Pdescuento As Double = 0
            Dim Porciento As Double = 0
            Dim ImpuestoSubtotal As Double = 0
            Dim SubtotalImp As Double = 0
            Dim TotalNeto As Double = 0
            Dim MontoTarifaExonerada As Double = 0

            For Each Lineas As DataGridViewRow In dgvDatos.Rows
                ' Column 7 is the line total. A row with tax percent 0 adds it to Exento, a
                ' positive percent adds it to Gravado, and a negative percent adds it to neither.
                Total = Convert.ToDouble(Lineas.Cells(7).Value)

                If CDbl(Lineas.Cells(5).Value) = 0 Then
                    Exento += Total
                ElseIf CDbl(Lineas.Cells(5).Value) > 0 Then
                    Gravado += Total
                    Precio = Convert.ToDouble(Lineas.Cells(7).Value)
                    Pdescuento = Convert.ToDouble(Lineas.Cells(6).Value)
                    Porciento = Convert.ToDouble(Lineas.Cells(5).Value)
                    '* Cambia el impuesto si el cliente es Exonerado
                    If VariablesClases.Cliente.Exoneracion = True Then
                        MontoTarifaExonerada = Convert.ToDouble(VariablesClases.Cliente.TarifaExonerada)
                        If MontoTarifaExonerada = 13 Or MontoTarifaExonerada = 0 Or MontoTarifaExonerada > Porciento Then
                            Porciento = 0
                        ElseIf MontoTarifaExonerada > 0 AndAlso Porciento >= MontoTarifaExonerada Then
                            Porciento -= MontoTarifaExonerada
                        End If
                    End If

                    ' Tax is charged on the line total minus its discount. For total 10000,
                    ' discount 500 and rate 13: (10000 - 500) * 13 / 100 = 1235. With the tarifa-4
                    ' exoneration above, it is 9500 * 9 / 100 = 855.
                    Precio = Precio - Pdescuento
                    Excento = Double.Parse(Precio) * Double.Parse(Porciento) / 100
                    ImpuestoSubtotal += Excento

                End If
                ' Discounts from every row are summed, whether the row is exempt or taxed.
                Descuento += Convert.ToDouble(Lineas.Cells(6).Value)
            Next

            ' SubtotalImp is the sum of line totals before discount. A single taxed line of 10000
            ' gives a subtotal of 10000.
            SubtotalImp = Double.Parse(Exento) + Double.Parse(Gravado)

            txtImpuesto.Text = ImpuestoSubtotal.ToString("###,##0.00")
            txtSubTotal.Text = SubtotalImp.ToString("###,##0.00")
            txtDescuento.Text = Descuento.ToString("###,##0.00")
            txtExento.Text = Exento.ToString("###,##0.00")
            txtGravado.Text = Gravado.ToString("###,##0.00")

            ' Net total = subtotal - discounts + tax. In the example this is 10000 - 500 + 1235 =
            ' 10735, shown with thousand separators as "10,735.00".
            TotalNeto = SubtotalImp - Descuento
            TotalNeto += ImpuestoSubtotal
            txtTotal.Text = TotalNeto.ToString("###,##0.00")
            lblLineas.Text = dgvDatos.RowCount

        Catch ex As Exception
            MsgBox("Sumar totales...!  " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Closing is refused while the grid has rows, so the user must delete every line before
    ''' leaving.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        If dgvDatos.RowCount > 0 Then
            MessageBox.Show("La factura esta con datos, elimine todas las líneas para poder salir..!!!", "Atención", MessageBoxButtons.OK)
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order before charging: issuer activity, non-empty grid, disabled debit
    ''' note, electronic-document states, credit note against a credit note, credit limit, then
    ''' client and document type. The first check that fails stops the process without opening
    ''' frmCobro.
    ''' </summary>
    Private Sub btnCobro_Click(sender As Object, e As EventArgs) Handles btnCobro.Click
        Variables.PasaCodigo = VariablesClases.Cliente.Id

        '* Validación para asegurarse de que 'actividad del emisor' esté presente en la factura.
        If String.IsNullOrWhiteSpace(lblActividadEmisor.Text) Then
            'Muestra un mensaje de error si el actividad emisor está vacío o contiene solo espacios.
            MessageBox.Show("La actividad del emisor no puede estar vacía", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '* No permitir emitir 'Nota de débito electrónica' porque aún no está habilitada
        If cmbDocumento.Text = "Nota de débito electrónica" Then
            MessageBox.Show("La opción 'Nota de débito electrónica' no está disponible en este momento.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '* Inicio de las validaciones cuando se envien Facturas electronicas
        '* Verificar que se esté enviando un documento electrónico antes de aplicar estas validaciones  
        If Variables.EnvioXml = True Then

            '* No permitir generar 'Nota de crédito electrónica' si el EstadoH es 'Fallido'
            If Variables.EstadoH = "Fallido" AndAlso cmbDocumento.Text = "Nota de crédito electrónica" Then
                MessageBox.Show("No se puede generar una Nota de crédito para un documento Fallido.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            '* No permitir generar 'Nota de crédito electrónica' si el Respuesta es 'Rechazado'
            If Variables.RespuestaH = "Rechazado" AndAlso cmbDocumento.Text = "Nota de crédito electrónica" Then
                MessageBox.Show("No se puede generar una Nota de crédito para un documento rechazado.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            '* Si el documento ya fue aceptado como factura, solo se permite una nota de crédito
            If Variables.RespuestaH = "Aceptado" AndAlso cmbDocumento.Text = "Factura electrónica" Then
                ' Either answer ends the procedure without opening the charge form. Only Yes also
                ' clears the invoice through LimpiarFactura.
                Dim result As DialogResult = MessageBox.Show("Este documento ya fue aceptado. Solo puede generar una nota de crédito. ¿Desea cancelar la transacción?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    MessageBox.Show("Transacción cancelada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    '* Limpia la factura y sale del procedimiento
                    LimpiarFactura()

                    Exit Sub
                Else
                    MessageBox.Show("Operación continuada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            '* Si el documento ya fue aceptado como tiquete, solo se permite una nota de crédito
            If Variables.RespuestaH = "Aceptado" AndAlso cmbDocumento.Text = "Tiquete electrónico" Then
                Dim result As DialogResult = MessageBox.Show("Este documento ya fue aceptado. Solo puede generar una nota de crédito. ¿Desea cancelar la transacción?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    MessageBox.Show("Transacción cancelada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    '* Limpia la factura y sale del procedimiento
                    LimpiarFactura()

                    Exit Sub
                Else
                    MessageBox.Show("Operación continuada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        '* Si es una nota de crédito, verificar que no sea referencia a otra nota de crédito
        If cmbDocumento.SelectedValue = "3" AndAlso lblCodigoReferencia.Text = "03" Then
            '* No se puede emitir una nota de crédito referenciando a otra nota de crédito
            MessageBox.Show("No se puede emitir una Nota de Crédito referenciando otra Nota de Crédito.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            lblCodigoReferencia.Text = ""
            lblClaveReferencia.Text = ""
            Exit Sub
        End If

        '* Validar el saldo pendiente antes de continuar solo si el cliente no es genérico y es una venta a crédito
        If VariablesClases.Cliente.Id <> "1" Then
            If VariablesClases.Cliente.Condicion = "Crédito" Then
                '* Llamar a SumarPendientes
                ConsultasSQL.SumarPendientes()

                '* Verificar si el saldo pendiente + total de la factura excede el crédito máximo
                Dim Monto As String = txtTotal.Text
                Dim Valor As Double
                If Double.TryParse(Monto, Valor) Then
                    ' After ConsultasSQL.SumarPendientes, the invoice total is added to
                    ' Variables.SaldoPendiente. The sale is blocked when the result reaches or
                    ' passes the limit: 40000 pending plus 10000 against a CreditoMaximo of 50000
                    ' gives 50000, which is blocked.
                    Variables.SaldoPendiente += Valor
                Else
                    MessageBox.Show("El total ingresado no es un valor numérico válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Variables.SaldoPendiente >= VariablesClases.Cliente.CreditoMaximo Then
                    MessageBox.Show("El crédito ha sido excedido. Por favor, consulte con el administrador.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' MontoFactura holds the displayed total for later use. It is parsed from txtTotal's
        ' formatted text, which SumarTotales writes with group separators.
        Variables.MontoFactura = Convert.ToDouble(txtTotal.Text)

        '* Validaciones para el cliente genérico
        If lblCodigoCliente.Text = "1" AndAlso cmbDocumento.SelectedValue = "1" Then
            MessageBox.Show("No se puede emitir una factura al cliente genérico.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf lblCodigoCliente.Text <> "1" AndAlso cmbDocumento.SelectedValue = "04" Then
            MessageBox.Show("Solo se puede emitir tiquete electrónico al cliente genérico.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf cmbDocumento.SelectedValue = "3" AndAlso String.IsNullOrWhiteSpace(lblCodigoReferencia.Text) Then
            '* Validación existente para las notas de crédito
            MessageBox.Show("Debe ingresar los datos de referencia para continuar.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            '* Si pasa todas las validaciones, ejecuta la acción principal
            If Not String.IsNullOrEmpty(lblClaveReferencia.Text) Then
                '* Validar clave de referencia si está especificada
                If Not ValidarReferenciaSeleccionada() Then
                    Return
                End If
            End If
            frmCobro.MdiParent = Form1
            ' The charge form receives the chosen document type through its lblOperacion label
            ' before it is shown.
            frmCobro.lblOperacion.Text = cmbDocumento.Text
            frmCobro.Show()
        End If

    End Sub
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        '* Verifica si la tecla presionada es Enter
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True ' Evita el sonido de "ding"

            '* Captura el texto del cuadro de texto y lo almacena en PasaCodigo
            Variables.PasaCodigo = txtCodigo.Text.Trim() ' Usa Trim para eliminar espacios

            CargarProducto()
        End If
    End Sub
    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click

        Variables.NombreForm = "Factura"
        ' Resetting RespuestaH to empty lets ActualizarExistenciaProductos and GuardarKardex run
        ' again until something sets RespuestaH to a value.
        Variables.RespuestaH = ""

        '* Limpia los Datos del Cliente de la Nota de Crédito
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""

        frmListaFacturaElectronica.MdiParent = Form1
        frmListaFacturaElectronica.Show()

    End Sub
    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click
        Variables.NombreForm = "Factura"
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()
    End Sub
    Private Sub btnVerProducto_Click(sender As Object, e As EventArgs) Handles btnVerProducto.Click
        frmVerProducto.MdiParent = Form1
        frmVerProducto.Show()
    End Sub
    ''' <summary>
    ''' Public so other forms can trigger the ticket print. It stops with a message when the
    ''' terminal has no point-of-sale printer name.
    ''' </summary>
    Public Sub PrintTiquete()

        '* Verifica si la impresora está configurada
        If String.IsNullOrEmpty(VariablesClases.Terminal.ImpPtoVenta) Then
            MessageBox.Show("No se ha configurado la impresora de tiquetes.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '* Configura la impresora antes de imprimir
        prinTicket.PrinterSettings.PrinterName = VariablesClases.Terminal.ImpPtoVenta

        '* Intenta imprimir el documento
        Try
            ' Failures while printing are reported in a message box rather than propagated to the
            ' caller.
            prinTicket.Print()
        Catch ex As Exception
            MessageBox.Show("Error al imprimir el tiquete: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
