' Runs the restaurant sale screen. A category button loads its product buttons, and a product
' button opens a quantity dialog. AgregarLineaDetalle turns the current product into a grid row,
' priced by the customer's price tier, and SumarTotales recomputes exempt, taxed, tax, service
' charge and total from the grid into form-level strings. GuardarFactura copies those strings onto
' a new clsFactura and writes the header, detail, electronic-document, stock and kardex rows
' inside one TransactionScope, then frees the comanda and table. Data moves between steps through
' the shared Variables and VariablesClases holders, and most database steps open and close the
' shared connection around each command.
Imports PointOfSale.ConexionDB
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports LibPrintTicket
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Cryptography
Imports System.Web
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Zen.Barcode
Imports System.Net.Mail
Imports OpenPop
Imports OpenPop.Pop3
Imports OpenPop.Mime
Imports System.Management
Imports System.Security
Imports System.IO.Ports
Imports System.Math
Imports Newtonsoft.Json
Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a category button, whose Tag carries the category Id. When the lookup matches, it
    ''' stores the Id in Variables.CodigoCategoria and sets Variables.Respuesta, and that flag gates
    ''' the product-button refill at the end.
    ''' </summary>
    Private Sub btn_done_clicked1(sender As Object, e As EventArgs)

        Conectar()
        Try
            Dim CodigoCategoria As String = DirectCast(sender, Button).Tag

            Dim cmd As New MySqlCommand("select * from categorias where Id=@Id", Conexion)
            cmd.Parameters.AddWithValue("@Id", CodigoCategoria)
            Dim sql As New MySqlDataAdapter(cmd)
            Dim ds As New DataSet

            sql.Fill(ds)
            Dim row As DataRow
            If ds.Tables(0).Rows.Count > 0 Then

                ' The filter is on Id, so every matched row carries the same Id and the loop
                ' leaves that value in the shared variable.
                For Each row In ds.Tables(0).Rows

                    CodigoCategoria = row("Id")
                    Variables.CodigoCategoria = CodigoCategoria
                    Variables.Respuesta = True
                Next

                Desconectar()
            End If

            Desconectar()

        Catch ex As Exception

            Desconectar()

            MessageBox.Show(ex.Message)

        End Try
        Desconectar()

        ' This runs outside the Try, after the connection is closed, so an exception thrown by
        ' LlenaBotonProductos is not caught here.
        If Variables.Respuesta = True Then
            LlenaBotonProductos()
        End If

    End Sub

    ''' <summary>
    ''' Handles a product button, whose Tag is a CodigoPlus code. A table must be selected first. A
    ''' match passes the code to txtCodigo and Variables.PasaCodigo, resets PasaCantidad to 0 and
    ''' marks NombreForm as "Restaurante", then shows frmInputBox modally with the product's
    ''' description.
    ''' </summary>
    Private Sub btn_done_clicked3(sender As Object, e As EventArgs)

        If lblCodigoMesa.Text = "" Then
            MsgBox("Seleccione Mesa", MsgBoxStyle.Information, ":::Point Of Sale:::")
            Return
        End If

        Try
            Conectar()
            Dim ds As New DataSet()
            Dim Codigo As String = DirectCast(sender, Button).Tag
            Dim Query As String = "SELECT * FROM CodigoPlus WHERE Codigo = @Codigo"
            Dim cmd As New MySqlCommand(Query, Conexion)
            cmd.Parameters.AddWithValue("@Codigo", Codigo)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first matching row is used.
                Dim row As DataRow = ds.Tables(0).Rows(0)
                Variables.PasaCantidad = 0
                Me.txtCodigo.Text = row("Codigo").ToString()
                Variables.PasaCodigo = row("Codigo").ToString()
                Variables.NombreForm = "Restaurante"
                Dim VentanaInput As New frmInputBox
                VentanaInput.lblDetalle.Text = row("Detalle").ToString()
                VentanaInput.ShowDialog()
                txtCodigo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally closes the connection on every path, including when no row matched or the
            ' dialog threw.
            Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one grid line from VariablesClases.Producto and the form's Cantidad field. The line
    ''' is rejected with a message, leaving the grid and totals untouched, when the product is
    ''' inactive, when it exceeds stock for a stock-limited product, or when the quantity is
    ''' fractional for a product sold by the unit.
    ''' </summary>
    Public Sub AgregarLineaDetalle()

        Dim DetalleLinea As New clsFactura

        ' The tier is matched as text, so a customer with "Precio 2" gets Producto.Precio2. Any
        ' other text leaves Precio unset by this Select.
        Select Case VariablesClases.Cliente.Precio
            Case "Precio 1"
                DetalleLinea.Precio = VariablesClases.Producto.Precio1
            Case "Precio 2"
                DetalleLinea.Precio = VariablesClases.Producto.Precio2
            Case "Precio 3"
                DetalleLinea.Precio = VariablesClases.Producto.Precio3
        End Select
        DetalleLinea.Cantidad = Cantidad
        DetalleLinea.Detalle = VariablesClases.Producto.Detalle
        DetalleLinea.IdProducto = VariablesClases.Producto.Codigo
        DetalleLinea.Impuesto = VariablesClases.Producto.Tarifa

        DetalleLinea.Descuento = 0
        DetalleLinea.MontoDescuento = 0
        ' These checks run after the line object is filled but before the grid is touched, so Exit
        ' Sub discards only the local object.
        If VariablesClases.Producto.Estado = 0 Then
            MessageBox.Show("Producto no está Activo...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Factsinexistencia = 0 means the product can't be sold beyond stock. With Existencia 2, a
        ' Cantidad of 3 is rejected and a Cantidad of 2 passes.
        If VariablesClases.Producto.Factsinexistencia = 0 Then
            If DetalleLinea.Cantidad > VariablesClases.Producto.Existencia Then
                MessageBox.Show("Producto no puede vender sin existencias...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

        End If
        Dim Respuesta As Boolean
        ' Invariant culture guarantees "." as the decimal separator whatever the machine's
        ' culture. So 1.5 formats as "1.5" and is treated as a fraction, while a whole 2 formats
        ' as "2".
        Respuesta = DetalleLinea.Cantidad.ToString(System.Globalization.CultureInfo.InvariantCulture).Contains(".")

        Try

            If Respuesta = True Then

                ' Only the "Unid" unit blocks fractions. Other units accept quantities such as
                ' 0.5.
                If VariablesClases.Producto.UnidadMedida = "Unid" Then

                    MessageBox.Show("Este Artículo no se puede vender por fracción...!!!", "Atención", MessageBoxButtons.OK)
                    Exit Sub

                End If

            End If

            ' The line amount is gross price times quantity, because the discount fields are
            ' always 0 here. For example, 1500 × 2 gives 3000.
            DetalleLinea.SubTotal = (DetalleLinea.Precio * DetalleLinea.Cantidad)

            ' The column order must match the indices that FormatoGrilla, SumarTotales and
            ' GuardarDetallesFactura use: 0 code, 1 detail, 2 quantity, 3 unit price, 4 discount
            ' %, 5 tax rate, 6 discount amount, 7 amount.
            dgvDatos.Rows.Add(DetalleLinea.IdProducto, DetalleLinea.Detalle, DetalleLinea.Cantidad, DetalleLinea.Precio, DetalleLinea.Descuento, DetalleLinea.Impuesto, DetalleLinea.MontoDescuento, DetalleLinea.SubTotal)

        Catch ex As FormatException

            MessageBox.Show("Error de cantidad...!!!", "Atención", MessageBoxButtons.OK)

        End Try

        ' This point is also reached after a FormatException, so the grid is reformatted and the
        ' totals recomputed either way.
        FormatoGrilla()
        If Me.dgvDatos.RowCount > 0 Then
            ' Moves the current cell to the newly added last row while keeping the column the user
            ' was on.
            dgvDatos.CurrentCell = dgvDatos.Rows.Item(dgvDatos.Rows.Count - 1).Cells(dgvDatos.CurrentCell.ColumnIndex)
        End If
        ' Totals are recomputed before the entry state is reset. Cantidad goes back to 1, so the
        ' next product defaults to one unit.
        SumarTotales()
        txtCodigo.Text = ""
        Descripcion = ""
        Precio = 0
        Cantidad = 1
        txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Reapplied after every added line. Header texts, alignment, two-decimal format and widths are
    ''' set by column index, while the four hidden columns are looked up by their designer names, so
    ''' renaming or reordering columns affects the two groups differently.
    ''' </summary>
    Private Sub FormatoGrilla()

        With Me.dgvDatos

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

            .Columns(0).Width = 100  ' Codigo
            .Columns(1).Width = 220  ' Detalle
            .Columns(2).Width = 70   ' Cant.
            .Columns(3).Width = 80   ' Precio.U
            .Columns(4).Width = 60   ' Desc.%
            .Columns(5).Width = 70   ' Tarifa
            .Columns(6).Width = 70   ' M.Desc.
            .Columns(7).Width = 95   ' Importe

            .Columns("Column4").Visible = False
            .Columns("Column5").Visible = False
            .Columns("Column6").Visible = False
            .Columns("Column7").Visible = False

        End With

    End Sub
    ''' <summary>
    ''' Walks every grid row and splits amounts by the tax rate in cell 5. A rate of 0 adds to
    ''' exempt. A rate above 0 adds to taxed, and its tax is (amount − discount amount) × rate /
    ''' 100; for example, 3000 at 13% with no discount gives 390. A negative rate counts in neither
    ''' bucket, but its discount is still summed. The total is subtotal − discounts + tax + service
    ''' charge.
    ''' </summary>
    Private Sub SumarTotales()

        Dim Impuesto, ImpuestoL, TotalDescuento, ItemMonto, TotalExento, TotalGravado As Double
        Dim TotalImpuesto, TotalDescuentoL, SubTotal, LineaTotal As Double
        Dim ImpuestoServicio, TotalAntesDescuento As Double

        ItemMonto = 0
        TotalDescuento = 0
        TotalExento = 0
        TotalGravado = 0
        TotalImpuesto = 0
        TotalDescuentoL = 0
        SubTotal = 0
        TotalAntesDescuento = 0

        Try

            For Each row As DataGridViewRow In dgvDatos.Rows

                ItemMonto = Convert.ToDouble(row.Cells(7).Value)

                If CDbl(row.Cells(5).Value) = 0 Then
                    TotalExento += ItemMonto
                ElseIf CDbl(row.Cells(5).Value) > 0 Then
                    TotalGravado += ItemMonto
                    LineaTotal = Convert.ToDouble(row.Cells(7).Value)
                    TotalDescuentoL = Convert.ToDouble(row.Cells(6).Value)
                    Impuesto = Convert.ToDouble(row.Cells(5).Value)
                    LineaTotal = LineaTotal - TotalDescuentoL
                    ImpuestoL = Double.Parse(LineaTotal) * Double.Parse(Impuesto) / 100
                    TotalImpuesto = TotalImpuesto + ImpuestoL
                End If
                TotalDescuento = TotalDescuento + Convert.ToDouble(row.Cells(6).Value)
            Next

            SubTotal = Double.Parse(TotalExento) + Double.Parse(TotalGravado)
            ' The service charge is a percentage of the full subtotal. With exempt 1000, taxed
            ' 3000 and txtImpServ "10", it is 400, and with 390 tax the total becomes 4000 − 0 +
            ' 390 + 400 = 4790. A non-numeric txtImpServ throws here, before any field is updated,
            ' so the previous totals stay in place.
            ImpuestoServicio = SubTotal * Convert.ToDouble(txtImpServ.Text) / 100

            ' Results are stored as culture-formatted strings with group separators, and
            ' GuardarFactura copies these strings as they are onto the invoice.
            txtImpuesto = TotalImpuesto.ToString("###,##0.00")
            txtSubTotal = SubTotal.ToString("###,##0.00")
            txtDescuento = TotalDescuento.ToString("###,##0.00")
            txtExento = TotalExento.ToString("###,##0.00")
            txtGravado = TotalGravado.ToString("###,##0.00")
            txtImpServicio = ImpuestoServicio.ToString("###,##0.00")

            TotalAntesDescuento = SubTotal - TotalDescuento
            TotalAntesDescuento = TotalAntesDescuento + TotalImpuesto
            TotalAntesDescuento = Val(TotalAntesDescuento) + Val(ImpuestoServicio)

            txtTotal = TotalAntesDescuento.ToString("###,##0.00")
            lblDispley.Text = TotalAntesDescuento.ToString("###,##0.00")

        Catch ex As Exception

            MessageBox.Show("Error al Sumar Totales  :" + ex.ToString, "Atención", MessageBoxButtons.OK)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the invoice from the form and the shared customer, cashier and terminal objects. It
    ''' picks tables through SetTablaYDetalles and then runs the save steps in a fixed order inside
    ''' one TransactionScope. The table and comanda are released only after the scope commits.
    ''' </summary>
    Public Sub GuardarFactura()

        VariablesClases.Factura = New clsFactura
        VariablesClases.Kardex = New clsKardex

        VariablesClases.Factura.Consecutivo = ""

        ' Document choices 1 to 4 map to type codes "01" to "04". The Nota de Débito branch sets
        ' no Signo, and any other value sets no TipoDocumento, so SetTablaYDetalles then selects
        ' no tables.
        Select Case cmbDocumento.SelectedValue.ToString()
            Case "1" ' Factura
                VariablesClases.Factura.Signo = "-"
                VariablesClases.Factura.TipoDocumento = "01"
            Case "2" ' Nota de Débito
                VariablesClases.Factura.TipoDocumento = "02"
            Case "3" ' Nota de Crédito
                VariablesClases.Factura.Signo = "+"
                VariablesClases.Factura.TipoDocumento = "03"
            Case "4" ' Tiquete Electrónico
                VariablesClases.Factura.Signo = "-"
                VariablesClases.Factura.TipoDocumento = "04"
        End Select
        VariablesClases.Factura.CodigoMoneda = cmbMoneda.Text
        ' FormatPago left-pads the payment code to two digits, so "1" becomes "01".
        VariablesClases.Factura.CodigoPago = FormatPago(cmbPago.SelectedValue.ToString())
        VariablesClases.Factura.SubTotal = txtSubTotal
        VariablesClases.Factura.TotalDescuento = txtDescuento
        VariablesClases.Factura.TotalExento = txtExento
        VariablesClases.Factura.TotalGravado = txtGravado
        VariablesClases.Factura.TotalImpuesto = txtImpuesto
        VariablesClases.Factura.TotalFactura = txtTotal
        VariablesClases.Factura.IdCaja = VariablesClases.Terminal.Id
        VariablesClases.Factura.IdCajero = VariablesClases.Cajero.Id
        VariablesClases.Factura.IdCliente = VariablesClases.Cliente.Id
        VariablesClases.Factura.MedioPago = cmbPago.Text
        VariablesClases.Factura.Condicion = VariablesClases.Cliente.Condicion
        VariablesClases.Factura.Plazo = VariablesClases.Cliente.Plazo
        VariablesClases.Factura.ImpuestoServicio = txtImpServ.Text
        VariablesClases.Factura.ActividadEmisor = txtActividadEmisor.Text
        VariablesClases.Factura.ActividadReceptor = txtActividadReceptor.Text
        ' A credit customer on a normal save gets "Pendiente", which later triggers
        ' GuardarAbonoFactura. Cash sales and resends (Variables.Reenviado) are saved as
        ' "Cancelado".
        VariablesClases.Factura.Estado = If((VariablesClases.Cliente.Condicion = "Crédito" AndAlso Not Variables.Reenviado), "Pendiente", "Cancelado")

        If String.IsNullOrEmpty(lblClaveReferencia.Text) Then
            VariablesClases.Factura.CodigoReferencia = ""
            VariablesClases.Factura.ClaveReferencia = ""
        Else
            ' The reference code is padded to two digits, so "1" becomes "01", and "13" is stored
            ' as "99". Both reference fields stay empty when no reference key is shown.
            Dim referencia As String = cmbReferencia.SelectedValue.ToString().Trim().PadLeft(2, "0"c)
            If referencia = "13" Then referencia = "99"
            VariablesClases.Factura.CodigoReferencia = referencia
            VariablesClases.Factura.ClaveReferencia = lblClaveReferencia.Text.Trim()
        End If

        VariablesClases.Factura.FechaXML = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ssK")  ' Formato: 2018-02-09T12:45:33-06:00
        VariablesClases.Factura.Fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        VariablesClases.Factura.Hora = DateTime.Now.ToString("HH:mm:ss")

        ' This must run before the save steps, because they take their table names, foreign-key
        ' column and kardex settings from what it sets.
        SetTablaYDetalles(VariablesClases.Factura.TipoDocumento)

        Try

            ' GuardarFacturaPrincipal must run first, because it sets Factura.Consecutivo, which
            ' the detail rows and FacturaElectronica use. An exception stops the sequence at that
            ' step, and the transaction rolls back the rows already inserted.
            Using Transaccion As New Transactions.TransactionScope()
            GuardarFacturaPrincipal()
            CrearJson()
            Funciones.VerificarConsecutivo()
            GuardarDetallesFactura()
            ' The key and consecutive are cleared so that CrearClaveNumeroCosecutivo fills them
            ' fresh. GuardarFacturaElectronica stores them trimmed.
            Variables.Clave = ""
            Variables.NumeroConsecutivo = ""
            CrearClaveNumeroCosecutivo()
            GuardarFacturaElectronica()

            If VariablesClases.Factura.Estado = "Pendiente" Then
                GuardarAbonoFactura()
            End If

            ' Stock and kardex updates are skipped whenever Variables.RespuestaH holds any text.
            If String.IsNullOrEmpty(Variables.RespuestaH) Then
                ActualizarExistenciaProductos()
            End If

            If String.IsNullOrEmpty(Variables.RespuestaH) Then
                GuardarKardex()
            End If
            Transaccion.Complete()
            End Using

            ' Reached only after Complete and the end of the Using block. If any save step throws,
            ' the message box shows the error and the comanda and table keep their current state.
            ActualizarComandaYMesa()
            LlenaBotonMesas() ' Restaurante

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Desconectar()

        End Try

    End Sub

    ''' <summary>
    ''' Sets Estado to 0 on the comanda row (temp, keyed by lblIdComanda) and on the table row
    ''' (mesas, keyed by lblCodigoMesa). Each update opens and closes its own connection.
    ''' </summary>
    Private Sub ActualizarComandaYMesa()

        Conectar()
        actualizar("temp", "Estado", "where Id = ?", 0, lblIdComanda.Text)
        Desconectar()

        Conectar()
        actualizar("mesas", "Estado", "where Id = ?", 0, lblCodigoMesa.Text)
        Desconectar()

    End Sub

    ''' <summary>
    ''' Pads a short code to two digits with leading zeros, so "3" becomes "03". Codes of two or
    ''' more characters come back unchanged.
    ''' </summary>
    Private Function FormatPago(codigo As String) As String
        Return codigo.PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Maps the document type code to its header table, detail table, foreign-key column, kardex
    ''' document type and kardex transaction id. Invoices and tickets use transaction id 2, credit
    ''' notes use 1, and debit notes set none.
    ''' </summary>
    Private Sub SetTablaYDetalles(tipoDocumento As String)

        Select Case tipoDocumento
            Case "01" 'Factura
                Variables.TablaFactura = "Factura"
                Variables.TablaDetalle = "FacturaDetalle"
                Variables.IdDetalle = "IdFactura"
                VariablesClases.Kardex.TipoDoc = "Factura"
                VariablesClases.Kardex.IdTransaccion = 2

            Case "02" 'Nota de Débito

                Variables.TablaFactura = "NotaDebito"
                Variables.TablaDetalle = "NotaDebitoDetalle"
                Variables.IdDetalle = "IdNotaDebito"
                VariablesClases.Kardex.TipoDoc = "Nota-Debito"

            Case "03" 'Nota de Crédito
                Variables.TablaFactura = "NotaCredito"
                Variables.TablaDetalle = "NotaCreditoDetalle"
                Variables.IdDetalle = "IdNotaCredito"
                VariablesClases.Kardex.TipoDoc = "Nota-Credito"
                VariablesClases.Kardex.IdTransaccion = 1

            Case "04" 'Tiquete
                Variables.TablaFactura = "Tiquete"
                Variables.TablaDetalle = "TiqueteDetalle"
                Variables.IdDetalle = "IdTiquete"
                VariablesClases.Kardex.TipoDoc = "Tiquete"
                VariablesClases.Kardex.IdTransaccion = 2
        End Select

    End Sub

    ''' <summary>
    ''' Inserts the header row into the table chosen by SetTablaYDetalles, then reads the new
    ''' auto-increment id into Factura.Consecutivo.
    ''' </summary>
    Private Sub GuardarFacturaPrincipal()

        Conectar()

        ' A table name can't be a parameter, so it is concatenated from Variables.TablaFactura,
        ' which SetTablaYDetalles fills only from its fixed names.
        Dim sqlCmd As New MySqlCommand("INSERT INTO " & Variables.TablaFactura & " (IdCliente, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, CodigoMoneda, CodigoPago, Plazo, ImpServ, ActividadEmisor, ActividadReceptor) VALUES " _
                                        & "(@IdCliente, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, @IdCaja, @IdCajero, @SubTotal, @DescTotal, @Exento, @Gravado, @ImpVenta, @Total, @CodigoReferencia, @ClaveReferencia, @CodigoMoneda, @CodigoPago, @Plazo, @ImpServ, @ActividadEmisor, @ActividadReceptor)", Conexion)

        sqlCmd.Parameters.AddWithValue("@IdCliente", VariablesClases.Factura.IdCliente)
        sqlCmd.Parameters.AddWithValue("@MedioPago", VariablesClases.Factura.MedioPago)
        sqlCmd.Parameters.AddWithValue("@Fecha", VariablesClases.Factura.Fecha)
        sqlCmd.Parameters.AddWithValue("@Hora", VariablesClases.Factura.Hora)
        sqlCmd.Parameters.AddWithValue("@Condicion", VariablesClases.Factura.Condicion)
        sqlCmd.Parameters.AddWithValue("@Estado", VariablesClases.Factura.Estado)

        sqlCmd.Parameters.AddWithValue("@IdCaja", VariablesClases.Factura.IdCaja)
        sqlCmd.Parameters.AddWithValue("@IdCajero", VariablesClases.Factura.IdCajero)
        sqlCmd.Parameters.AddWithValue("@SubTotal", VariablesClases.Factura.SubTotal)
        sqlCmd.Parameters.AddWithValue("@DescTotal", VariablesClases.Factura.TotalDescuento)
        sqlCmd.Parameters.AddWithValue("@Exento", VariablesClases.Factura.TotalExento)
        sqlCmd.Parameters.AddWithValue("@Gravado", VariablesClases.Factura.TotalGravado)
        sqlCmd.Parameters.AddWithValue("@ImpVenta", VariablesClases.Factura.TotalImpuesto)
        sqlCmd.Parameters.AddWithValue("@Total", VariablesClases.Factura.TotalFactura)
        sqlCmd.Parameters.AddWithValue("@CodigoReferencia", VariablesClases.Factura.CodigoReferencia)
        sqlCmd.Parameters.AddWithValue("@ClaveReferencia", VariablesClases.Factura.ClaveReferencia)
        sqlCmd.Parameters.AddWithValue("@CodigoMoneda", VariablesClases.Factura.CodigoMoneda)
        sqlCmd.Parameters.AddWithValue("@CodigoPago", VariablesClases.Factura.CodigoPago)
        sqlCmd.Parameters.AddWithValue("@Plazo", VariablesClases.Factura.Plazo)
        sqlCmd.Parameters.AddWithValue("@ImpServ", VariablesClases.Factura.ImpuestoServicio)
        sqlCmd.Parameters.AddWithValue("@ActividadEmisor", VariablesClases.Factura.ActividadEmisor)
        sqlCmd.Parameters.AddWithValue("@ActividadReceptor", VariablesClases.Factura.ActividadReceptor)
        sqlCmd.ExecuteNonQuery()

        ' LAST_INSERT_ID is tracked per connection, so it must run on this same connection before
        ' Desconectar.
        Dim sqlCom As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
        VariablesClases.Factura.Consecutivo = CInt(sqlCom.ExecuteScalar)

        Desconectar()

    End Sub

    ''' <summary>
    ''' Inserts one detail row per grid line, linked to the header by Consecutivo, through the
    ''' column named in Variables.IdDetalle. Each row reuses Factura's line fields, so after the
    ''' loop they hold the last row's values. An empty grid inserts nothing.
    ''' </summary>
    Private Sub GuardarDetallesFactura()

        For Each row As DataGridViewRow In dgvDatos.Rows

            ' Cells 0 and 1 must hold values, because ToString on an empty cell throws and that
            ' aborts the whole transaction.
            VariablesClases.Factura.IdProducto = row.Cells(0).Value.ToString()
            VariablesClases.Factura.Detalle = row.Cells(1).Value.ToString()
            VariablesClases.Factura.Cantidad = Convert.ToDouble(row.Cells(2).Value)
            VariablesClases.Factura.Precio = Convert.ToDouble(row.Cells(3).Value)
            VariablesClases.Factura.Descuento = Convert.ToDouble(row.Cells(4).Value)
            VariablesClases.Factura.Impuesto = Convert.ToDouble(row.Cells(5).Value)
            VariablesClases.Factura.MontoDescuento = Convert.ToDouble(row.Cells(6).Value)
            VariablesClases.Factura.TotalLinea = Convert.ToDouble(row.Cells(7).Value)

            Conectar()

            Dim sqlCmd As New MySqlCommand("INSERT INTO " & Variables.TablaDetalle & " (" & Variables.IdDetalle & ", IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES " _
                                            & "(@Consecutivo, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)", Conexion)
            sqlCmd.Parameters.AddWithValue("@Consecutivo", VariablesClases.Factura.Consecutivo)
            sqlCmd.Parameters.AddWithValue("@IdProducto", VariablesClases.Factura.IdProducto)
            sqlCmd.Parameters.AddWithValue("@Cantidad", VariablesClases.Factura.Cantidad)
            sqlCmd.Parameters.AddWithValue("@Precio", VariablesClases.Factura.Precio)
            sqlCmd.Parameters.AddWithValue("@Impuesto", VariablesClases.Factura.Impuesto)
            sqlCmd.Parameters.AddWithValue("@Descuento", VariablesClases.Factura.Descuento)
            sqlCmd.Parameters.AddWithValue("@MontoDescuento", VariablesClases.Factura.MontoDescuento)
            sqlCmd.Parameters.AddWithValue("@TotalLinea", VariablesClases.Factura.TotalLinea)
            sqlCmd.ExecuteNonQuery()

            Desconectar()

        Next

    End Sub

    ''' <summary>
    ''' Adds the tracking row for the electronic document. It starts as "Pendiente" with an empty
    ''' response, and its registration, send and response timestamps are all taken at save time.
    ''' </summary>
    Private Sub GuardarFacturaElectronica()

        Dim fechaEnvio As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fechaRegistro As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fechaRespuesta As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim envioCorreo As String = "0"
        Dim estadoEnvio As String = "Pendiente"
        Dim enviadoHacienda As String = "Pendiente"
        Dim respuestaHacienda As String = ""

        ' Customer code "1" always gets EnvioCorreo "0". Any other customer gets "1" only when a
        ' CorreoElectronico is on file.
        If lblCodigoCliente.Text.Trim() <> "1" Then  ' <> Consumidor final
            envioCorreo = If(VariablesClases.Cliente.CorreoElectronico.Length = 0, "0", "1")
        End If

        Conectar()

        Dim sqlQuery = "INSERT INTO FacturaElectronica (ConsecutivoInterno, TipoDocumento, IdCliente, ConsecutivoHacienda, FechaRegistro, EnviadoHacienda, EstadoEnvio, FechaEnvio, ClaveHacienda, RespuestaHacienda, FechaRespuesta, EnvioCorreo) " &
                      "VALUES (@ConsecutivoInterno, @TipoDocumento, @IdCliente, @ConsecutivoHacienda, @FechaRegistro, @EnviadoHacienda, @EstadoEnvio, @FechaEnvio, @ClaveHacienda, @RespuestaHacienda, @FechaRespuesta, @EnvioCorreo)"

        Using sqlCmd = New MySqlCommand(sqlQuery, Conexion)
            sqlCmd.Parameters.AddWithValue("@ConsecutivoInterno", VariablesClases.Factura.Consecutivo)
            sqlCmd.Parameters.AddWithValue("@TipoDocumento", VariablesClases.Factura.TipoDocumento)
            sqlCmd.Parameters.AddWithValue("@IdCliente", VariablesClases.Factura.IdCliente)
            ' NumeroConsecutivo and Clave come from CrearClaveNumeroCosecutivo, which
            ' GuardarFactura calls just before this method.
            sqlCmd.Parameters.AddWithValue("@ConsecutivoHacienda", Variables.NumeroConsecutivo.Trim())
            sqlCmd.Parameters.AddWithValue("@FechaRegistro", fechaRegistro)
            sqlCmd.Parameters.AddWithValue("@EnviadoHacienda", enviadoHacienda)
            sqlCmd.Parameters.AddWithValue("@EstadoEnvio", estadoEnvio)
            sqlCmd.Parameters.AddWithValue("@FechaEnvio", fechaEnvio)
            sqlCmd.Parameters.AddWithValue("@ClaveHacienda", Variables.Clave.Trim())
            sqlCmd.Parameters.AddWithValue("@RespuestaHacienda", respuestaHacienda)
            sqlCmd.Parameters.AddWithValue("@FechaRespuesta", fechaRespuesta)
            sqlCmd.Parameters.AddWithValue("@EnvioCorreo", envioCorreo)
            sqlCmd.ExecuteNonQuery()
        End Using

        Desconectar()

    End Sub

End Class
