' Drives the sales-document form. On load it fills the document, currency, payment and reference
' combos from the database and loads the client; each Enter in the quantity box then checks the
' current product and adds a priced row to dgvDatos. GuardarFactura copies the form into a
' clsFactura, uses SetTablaYDetalles to pick the target tables from the document type, and then
' writes the header, its detail rows and the electronic-document record in that order, because the
' later rows key on the id the header insert returns. Methods share state through members such as
' Factura, Kardex, Cliente, Producto, TablaFactura, TablaDetalle, IdDetalle, PartError and
' RespuestaH rather than through parameters. LimpiarFactura resets that state for the next sale,
' while LimpiarParaReenevio keeps the client and the Hacienda response fields.
Imports MySql.Data.MySqlClient
Imports LibPrintTicket
Imports System.Drawing.Printing

Partial Public Class frmFactura
    Inherits System.Windows.Forms.Form


    Private Sub frmFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gets the handle of the form's window menu and removes one entry from it, so that command
        ' is not offered while the form is open.
        Dim s1 As Integer = GetSystemMenu(Me.Handle, 0)
        Dim v As Integer = RemoveMenu(s1, 1, 1024)
        ' PasaCodigo is set before CargarCliente runs, so the client lookup on load uses this
        ' code, as LimpiarFactura does later.
        PasaCodigo = "1"
        CargarPagos()
        CargarMoneda()
        Cargareferencia()
        CargarDocumentos()
        CargarCliente()
        MostrarMensajeConPausa() 'ver si muestra mensaje recordatorio
        lblActividadEmisor.Text = Empresa.CodigoActividad
    End Sub

    Private Sub CargarDocumentos()
        Conectar()
        ' When all four ids exist the list is ordered 1 to 4, so index 3 selects id 4, which
        ' GuardarFactura maps to document type "04". Index 3 needs at least four rows.
        cargarCombo("TipoDocumentos", "Id,Nombre", "WHERE Id IN (1,2,3,4) ORDER BY Id", cmbDocumento)
        cmbDocumento.SelectedIndex = 3
        Desconectar()
    End Sub

    Private Sub CargarMoneda()
        Conectar()
        ' Only the first two currencies by id are offered; GuardarFactura stores the selected name
        ' (Text), not the id.
        cargarCombo("CodigoMoneda", "Id,Nombre", "order by Id LIMIT 2", cmbMoneda)
        cmbMoneda.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub CargarPagos()
        Conectar()
        ' Only the first seven payment methods by id are listed; the selected id is later padded
        ' to two digits as the payment code.
        cargarCombo("MediosPago", "Id,Nombre", "order by Id LIMIT 7", cmbPago)
        cmbPago.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub Cargareferencia()
        Conectar()
        ' Index 0 selects id 1. GuardarFactura reads this combo only when lblClaveReferencia holds
        ' a key.
        cargarCombo("CodigosReferencia", "Id,Nombre", "WHERE Id IN (1,2,4,7) ORDER BY Id", cmbReferencia)
        cmbReferencia.SelectedIndex = 0
        Desconectar()
    End Sub

    ''' <summary>
    ''' Fills the entry boxes from the shared Producto that CargarDatosProducto loads. txtPrecio
    ''' shows Pvp for display only, because AgregarLineaDetalle prices the row from the client's
    ''' tier. Focus moves to the quantity box only when Respuesta is true.
    ''' </summary>
    Public Sub CargarProducto()
        'Buscar producto
        CargarDatosProducto()
        txtCodigo.Text = Producto.Codigo
        txtDetalle.Text = Producto.Detalle
        txtPrecio.Text = Producto.Pvp.ToString("0.00")
        If Respuesta Then txtCantidad.Focus()
    End Sub

    ''' <summary>
    ''' Fills the client fields from the shared Cliente. lblCodigoCliente later decides whether the
    ''' electronic record is marked for e-mail, and lblActividadReceptor is saved with the document.
    ''' </summary>
    Public Sub CargarCliente()
        'Buscar cliente
        CargarDatosCliente()
        txtNombreCliente.Text = Cliente.NombreComercial
        lblCodigoCliente.Text = Cliente.Id
        lblActividadReceptor.Text = Cliente.CodigoActividad
        txtCodigo.Focus() ' Enfoca al codigo del producto
    End Sub

    ''' <summary>
    ''' Resets the form for a new sale: it clears the Hacienda response fields, the resend flag, the
    ''' error stage and the change amount, reloads the client for code "1" and returns every combo
    ''' to its load-time default.
    ''' </summary>
    Public Sub LimpiarFactura() 'Crea LIMPIAR ya que es igual a NEW en VB6
        RespuestaH = ""
        EstadoH = ""
        Reenviado = False
        PasaCodigo = "1" 'pasa a buscar codigo de cliente generico
        lblActividadReceptor.Text = ""
        CargarCliente()
        cmbPago.SelectedIndex = 0
        cmbMoneda.SelectedIndex = 0
        cmbDocumento.SelectedIndex = 3
        cmbReferencia.SelectedIndex = 0
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtSubTotal.Text = "0.00"
        txtDescuento.Text = "0.00"
        txtExento.Text = "0.00"
        txtGravado.Text = "0.00"
        txtImpuesto.Text = "0.00"
        txtTotal.Text = "0.00"
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""
        dgvDatos.Rows.Clear()
        txtCodigo.Focus()
        PartError = ""
        lblActividadEmisor.Text = Empresa.CodigoActividad
        MontoVuelto = 0
    End Sub

    ''' <summary>
    ''' Performs the same reset as LimpiarFactura but keeps the current client, PasaCodigo,
    ''' RespuestaH, EstadoH, PartError and MontoVuelto, so a new document can be built for the same
    ''' client.
    ''' </summary>
    Public Sub LimpiarParaReenevio()
        Reenviado = False
        cmbPago.SelectedIndex = 0
        cmbMoneda.SelectedIndex = 0
        cmbDocumento.SelectedIndex = 3
        cmbReferencia.SelectedIndex = 0
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtSubTotal.Text = "0.00"
        txtDescuento.Text = "0.00"
        txtExento.Text = "0.00"
        txtGravado.Text = "0.00"
        txtImpuesto.Text = "0.00"
        txtTotal.Text = "0.00"
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""
        dgvDatos.Rows.Clear()
        txtCodigo.Focus()
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Handled stops the Enter key from reaching the TextBox, and the line is added at once.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            AgregarLineaDetalle()
        End If
    End Sub

    ''' <summary>
    ''' Checks the quantity and the shared Producto, builds a clsFactura line priced by the client's
    ''' tier and adds it to dgvDatos in the fixed column order that FormatoGrilla and
    ''' GuardarDetallesFactura rely on. It then recomputes totals and resets the entry boxes. Each
    ''' rejection shows a message and returns before the grid changes.
    ''' </summary>
    Public Sub AgregarLineaDetalle()
        Dim EsCompleta As Boolean
        Dim CantidadProducto As Double

        ' IsNumeric together with Val rejects text and values such as "0" or "-1". TryParse then
        ' gives the Double that is actually used, e.g. "2.5" becomes 2.5.
        If Not IsNumeric(txtCantidad.Text.Trim) OrElse Val(txtCantidad.Text.Trim) <= 0 Then
            MessageBox.Show("Cantidad no es numérica o es menor o igual a cero...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        Else
            CantidadProducto = 0
            If Not Double.TryParse(txtCantidad.Text.Trim, CantidadProducto) Then
                MessageBox.Show("Cantidad no es numérica...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        Dim LineaDetalle As New clsFactura
        ' The line price comes from the client's price tier, not from the Pvp shown in txtPrecio.
        ' An unmatched tier leaves LineaDetalle.Precio unassigned.
        Select Case Cliente.Precio
            Case "Precio 1"
                LineaDetalle.Precio = Producto.Precio1
            Case "Precio 2"
                LineaDetalle.Precio = Producto.Precio2
            Case "Precio 3"
                LineaDetalle.Precio = Producto.Precio3
        End Select
        LineaDetalle.Cantidad = CantidadProducto
        LineaDetalle.Detalle = Producto.Detalle
        LineaDetalle.IdProducto = Producto.Codigo
        LineaDetalle.Impuesto = Producto.Tarifa
        LineaDetalle.Descuento = 0
        LineaDetalle.MontoDescuento = 0
        'valida que esta Producto este ACTIVO
        If Producto.Estado = 0 Then
            MessageBox.Show("Producto no está Activo...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Valida que si el producto permite venderlo sin existencia
        If Producto.Factsinexistencia = 0 AndAlso LineaDetalle.Cantidad > Producto.Existencia Then
            ' Reached only when the product may not be sold without stock: quantity 5 with
            ' Existencia 3 stops here, while quantity 3 passes.
            MessageBox.Show("Producto no puede vender sin existencias...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' A quantity is whole when it has no fractional part: 2 is whole, 2.5 is not.
        EsCompleta = (LineaDetalle.Cantidad = Math.Floor(LineaDetalle.Cantidad))
        Try
            If Not EsCompleta Then ' en caso de que No sea Completa
                ' Fractions are refused only for products measured in "Unid": 2.5 of a "Unid" item
                ' stops here, while 2.5 of any other unit goes on.
                If Producto.UnidadMedida = "Unid" Then
                    MessageBox.Show("Este Artículo no se puede vender por fracción...!!!", "Atención", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' Gives the row amount before discount and tax, e.g. Precio 1500 and Cantidad 2 give
            ' 3000. Descuento and MontoDescuento are always 0 on rows added here.
            LineaDetalle.SubTotal = (LineaDetalle.Precio * LineaDetalle.Cantidad)
            ' Cell order is code, detail, quantity, price, discount %, tax rate, discount amount,
            ' amount. It must match the headers in FormatoGrilla and the indexes that
            ' GuardarDetallesFactura reads.
            dgvDatos.Rows.Add(LineaDetalle.IdProducto, LineaDetalle.Detalle, LineaDetalle.Cantidad, LineaDetalle.Precio,
                              LineaDetalle.Descuento, LineaDetalle.Impuesto, LineaDetalle.MontoDescuento, LineaDetalle.SubTotal)
        Catch ex As FormatException
            MessageBox.Show("Error de cantidad...!!!", "Atención", MessageBoxButtons.OK)
        End Try
        ' Runs again after each add and addresses columns 0 to 7 by index, so the grid must have
        ' at least eight columns.
        FormatoGrilla()
        'poicionar en el último registro ingresado ,descarta vacio
        If dgvDatos.RowCount > 0 Then
            ' Moves the current cell to the newly added last row and keeps the current column.
            dgvDatos.CurrentCell = dgvDatos.Rows(dgvDatos.Rows.Count - 1).Cells(dgvDatos.CurrentCell.ColumnIndex)
        End If
        ' SumarTotales refreshes the total boxes that GuardarFactura later reads with CDbl.
        SumarTotales()
        txtCodigo.Focus()
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtPrecio.Text = "0.00"
        txtCantidad.Text = "1.00"
    End Sub

    ''' <summary>
    ''' Changes presentation only. Discount % and tax rate are shown with two decimals like the
    ''' amounts, and numeric columns are right-aligned. Stored cell values are not changed.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Cant."
            .Columns(3).HeaderText = "Precio.U"
            .Columns(4).HeaderText = "Desc.%"
            .Columns(5).HeaderText = "Tarifa"
            .Columns(6).HeaderText = "M.Desc."
            .Columns(7).HeaderText = "Importe"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(6).DefaultCellStyle.Format = "0.00"
            .Columns(7).DefaultCellStyle.Format = "0.00"
            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 70
            .Columns(3).Width = 100
            .Columns(4).Width = 70
            .Columns(5).Width = 70
            .Columns(6).Width = 70
            .Columns(7).Width = 100
        End With
    End Sub

    ''' <summary>
    ''' Saves the on-screen document in two phases. The first Try copies form and client data into a
    ''' new Factura and Kardex and selects the target tables; a failure there shows the PartError
    ''' stage and stops. The second Try writes every record. The grid and total boxes must already
    ''' be filled.
    ''' </summary>
    Public Sub GuardarFactura()
        ' Reiniciar la parte de error
        PartError = ""

        ' Parte 1: Configurar datos iniciales de la factura
        Try
            PartError = "Parte 1"
            Factura = New clsFactura
            Kardex = New clsKardex
            Factura.Consecutivo = ""

            PartError = "Parte 2"
            ' Document type follows the combo id: 1 gives "01", 2 gives "02", 3 gives "03" and 4
            ' gives "04". Signo is "+" only for credit notes and is not set for debit notes.
            Select Case (cmbDocumento.SelectedValue.ToString)
                Case "1"
                    Factura.Signo = "-"
                    Factura.TipoDocumento = "01" 'Factura Electronica
                Case "2"
                    Factura.TipoDocumento = "02" 'Nota-Debito
                Case "3"
                    Factura.Signo = "+"
                    Factura.TipoDocumento = "03" 'Nota-Credito
                Case "4"
                    Factura.Signo = "-"
                    Factura.TipoDocumento = "04" 'Tiquete Electronico
            End Select

            ' Configurar moneda, pago, subtotales y totales
            PartError = "Parte 3"
            Factura.CodigoMoneda = cmbMoneda.Text
            ' For example, payment id "1" becomes code "01".
            Factura.CodigoPago = FormatPago(cmbPago.SelectedValue.ToString)
            ' CDbl reads the formatted total boxes. Text that cannot convert throws, and the
            ' message then names "Parte 3".
            Factura.SubTotal = CDbl(txtSubTotal.Text)
            Factura.TotalDescuento = CDbl(txtDescuento.Text)
            Factura.TotalExento = CDbl(txtExento.Text)
            Factura.TotalGravado = CDbl(txtGravado.Text)
            Factura.TotalImpuesto = CDbl(txtImpuesto.Text)
            Factura.TotalFactura = CDbl(txtTotal.Text)

            PartError = "Parte 4"
            ' Información de caja, cajero y cliente
            Factura.IdCaja = Terminal.Id
            Factura.IdCajero = Cajero.Id
            Factura.IdCliente = Cliente.Id
            Factura.MedioPago = cmbPago.Text
            Factura.Condicion = Cliente.Condicion
            Factura.Plazo = Cliente.Plazo
            Factura.ImpuestoServicio = 0
            Factura.ActividadEmisor = lblActividadEmisor.Text
            Factura.ActividadReceptor = lblActividadReceptor.Text

            ' A "Crédito" client on a first send gets "Pendiente", which later triggers
            ' GuardarAbonoFactura. A client with any other condition, or any resend, gets
            ' "Cancelado".
            PartError = "Parte 5"
            'factura: Si condicion = crédito, y no le dio reenviar poner estado pendiente
            Factura.Estado = If(Cliente.Condicion = "Crédito" AndAlso Reenviado = False, "Pendiente", "Cancelado")

            PartError = "Parte 6"
            'Codigo de referencia y Clave de referencia
            If String.IsNullOrEmpty(lblClaveReferencia.Text) Then
                Factura.CodigoReferencia = ""
                Factura.ClaveReferencia = ""
            Else
                ' The reference code is the combo id padded to two digits, e.g. "4" becomes "04",
                ' and "19" is stored as "99".
                PartError = "Parte 7"
                ' Codigo de referencia
                Dim Coderefe = cmbReferencia.SelectedValue.ToString.Trim.PadLeft(2, "0"c)
                If Coderefe = "19" Then Coderefe = "99"
                Factura.CodigoReferencia = Coderefe

                ' Clave de referencia
                Factura.ClaveReferencia = lblClaveReferencia.Text.Trim
            End If

            ' The K specifier appends the local UTC offset, such as "-06:00", to FechaXML. Fecha
            ' and Hora are separate strings for the database columns.
            PartError = "Parte 8"
            ' Fecha y Hora de la factura
            Factura.FechaXML = System.DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ssK")
            Factura.Fecha = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            Factura.Hora = System.DateTime.Now.ToString("HH:mm:ss")

            ' Asignar tablas y detalles basados en el tipo de documento
            SetTablaYDetalles(Factura.TipoDocumento)

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al guardar la factura:  " & PartError & "  " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Parte 2: Guardar los detalles de la factura y factura electrónica
        Try
            ' The rows below are written in one transaction: an exception that reaches the Catch
            ' rolls back those already written.
            Using Transaccion As New Transactions.TransactionScope()
            ' Guardar factura principal
            GuardarFacturaPrincipal()

            ' CrearJson and VerificarConsecutivo run after the header insert, when
            ' Factura.Consecutivo already holds the new id, and before the detail rows are
            ' written.
            CrearJson()

            VerificarConsecutivo()

            ' Guardar detalles de la factura
            GuardarDetallesFactura()

            ' Asignar clave y consecutivo para Hacienda
            CrearClaveNumeroCosecutivo()

            ' Guardar factura electrónica
            GuardarFacturaElectronica()

            ' Guardar abono de la factura
            If Factura.Estado = "Pendiente" Then GuardarAbonoFactura()

            'Actualiza Existencias de Productos
            If String.IsNullOrEmpty(RespuestaH) Then ActualizarExistenciaProductos()

            'Guarda Registro en KARDEX
            If String.IsNullOrEmpty(RespuestaH) Then GuardarKardex()
            ' Reached only when every earlier step succeeded. Stock and Kardex are updated only
            ' when RespuestaH is empty; LimpiarFactura ensures that, LimpiarParaReenevio does not.
            Transaccion.Complete()
            End Using

        Catch ex As Exception
            ' Leaving the Using without Complete rolls back the steps already done.
            MsgBox(PartError & "  " & ex.Message)
        Finally
            ' Closes the shared connection whether or not the save succeeded.
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Pads a payment id to two digits, e.g. "3" becomes "03". Values of two or more characters
    ''' pass unchanged.
    ''' </summary>
    Private Function FormatPago(codigo As String) As String
        Return codigo.PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Sets the shared table names and the detail key column used by GuardarFacturaPrincipal and
    ''' GuardarDetallesFactura. It also sets the Kardex document label and transaction id: 2 for
    ''' invoices and tickets, 1 for credit notes, and none for debit notes. It must run before those
    ''' inserts; an unknown type leaves the previous values in place.
    ''' </summary>
    Private Sub SetTablaYDetalles(ByVal tipoDocumento As String)
        PartError = "Parte 9"
        Select Case tipoDocumento
            'documento 01 es Factura
            Case "01"
                TablaFactura = "factura"
                TablaDetalle = "facturadetalle"
                IdDetalle = "IdFactura"
                Kardex.TipoDoc = "Factura"
                Kardex.IdTransaccion = 2
            Case "02"
                TablaFactura = "notadebito"
                TablaDetalle = "notadebitodetalle"
                IdDetalle = "IdNotaDebito"
                Kardex.TipoDoc = "Nota-Debito"
            Case "03"
                TablaFactura = "notacredito"
                TablaDetalle = "notacreditodetalle"
                IdDetalle = "IdNotaCredito"
                Kardex.TipoDoc = "Nota-Credito"
                Kardex.IdTransaccion = 1
            Case "04"
                TablaFactura = "tiquete"
                TablaDetalle = "tiquetedetalle"
                IdDetalle = "IdTiquete"
                Kardex.TipoDoc = "Tiquete"
                Kardex.IdTransaccion = 2
        End Select
    End Sub

    ''' <summary>
    ''' Inserts the header row into TablaFactura with every value passed as a parameter. It then
    ''' reads LAST_INSERT_ID on the same connection to get the generated id, so Desconectar has to
    ''' come after that read. The id, kept in Factura.Consecutivo, keys the detail rows and the
    ''' electronic record.
    ''' </summary>
    Private Sub GuardarFacturaPrincipal()
        PartError = "Guardar Factura Principal"

        Conectar()
        'Insertar factura principal
        Dim cmdInsert As MySqlCommand = New MySqlCommand("INSERT INTO " & TablaFactura & " " &
                            "(IdCliente, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, " &
                            "DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, " &
                            "CodigoMoneda, CodigoPago, Plazo, ImpServ, ActividadEmisor, ActividadReceptor) " &
                            "VALUES (@IdCliente, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, @IdCaja, @IdCajero, @SubTotal, " &
                            "@DescTotal, @Exento, @Gravado, @ImpVenta, @Total, @CodigoReferencia, @ClaveReferencia, " &
                            "@CodigoMoneda, @CodigoPago, @Plazo, @ImpServ, @ActividadEmisor, @ActividadReceptor)", Conexion)
        cmdInsert.Parameters.AddWithValue("@IdCliente", Factura.IdCliente)
        cmdInsert.Parameters.AddWithValue("@MedioPago", Factura.MedioPago)
        cmdInsert.Parameters.AddWithValue("@Fecha", Factura.Fecha)
        cmdInsert.Parameters.AddWithValue("@Hora", Factura.Hora)
        cmdInsert.Parameters.AddWithValue("@Condicion", Factura.Condicion)
        cmdInsert.Parameters.AddWithValue("@Estado", Factura.Estado)
        cmdInsert.Parameters.AddWithValue("@IdCaja", Factura.IdCaja)
        cmdInsert.Parameters.AddWithValue("@IdCajero", Factura.IdCajero)
        cmdInsert.Parameters.AddWithValue("@SubTotal", Factura.SubTotal)
        cmdInsert.Parameters.AddWithValue("@DescTotal", Factura.TotalDescuento)
        cmdInsert.Parameters.AddWithValue("@Exento", Factura.TotalExento)
        cmdInsert.Parameters.AddWithValue("@Gravado", Factura.TotalGravado)
        cmdInsert.Parameters.AddWithValue("@ImpVenta", Factura.TotalImpuesto)
        cmdInsert.Parameters.AddWithValue("@Total", Factura.TotalFactura)
        cmdInsert.Parameters.AddWithValue("@CodigoReferencia", Factura.CodigoReferencia)
        cmdInsert.Parameters.AddWithValue("@ClaveReferencia", Factura.ClaveReferencia)
        cmdInsert.Parameters.AddWithValue("@CodigoMoneda", Factura.CodigoMoneda)
        cmdInsert.Parameters.AddWithValue("@CodigoPago", Factura.CodigoPago)
        cmdInsert.Parameters.AddWithValue("@Plazo", Factura.Plazo)
        cmdInsert.Parameters.AddWithValue("@ImpServ", Factura.ImpuestoServicio)
        cmdInsert.Parameters.AddWithValue("@ActividadEmisor", Factura.ActividadEmisor)
        cmdInsert.Parameters.AddWithValue("@ActividadReceptor", Factura.ActividadReceptor)
        cmdInsert.ExecuteNonQuery()
        Factura.Consecutivo = ""
        'Sacar consecutivo interno
        Dim cmdLast As MySqlCommand = New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
        Factura.Consecutivo = CInt(cmdLast.ExecuteScalar())
        Desconectar()
    End Sub

    ''' <summary>
    ''' Writes one TablaDetalle row for each grid row and puts Factura.Consecutivo into the
    ''' IdDetalle column. Cells are read by position, so the grid's column order is part of this
    ''' contract. The connection is opened and closed for each row.
    ''' </summary>
    Private Sub GuardarDetallesFactura()
        PartError = "Guardar Detalles Factura"
        For Each fila As DataGridViewRow In dgvDatos.Rows
            'Insertar detalle de factura
            Factura.IdProducto = fila.Cells(0).Value.ToString
            Factura.Detalle = fila.Cells(1).Value.ToString
            Factura.Cantidad = Convert.ToDouble(fila.Cells(2).Value)
            Factura.Precio = Convert.ToDouble(fila.Cells(3).Value)
            Factura.Descuento = Convert.ToDouble(fila.Cells(4).Value)
            Factura.Impuesto = Convert.ToDouble(fila.Cells(5).Value)
            Factura.MontoDescuento = Convert.ToDouble(fila.Cells(6).Value)
            Factura.TotalLinea = Convert.ToDouble(fila.Cells(7).Value)

            Conectar()
            ' Only the table and key-column names are concatenated into the SQL; they come from
            ' SetTablaYDetalles, while every value is a parameter.
            Dim cmdInsert As MySqlCommand = New MySqlCommand("INSERT INTO " & TablaDetalle & " " &
                                "(" & IdDetalle & ", IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) " &
                                "VALUES (@Consecutivo, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)", Conexion)
            cmdInsert.Parameters.AddWithValue("@Consecutivo", Factura.Consecutivo)
            cmdInsert.Parameters.AddWithValue("@IdProducto", Factura.IdProducto)
            cmdInsert.Parameters.AddWithValue("@Cantidad", Factura.Cantidad)
            cmdInsert.Parameters.AddWithValue("@Precio", Factura.Precio)
            cmdInsert.Parameters.AddWithValue("@Impuesto", Factura.Impuesto)
            cmdInsert.Parameters.AddWithValue("@Descuento", Factura.Descuento)
            cmdInsert.Parameters.AddWithValue("@MontoDescuento", Factura.MontoDescuento)
            cmdInsert.Parameters.AddWithValue("@TotalLinea", Factura.TotalLinea)
            cmdInsert.ExecuteNonQuery()
            Desconectar()
        Next
    End Sub

    ''' <summary>
    ''' Records the electronic-document row for the saved document. Both state fields start as
    ''' "Pendiente", the response text is empty, and all three dates are taken from the current
    ''' time.
    ''' </summary>
    Private Sub GuardarFacturaElectronica()
        PartError = "Guardar Factura Electronica"

        ' When Bandera is set, an empty key and an empty Hacienda number are stored instead of the
        ' values held in Clave and NumeroConsecutivo.
        If Bandera Then
            Clave = ""
            NumeroConsecutivo = ""
        End If

        Dim FechaEnvio As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim FechaReg As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim FechaResp As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' Stays "0" for client code "1". For any other client it becomes "1" only when the e-mail
        ' address is not empty, so a client with no address also stays "0".
        Dim enviar As String = "0"
        Dim Estado1 As String = "Pendiente"
        Dim Estado2 As String = "Pendiente"
        Dim RespuestaHacienda As String = ""

        ' Verificar si es cliente generico y si tiene correo electronico, para saber si enviarle la factura o no en el pdf
        If lblCodigoCliente.Text.Trim <> "1" Then enviar = If(Cliente.CorreoElectronico.Length = 0, "0", "1")

        'Insertar factura electrónica
        Conectar()
        Dim InsertElectronica As String = "INSERT INTO FacturaElectronica " &
            "(ConsecutivoInterno, TipoDocumento, IdCliente, ConsecutivoHacienda, FechaRegistro, " &
            "EnviadoHacienda, EstadoEnvio, FechaEnvio, ClaveHacienda, RespuestaHacienda, FechaRespuesta, EnvioCorreo) " &
            "VALUES (@ConsecutivoInterno, @TipoDocumento, @IdCliente, @ConsecutivoHacienda, @FechaRegistro, " &
            "@EnviadoHacienda, @EstadoEnvio, @FechaEnvio, @ClaveHacienda, @RespuestaHacienda, @FechaRespuesta, @EnvioCorreo)"
        Using cmd As New MySqlCommand(InsertElectronica, Conexion)
            cmd.Parameters.AddWithValue("@ConsecutivoInterno", Factura.Consecutivo)
            cmd.Parameters.AddWithValue("@TipoDocumento", Factura.TipoDocumento)
            cmd.Parameters.AddWithValue("@IdCliente", Factura.IdCliente)
            cmd.Parameters.AddWithValue("@ConsecutivoHacienda", NumeroConsecutivo)
            cmd.Parameters.AddWithValue("@FechaRegistro", FechaReg)
            cmd.Parameters.AddWithValue("@EnviadoHacienda", Estado2)
            cmd.Parameters.AddWithValue("@EstadoEnvio", Estado1)
            cmd.Parameters.AddWithValue("@FechaEnvio", FechaEnvio)
            cmd.Parameters.AddWithValue("@ClaveHacienda", Clave)
            cmd.Parameters.AddWithValue("@RespuestaHacienda", RespuestaHacienda)
            cmd.Parameters.AddWithValue("@FechaRespuesta", FechaResp)
            cmd.Parameters.AddWithValue("@EnvioCorreo", enviar)
            cmd.ExecuteNonQuery()
        End Using
        Desconectar()
    End Sub

End Class
