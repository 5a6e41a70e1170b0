' Builds and saves a price estimate ("estimado") for a client, then prints it as a ticket. The
' user picks a client, types a product code and quantity, and each line goes into dgvDatos, where
' SumarTotales recomputes the totals into the total text boxes. On Cobro, GuardarFactura copies
' the form and the shared Cliente into the shared Factura, inserts a header row into estimado and
' one row per grid line into estimadodetalle, then builds the 20-character consecutive number and
' the 50-character Clave. The ticket printer reads Clave, NumeroConsecutivo, Factura.Fecha, the
' text boxes and the grid, so printing must follow saving and come before LimpiarFactura empties
' the form.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports LibPrintTicket

Public Class frmEstimado
    Dim i As Integer

    ''' <summary>
    ''' Holds the index of the grid row last opened in the edit dialog; it is set on double-click
    ''' and not read anywhere else in this class.
    ''' </summary>
    Public row As Integer
    ''' <summary>
    ''' Win32 imports used only by the Load handler to take the Close item out of the window's
    ''' system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Fills the four combo boxes, each inside its own Conectar/Desconectar pair. Every loader then
    ''' sets a fixed SelectedIndex, so it throws if its table returns too few rows.
    ''' </summary>
    Private Sub frmEstimado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A bRevert of 0 returns the window's own system menu for editing. The flag 0 is
        ' MF_BYCOMMAND, so &HF060 (SC_CLOSE) removes the Close entry.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Dim result As Integer = RemoveMenu(hMenu, &HF060, 0)

        ' PasaCodigo is shared with the data-loading routines. LimpiarFactura resets it to "1"
        ' just before CargarCliente, and the Enter handler on txtCodigo sets it to the typed code
        ' just before CargarProducto.
        PasaCodigo = "1"
        CargarPagos()
        CargarMoneda()
        Cargareferencia()
        CargarDocumentos()
    End Sub

    ''' <summary>
    ''' Loads at most four document types ordered by Id and selects the fourth. GuardarFactura turns
    ''' the selected value "1" to "4" into TipoDocumento "01" to "04", so when the Ids are 1 to 4
    ''' this default becomes "04".
    ''' </summary>
    Private Sub CargarDocumentos()
        Conectar()
        cargarCombo("TipoDocumentos", "Id,Nombre", "order by Id LIMIT 4", cmbDocumento)
        ' Index 3 needs at least four rows from the query; with fewer, the assignment throws
        ' ArgumentOutOfRangeException and the Load handler stops here.
        cmbDocumento.SelectedIndex = 3
        Desconectar()
    End Sub

    Private Sub CargarMoneda()
        Conectar()
        ' Only the first two currencies by Id are offered. GuardarFactura stores the displayed
        ' text of the choice, not its value.
        cargarCombo("CodigoMoneda", "Id,Nombre", "order by Id LIMIT 2", cmbMoneda)
        cmbMoneda.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub CargarPagos()
        Conectar()
        ' Up to seven payment methods are loaded. GuardarFactura stores both the displayed name
        ' (MedioPago) and the value padded to two digits (CodigoPago).
        cargarCombo("MediosPago", "Id,Nombre", "order by Id LIMIT 7", cmbPago)
        cmbPago.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub Cargareferencia()
        Conectar()
        ' This query has no LIMIT, so every reference code is listed. The choice is only used when
        ' lblClaveReferencia holds text.
        cargarCombo("CodigosReferencia", "Id,Nombre", "order by Id", cmbReferencia)
        cmbReferencia.SelectedIndex = 0
        Desconectar()
    End Sub

    ''' <summary>
    ''' Called after PasaCodigo holds the typed code. The text boxes show Producto.Pvp as the price,
    ''' but AgregarLineaDetalle prices the grid line from Precio1, Precio2 or Precio3, according to
    ''' the client, so the two can differ.
    ''' </summary>
    Public Sub CargarProducto()
        CargarDatosProducto()
        txtCodigo.Text = Producto.Codigo
        txtDetalle.Text = Producto.Detalle
        txtPrecio.Text = Producto.Pvp.ToString("0.00")

        ' The cursor moves to the quantity box only when the shared Respuesta flag is True after
        ' the product load; otherwise focus stays where it was.
        If Respuesta = True Then
            txtCantidad.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Shows the shared Cliente after CargarDatosCliente has run. A non-empty lblCodigoCliente is
    ''' the condition that product search, code entry and Cobro all check before going on.
    ''' </summary>
    Public Sub CargarCliente()
        CargarDatosCliente()
        txtNombreCliente.Text = Cliente.NombreComercial
        ' This label is the client gate: if Cliente.Id is empty here, the product buttons and
        ' Cobro keep asking for a client.
        lblCodigoCliente.Text = Cliente.Id

        txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Returns the form to a blank estimate after a successful save. It also resets shared flags
    ''' that GuardarFactura reads on the next save.
    ''' </summary>
    Public Sub LimpiarFactura()
        lblCodigoCliente.Text = ""
        RespuestaH = ""
        EstadoH = ""
        ' Reenviado False makes the next save of a credit client ("Crédito") get Estado
        ' "Pendiente" rather than "Cancelado".
        Reenviado = False
        PasaCodigo = "1"
        ' The client label was just blanked; CargarCliente refills it from Cliente after the load
        ' driven by the reset PasaCodigo.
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
        ' Turns Cobro back on after btnCobro_Click disabled it following the save.
        btnCobro.Enabled = True
    End Sub


    ''' <summary>
    ''' Enter in the quantity box adds the line; marking the key handled keeps the character out of
    ''' the text box.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            AgregarLineaDetalle()
        End If
    End Sub

    ''' <summary>
    ''' Turns the shared Producto plus the typed quantity into one grid row. Every rejection returns
    ''' before anything is added, so the grid and the input boxes keep their values and the user can
    ''' correct them.
    ''' </summary>
    Public Sub AgregarLineaDetalle()

        ' Val reads only the leading digits, so this check rejects zero, negatives and
        ' non-numbers. The value actually used comes from the Double.TryParse below, which parses
        ' with the current culture.
        If Not IsNumeric(txtCantidad.Text.Trim) OrElse Val(txtCantidad.Text.Trim) <= 0 Then
            MessageBox.Show("Cantidad no es numérica o es menor o igual a cero...!!!", "Atención", MessageBoxButtons.OK)
            Return
        End If

        Dim cantidad As Double = 0
        ' Example: "2.5" gives cantidad 2.5 when the current culture uses "." as its decimal
        ' separator.
        If Not Double.TryParse(txtCantidad.Text.Trim, cantidad) Then
            MessageBox.Show("Cantidad no es numérica...!!!", "Atención", MessageBoxButtons.OK)
            Return
        End If

        Dim Detalle As New clsFactura

        ' The client's price tier picks the unit price. Only the three labels "Precio 1", "Precio
        ' 2" and "Precio 3" assign Detalle.Precio here.
        Select Case Cliente.Precio
            Case "Precio 1"
                Detalle.Precio = Producto.Precio1
            Case "Precio 2"
                Detalle.Precio = Producto.Precio2
            Case "Precio 3"
                Detalle.Precio = Producto.Precio3
        End Select
        Detalle.Cantidad = cantidad
        Detalle.Detalle = Producto.Detalle
        Detalle.IdProducto = Producto.Codigo
        Detalle.Impuesto = Producto.Tarifa

        Detalle.Descuento = 0
        Detalle.MontoDescuento = 0

        ' Inactive products (Estado 0) are refused before the stock and fraction checks.
        If Producto.Estado = 0 Then
            MessageBox.Show("Producto no está Activo...!!!", "Atención", MessageBoxButtons.OK)
            Return
        End If

        ' When the product may not be sold without stock, a quantity above Existencia is refused.
        ' Example: Existencia 3 and cantidad 4 is rejected, while 3 passes. Only this line's
        ' quantity is compared; lines already in the grid for the same product are not added in.
        If Producto.Factsinexistencia = 0 Then
            If Detalle.Cantidad > Producto.Existencia Then
                MessageBox.Show("Producto no puede vender sin existencias...!!!", "Atención", MessageBoxButtons.OK)
                Return
            End If
        End If

        Dim fraccion As Boolean

        ' The invariant culture always writes the decimal point as ".", so 2.5 becomes "2.5"
        ' (fractional) and 2 becomes "2" (whole), whatever the machine culture is.
        fraccion = Detalle.Cantidad.ToString(System.Globalization.CultureInfo.InvariantCulture).Contains(".")

        Try

            ' Products measured in "Unid" take whole quantities only. The Return inside Try skips
            ' the grid formatting and the totals too.
            If fraccion = True Then
                If Producto.UnidadMedida = "Unid" Then
                    MessageBox.Show("Este Artículo no se puede vender por fracción...!!!", "Atención", MessageBoxButtons.OK)
                    Return
                End If
            End If

            ' Line amount before discount. Example: 3 × 1250.50 = 3751.50. Discount and tax are
            ' applied later, in SumarTotales.
            Detalle.SubTotal = Detalle.Precio * Detalle.Cantidad

            ' The column order set here (code, detail, quantity, price, discount %, rate, discount
            ' amount, amount) is the order that FormatoGrilla, SumarTotales,
            ' GuardarDetallesFactura, the ticket and the edit dialog all read by index.
            dgvDatos.Rows.Add(Detalle.IdProducto, Detalle.Detalle, Detalle.Cantidad, _
                              Detalle.Precio, Detalle.Descuento, Detalle.Impuesto, Detalle.MontoDescuento, _
                              Detalle.SubTotal)

        Catch ex As FormatException
            ' After this message, execution falls through to formatting, totals and clearing the
            ' inputs, even though no row was added.
            MessageBox.Show("Error de cantidad...!!!", "Atención", MessageBoxButtons.OK)

        End Try

        FormatoGrilla()

        ' Moves the current cell to the new last row, keeping the same column, so F5 (delete line)
        ' and a double-click act on the latest line.
        If dgvDatos.RowCount > 0 Then
            dgvDatos.CurrentCell = dgvDatos.Rows(dgvDatos.Rows.Count - 1).Cells(dgvDatos.CurrentCell.ColumnIndex)
        End If

        ' Totals are rebuilt from the whole grid each time, not adjusted by the one line added.
        SumarTotales()
        txtCodigo.Focus()
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtPrecio.Text = "0.00"
        ' The quantity box is reset to "1.00" as the default for the next product.
        txtCantidad.Text = "1.00"

    End Sub

    ''' <summary>
    ''' Re-applied after every add. It assumes exactly the eight columns created by Rows.Add in
    ''' AgregarLineaDetalle.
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

            ' The "0.00" formats apply only to numeric cell values. Text written back by the edit
            ' dialog shows exactly as typed.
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
    ''' Runs in two phases. The first only fills the shared Factura from the form and can fail
    ''' before any database write. The second inserts header and lines and then derives
    ''' NumeroConsecutivo and Clave. PartError is updated at each step so the error messages name
    ''' where it stopped.
    ''' </summary>
    Public Sub GuardarFactura()
        PartError = ""
        Try

            PartError = "Parte 1"
            'Cargar datos a las Clases antes de guardar la factura 
            Factura = New clsFactura
            Kardex = New clsKardex
            Factura.Consecutivo = ""

            PartError = "Parte 2"
            'Doc. Comparar con Combo Documento
            Select Case cmbDocumento.SelectedValue.ToString
                Case "1"
                    Factura.Signo = "-"
                    Factura.TipoDocumento = "01"
                Case "2"
                    Factura.TipoDocumento = "02"
                Case "3"
                    Factura.Signo = "+"
                    Factura.TipoDocumento = "03"
                Case "4"
                    Factura.Signo = "-"
                    Factura.TipoDocumento = "04"


            End Select

            PartError = "Parte 3"
            ' Currency is stored as the displayed text, while the payment code comes from
            ' SelectedValue padded to two digits. Example: "1" becomes "01".
            Factura.CodigoMoneda = cmbMoneda.Text
            Factura.CodigoPago = FormatPago(cmbPago.SelectedValue.ToString)
            ' Totals are taken as the strings SumarTotales last wrote, with group separators.
            ' Example: "1,234.50". SumarTotales must have run after the last grid change for these
            ' to match the lines.
            Factura.SubTotal = txtSubTotal.Text
            Factura.TotalDescuento = txtDescuento.Text
            Factura.TotalExento = txtExento.Text
            Factura.TotalGravado = txtGravado.Text
            Factura.TotalImpuesto = txtImpuesto.Text
            Factura.TotalFactura = txtTotal.Text

            PartError = "Parte 4"
            Factura.IdCaja = Terminal.Id
            Factura.IdCajero = Cajero.Id
            Factura.IdCliente = Cliente.Id
            Factura.MedioPago = cmbPago.Text
            Factura.Condicion = Cliente.Condicion
            Factura.Plazo = Cliente.Plazo
            Factura.ImpuestoServicio = 0

            PartError = "Parte 5"
            ' A credit client is "Pendiente" unless the document was resent; every other case is
            ' "Cancelado".
            If Cliente.Condicion = "Crédito" AndAlso Not Reenviado Then
                Factura.Estado = "Pendiente"
            Else
                Factura.Estado = "Cancelado"
            End If

            PartError = "Parte 6"
            If String.IsNullOrEmpty(lblClaveReferencia.Text) Then
                Factura.CodigoReferencia = ""
                Factura.ClaveReferencia = ""
            Else

                PartError = "Parte 7"
                Dim idRef As String = cmbReferencia.SelectedValue.ToString
                ' The reference code is padded to two digits ("4" becomes "04") and is only set
                ' when a reference key is present. Otherwise both reference fields stay empty.
                Factura.CodigoReferencia = idRef.Trim.PadLeft(2, "0")
                Factura.ClaveReferencia = lblClaveReferencia.Text.Trim
            End If

            PartError = "Parte 8"
            ' Three separate DateTime.Now reads. FechaXML carries the UTC offset through "K", and
            ' the ticket prints Fecha.
            Factura.FechaXML = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ssK")
            Factura.Fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            Factura.Hora = DateTime.Now.ToString("HH:mm:ss")

        Catch ex As Exception
            ' PartError names the last step reached, so the message shows which assignment failed.
            ' Throwing here stops the caller before anything reaches the database.
            MessageBox.Show("Ocurrió un error al guardar la factura:  " & PartError & "  " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try

        Try

            ' Order matters: the header insert sets Factura.Consecutivo, which the detail inserts
            ' use as IdEstimado and which CrearClaveNumeroCosecutivo turns into NumeroFactura.
            GuardarFacturaPrincipal()
            VerificarConsecutivo()

            GuardarDetallesFactura()

            ' CrearNumeroConsecutivo appends to NumeroConsecutivo. Without this reset, a second
            ' save would give 40 characters and CrearClaveNumerica would throw on its 20-character
            ' check.
            Clave = ""
            NumeroConsecutivo = ""

            CrearClaveNumeroCosecutivo()

        Catch ex As Exception
            MsgBox(PartError & "  " & ex.Message)
            Throw
        Finally
            ' Runs on success and on failure alike. The rethrow above lets btnCobro_Click skip
            ' printing and clearing, so the grid stays for a retry.
            Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Left-pads a payment code to two characters: "3" becomes "03"; "10" and longer codes stay
    ''' unchanged.
    ''' </summary>
    Private Function FormatPago(codigo As String) As String

        Return codigo.PadLeft(2, "0")

    End Function


    ''' <summary>
    ''' Inserts the estimate header with named parameters and reads its new id back. Every value
    ''' comes from the Factura that GuardarFactura filled.
    ''' </summary>
    Private Sub GuardarFacturaPrincipal()

        PartError = "Guardar Factura Principal"
        Conectar()

        ' The VALUES list pairs each column with a parameter of the same position. Adding a column
        ' needs a matching parameter and AddWithValue below.
        Dim cmd As New MySqlCommand("INSERT INTO estimado " & _
                                    "(IdCliente, MedioPago, Fecha, Hora, Condicion, Estado, " & _
                                    "IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, " & _
                                    "ImpVenta, Total, CodigoReferencia, ClaveReferencia, " & _
                                    "CodigoMoneda, CodigoPago, Plazo, ImpServ) " & _
                                    "VALUES (@IdCliente, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, " & _
                                    "@IdCaja, @IdCajero, @SubTotal, @DescTotal, @Exento, @Gravado, " & _
                                    "@ImpVenta, @Total, @CodigoReferencia, @ClaveReferencia, " & _
                                    "@CodigoMoneda, @CodigoPago, @Plazo, @ImpServ)", Conexion)

        cmd.Parameters.AddWithValue("@IdCliente", Factura.IdCliente)
        cmd.Parameters.AddWithValue("@MedioPago", Factura.MedioPago)
        cmd.Parameters.AddWithValue("@Fecha", Factura.Fecha)
        cmd.Parameters.AddWithValue("@Hora", Factura.Hora)
        cmd.Parameters.AddWithValue("@Condicion", Factura.Condicion)
        cmd.Parameters.AddWithValue("@Estado", Factura.Estado)
        cmd.Parameters.AddWithValue("@IdCaja", Factura.IdCaja)
        cmd.Parameters.AddWithValue("@IdCajero", Factura.IdCajero)
        cmd.Parameters.AddWithValue("@SubTotal", Factura.SubTotal)
        cmd.Parameters.AddWithValue("@DescTotal", Factura.TotalDescuento)
        cmd.Parameters.AddWithValue("@Exento", Factura.TotalExento)
        cmd.Parameters.AddWithValue("@Gravado", Factura.TotalGravado)
        cmd.Parameters.AddWithValue("@ImpVenta", Factura.TotalImpuesto)
        cmd.Parameters.AddWithValue("@Total", Factura.TotalFactura)
        cmd.Parameters.AddWithValue("@CodigoReferencia", Factura.CodigoReferencia)
        cmd.Parameters.AddWithValue("@ClaveReferencia", Factura.ClaveReferencia)
        cmd.Parameters.AddWithValue("@CodigoMoneda", Factura.CodigoMoneda)
        cmd.Parameters.AddWithValue("@CodigoPago", Factura.CodigoPago)
        cmd.Parameters.AddWithValue("@Plazo", Factura.Plazo)
        cmd.Parameters.AddWithValue("@ImpServ", Factura.ImpuestoServicio)
        cmd.ExecuteNonQuery()

        ' In MySQL, LAST_INSERT_ID is kept per connection, so it must run on the same open
        ' Conexion as the insert and before Desconectar. Otherwise it would not return this row's
        ' id.
        Dim ultID As New MySqlCommand("SELECT LAST_INSERT_ID()", Conexion)
        Factura.Consecutivo = CInt(ultID.ExecuteScalar)

        Desconectar()

    End Sub

    ''' <summary>
    ''' Writes one estimadodetalle row per grid row, all linked to the header by
    ''' Factura.Consecutivo. Factura's line fields are reused as scratch, so after the loop they
    ''' hold the last row's values.
    ''' </summary>
    Private Sub GuardarDetallesFactura()

        PartError = "Guardar Detalles Factura"

        For Each row As DataGridViewRow In dgvDatos.Rows
            Factura.IdProducto = row.Cells(0).Value.ToString
            Factura.Detalle = row.Cells(1).Value.ToString
            Factura.Cantidad = Convert.ToDouble(row.Cells(2).Value)
            Factura.Precio = Convert.ToDouble(row.Cells(3).Value)
            Factura.Descuento = Convert.ToDouble(row.Cells(4).Value)
            Factura.Impuesto = Convert.ToDouble(row.Cells(5).Value)
            Factura.MontoDescuento = Convert.ToDouble(row.Cells(6).Value)
            Factura.TotalLinea = Convert.ToDouble(row.Cells(7).Value)

            ' A connection is opened and closed for each line. Each insert stands alone, so an
            ' exception midway leaves the header and earlier lines stored and propagates to
            ' GuardarFactura.
            Conectar()

            Dim cmd2 As New MySqlCommand("INSERT INTO estimadodetalle " & _
                                    "(IdEstimado, IdProducto, Cantidad, Precio, Impuesto, " & _
                                    "Descuento, MontoDescuento, TotalLinea) " & _
                                    "VALUES (@Consecutivo, @IdProducto, @Cantidad, @Precio, @Impuesto, " & _
                                    "@Descuento, @MontoDescuento, @TotalLinea)", Conexion)
            ' @Consecutivo fills the IdEstimado column with the id read back after the header
            ' insert.
            cmd2.Parameters.AddWithValue("@Consecutivo", Factura.Consecutivo)
            cmd2.Parameters.AddWithValue("@IdProducto", Factura.IdProducto)
            cmd2.Parameters.AddWithValue("@Cantidad", Factura.Cantidad)
            cmd2.Parameters.AddWithValue("@Precio", Factura.Precio)
            cmd2.Parameters.AddWithValue("@Impuesto", Factura.Impuesto)
            cmd2.Parameters.AddWithValue("@Descuento", Factura.Descuento)
            cmd2.Parameters.AddWithValue("@MontoDescuento", Factura.MontoDescuento)
            cmd2.Parameters.AddWithValue("@TotalLinea", Factura.TotalLinea)

            cmd2.ExecuteNonQuery()
            Desconectar()


        Next


    End Sub


    ''' <summary>
    ''' Product search is refused until a client is set, because line prices depend on the client's
    ''' price tier.
    ''' </summary>
    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click

        If String.IsNullOrWhiteSpace(lblCodigoCliente.Text) Then
            MessageBox.Show("Seleccione el cliente", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Sets the shared NombreForm to "Estimado" before opening the list as an MDI child of
            ' Form1.
            NombreForm = "Estimado"
            frmListaProductos.MdiParent = Form1
            frmListaProductos.Show()
        End If

    End Sub

    ''' <summary>
    ''' Opens the client list as an MDI child after setting NombreForm, with no precondition.
    ''' </summary>
    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        NombreForm = "Estimado"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub

    ''' <summary>
    ''' Removes the row holding the current cell and recomputes totals. Any failure, such as having
    ''' no current cell, only shows a message.
    ''' </summary>
    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs) Handles btnBorrarLinea.Click

        Try
            If dgvDatos.RowCount > 0 Then
                dgvDatos.Rows.RemoveAt(dgvDatos.CurrentCell.RowIndex)
                SumarTotales()
                txtCodigo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("No se pudo eliminar la fila...!!!", "Atención", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every total from the grid. Column 7 is the amount before discount, column 6 the
    ''' discount amount and column 5 the tax rate. Results are written to the text boxes only after
    ''' the loop, so an exception leaves all boxes at their previous values.
    ''' </summary>
    Private Sub SumarTotales()

        Try
            Dim totalOperacion As Double = 0
            Dim Total As Double = 0
            Dim monto As Double = 0
            Dim tarifa As Double = 0
            Dim Exento As Double = 0
            Dim Gravado As Double = 0
            Dim Impuesto As Double = 0
            Dim descuentoTotal As Double = 0
            Dim iva2 As Double = 0
            Dim desc As Double = 0
            Dim neto As Double = 0


            ' Worked example: an exempt line of 500 and a 13% line of 1000 with a discount of 100
            ' give subtotal 1,500.00, discount 100.00, tax 117.00 and total 1,517.00.
            For Each row As DataGridViewRow In dgvDatos.Rows
                monto = Convert.ToDouble(row.Cells(7).Value)
                ' A rate of 0 counts as exempt and a rate above 0 as taxed. A negative rate joins
                ' neither sum, but its discount is still added below.
                If CDbl(row.Cells(5).Value) = 0 Then
                    Exento = Exento + monto
                ElseIf CDbl(row.Cells(5).Value) > 0 Then
                    Gravado = Gravado + monto
                    neto = Convert.ToDouble(row.Cells(7).Value)
                    desc = Convert.ToDouble(row.Cells(6).Value)
                    tarifa = Convert.ToDouble(row.Cells(5).Value)

                    ' For exonerated clients the line's rate is adjusted before computing tax.
                    ' Example: rate 13 with exoneration 4 leaves 9.
                    If Cliente.Exoneracion Then
                        Dim exonera As Double = Convert.ToDouble(Cliente.TarifaExonerada)

                        ' An exoneration of exactly 13, of 0, or larger than the line's rate
                        ' removes the tax entirely.
                        If exonera = 13 Or exonera = 0 Or exonera > tarifa Then
                            tarifa = 0
                        ElseIf exonera > 0 Then
                            If tarifa >= exonera Then
                                tarifa = tarifa - exonera
                            End If

                        End If

                    End If


                    ' Tax is charged on the amount after discount. Example: 1000 − 100 = 900, and
                    ' 900 × 9 / 100 = 81.
                    neto = neto - desc
                    iva2 = (Double.Parse(neto) * Double.Parse(tarifa)) / 100

                    Impuesto = Impuesto + iva2
                End If

                ' Discounts are summed for exempt and taxed lines alike.
                descuentoTotal = descuentoTotal + Convert.ToDouble(row.Cells(6).Value)
            Next row

            ' Subtotal is the sum of all line amounts before discount; the total then subtracts
            ' the discounts and adds the tax.
            totalOperacion = Double.Parse(Exento) + Double.Parse(Gravado)
            txtImpuesto.Text = Impuesto.ToString("###,##0.00")
            txtSubTotal.Text = totalOperacion.ToString("###,##0.00")
            txtDescuento.Text = descuentoTotal.ToString("###,##0.00")
            txtExento.Text = Exento.ToString("###,##0.00")
            txtGravado.Text = Gravado.ToString("###,##0.00")

            ' Total = subtotal − discounts + tax, written with group separators, which
            ' GuardarFactura and the ticket read back.
            Total = totalOperacion - descuentoTotal
            Total = Total + Impuesto
            txtTotal.Text = Total.ToString("###,##0.00")

            ' Shows the number of lines in the grid.
            lblLineas.Text = dgvDatos.RowCount

        Catch ex As Exception
            ' The full exception text is shown and the boxes keep their last values.
            MsgBox("Sumar totales...!  " & ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' The form can only be closed from here once every line has been deleted, which works with the
    ''' removal of the system-menu Close item at load.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click

        If dgvDatos.RowCount > 0 Then
            MessageBox.Show("La factura esta con datos, elimine todas las líneas para poder salir..!!!", "Atención", MessageBoxButtons.OK)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requires at least one line and a client. Then it saves, prints, disables itself, confirms
    ''' and clears, in that order.
    ''' </summary>
    Private Sub btnCobro_Click(sender As Object, e As EventArgs) Handles btnCobro.Click

        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If String.IsNullOrWhiteSpace(lblCodigoCliente.Text) Then
                MessageBox.Show("Seleccione el cliente", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                Try
                    ' Any exception from GuardarFactura skips printing and clearing, so the lines
                    ' stay on screen.
                    GuardarFactura()
                    ' Printing reads Clave, NumeroConsecutivo and Factura.Fecha set by the save,
                    ' and the grid and text boxes, which are still filled at this point.
                    PrintTiquete()
                    btnCobro.Enabled = False
                    MessageBox.Show("Documento se guardó con éxito...!!!", "Atención", MessageBoxButtons.OK)
                    ' Clearing happens only after a successful save. PrintTiquete handles its own
                    ' errors, so a printing failure doesn't stop it.
                    LimpiarFactura()
                Catch ex As Exception
                    ' Only a generic message appears here; GuardarFactura has already shown the
                    ' detailed one with PartError.
                    MessageBox.Show("Error al guardar los datos...!!!", "Atención", MessageBoxButtons.OK)
                End Try


            End If
        End If


    End Sub

    ''' <summary>
    ''' Opens the product viewer as an MDI child of Form1.
    ''' </summary>
    Private Sub btnVerProducto_Click(sender As Object, e As EventArgs) Handles btnVerProducto.Click
        frmVerProducto.MdiParent = Form1
        frmVerProducto.Show()
    End Sub

    ''' <summary>
    ''' Sends the ticket to the terminal's configured point-of-sale printer. Without a printer name
    ''' nothing is printed, and the caller still goes on to clear the form.
    ''' </summary>
    Public Sub PrintTiquete()
        If String.IsNullOrEmpty(Terminal.ImpPtoVenta) Then
            MessageBox.Show("No se ha configurado la impresora de tiquetes.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Print raises prinTicket_PrintPage, which draws the page from the form's current state.
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta

        Try
            prinTicket.Print()
        Catch ex As Exception
            MessageBox.Show("Error al imprimir el tiquete: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the whole ticket on a single page, with one layout for "80MM" paper and a narrower one
    ''' for "58MM". Any other Medida draws nothing. Positions use the Graphics default page unit, so
    ''' each header row sits 15 units below the previous one.
    ''' </summary>
    Private Sub prinTicket_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles prinTicket.PrintPage

        'Mydocumento, Font(Nonbre, Tamaño, Negrita, Linea)
        Dim detalleLinea As String
        Dim Cantidad, Total, SubTotal, Imp, Tarifa, Importe, Grav, Exen, Desc As Double
        Dim doc, consecutivo, mayor As String

        If Ticket.Medida = "80MM" Then

            ' Totals are re-parsed from the formatted text boxes; a box that fails to parse prints
            ' as 0.00.
            Double.TryParse(txtSubTotal.Text, SubTotal)
            Double.TryParse(txtDescuento.Text, Desc)
            Double.TryParse(txtExento.Text, Exen)
            Double.TryParse(txtGravado.Text, Grav)
            Double.TryParse(txtImpuesto.Text, Imp)
            Double.TryParse(txtTotal.Text, Total)

            doc = "ESTIMADO"

            Try

                Dim formatDerecha As New StringFormat() With {
                .Alignment = StringAlignment.Far
            }

                Dim formatCenter As New StringFormat() With {
                .Alignment = StringAlignment.Center
            }

                Dim formatIzquierda As New StringFormat() With {
                .Alignment = StringAlignment.Near
            }


                Dim Fuente As New Font("Arial", 14, FontStyle.Bold)
                Dim Fuente7 As New Font("Arial", 8, FontStyle.Regular)
                Dim Fuente6 As New Font("Arial", 7, FontStyle.Regular)

                ' CX is the right edge for the right-aligned quantity column, and CY is the first
                ' item row, just below the column headers and the rule drawn at 335 and 350.
                Dim CX As Integer = 40
                Dim CY As Integer = 365

                ' CX2 is the x where descriptions start. CY2 is used as an x position: the right
                ' edge of the amounts.
                Dim CX2 As Integer = 45
                Dim CY2 As Integer = 250

                'Encabezado
                'TITULO
                e.Graphics.DrawString(Ticket.Encabezado1, Fuente, Brushes.Black, 0, 85)
                e.Graphics.DrawString(Ticket.Encabezado2, Fuente7, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado3, Fuente7, Brushes.Black, 0, 120)

                e.Graphics.DrawString(Ticket.Encabezado4, Fuente7, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado5, Fuente7, Brushes.Black, 0, 150)
                e.Graphics.DrawString(Ticket.Encabezado6, Fuente7, Brushes.Black, 0, 165)
                e.Graphics.DrawString(Ticket.Encabezado7, Fuente7, Brushes.Black, 0, 180)

                e.Graphics.DrawString("========================================", Fuente7, Brushes.Black, 0, 200)

                e.Graphics.DrawString(doc & " :", Fuente7, Brushes.Black, 0, 215)
                ' NumeroConsecutivo and Clave are the values built during the save just completed.
                e.Graphics.DrawString(NumeroConsecutivo, Fuente7, Brushes.Black, 70, 215)
                e.Graphics.DrawString("CLAVE NUMERICA :", Fuente7, Brushes.Black, 0, 230)
                e.Graphics.DrawString(Clave, Fuente6, Brushes.Black, 0, 245)
                e.Graphics.DrawString("CLIENTE :", Fuente7, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Cliente.NombreComercial, Fuente7, Brushes.Black, 70, 260)

                e.Graphics.DrawString("VENTA :", Fuente7, Brushes.Black, 0, 275)
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), Fuente7, Brushes.Black, 70, 275)

                e.Graphics.DrawString("FECHA :", Fuente7, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Factura.Fecha, Fuente7, Brushes.Black, 70, 290)
                e.Graphics.DrawString("CAJERO :", Fuente7, Brushes.Black, 0, 305)
                e.Graphics.DrawString(Cajero.Nombre, Fuente7, Brushes.Black, 70, 305)

                e.Graphics.DrawString("========================================", Fuente7, Brushes.Black, 0, 320)

                e.Graphics.DrawString("CANT", Fuente7, Brushes.Black, 0, 335)
                e.Graphics.DrawString("DESCRIPCION", Fuente7, Brushes.Black, 70, 335)
                e.Graphics.DrawString("IMPORTE", Fuente7, Brushes.Black, 200, 335)
                e.Graphics.DrawString("========================================", Fuente7, Brushes.Black, 10, 350)

                ' Skips the grid's new-entry row, if shown, whose cells have no values.
                For Each row As DataGridViewRow In dgvDatos.Rows
                    If Not row.IsNewRow Then

                        detalleLinea = row.Cells(1).Value.ToString
                        Double.TryParse(row.Cells(2).Value.ToString, Cantidad)
                        Double.TryParse(row.Cells(5).Value.ToString, Tarifa)
                        Double.TryParse(row.Cells(7).Value.ToString, Importe)
                        ' Taxed lines get "*" after the quantity. Example: quantity 2 on a 13%
                        ' line prints "2*".
                        mayor = If(Tarifa > 0, "*", " ")
                        consecutivo = CStr(row.Cells(2).Value) & mayor

                        ' The quantity text is right-aligned to end at x 40. Descriptions are cut
                        ' to 18 characters so they fit before the amount column.
                        e.Graphics.DrawString(consecutivo, Fuente7, Brushes.Black, CX, CY, formatDerecha)
                        e.Graphics.DrawString(Mid(detalleLinea, 1, 18), Fuente7, Brushes.Black, CX2, CY)
                        e.Graphics.DrawString(Format(Importe, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)

                        CY = CY + 15


                    End If

                Next

                'Línea ====================
                CX = 10
                ' The totals block starts one line below the last item, so its position depends on
                ' the number of lines.
                e.Graphics.DrawString("========================================", Fuente7, Brushes.Black, CX, CY)
                CY = CY + 15
                e.Graphics.DrawString("SUB TOTAL ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(SubTotal, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("DESCUENTO", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Desc, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("EXENTO  ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Exen, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("GRAVADO ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Grav, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("IVA", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Imp, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("TOTAL", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Total, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)

                CY = CY + 15

                e.Graphics.DrawString("========================================", Fuente7, Brushes.Black, 10, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie1, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie2, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie3, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", Fuente7, Brushes.Black, CX, CY)
                CY = CY + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", Fuente7, Brushes.Black, CX, CY)

                CY = CY + 30
                ' Only one page is ever printed, even when many lines run past the paper height.
                e.HasMorePages = False
                Fuente.Dispose() : Fuente7.Dispose() : Fuente6.Dispose()
                formatDerecha.Dispose() : formatCenter.Dispose() : formatIzquierda.Dispose()

            Catch ex As Exception

                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If

        ' The same layout scaled down: smaller fonts, narrower columns, item rows 12 units apart
        ' and descriptions cut to 16 characters.
        If Ticket.Medida = "58MM" Then

            Double.TryParse(txtSubTotal.Text, SubTotal)
            Double.TryParse(txtDescuento.Text, Desc)
            Double.TryParse(txtExento.Text, Exen)
            Double.TryParse(txtGravado.Text, Grav)
            Double.TryParse(txtImpuesto.Text, Imp)
            Double.TryParse(txtTotal.Text, Total)

            doc = "ESTIMADO"

            Try

                Dim formatDerecha As New StringFormat() With {
                .Alignment = StringAlignment.Far
            }

                Dim formatCenter As New StringFormat() With {
                .Alignment = StringAlignment.Center
            }

                Dim formatIzquierda As New StringFormat() With {
                .Alignment = StringAlignment.Near
            }


                Dim Fuente As New Font("Arial", 10, FontStyle.Bold)
                Dim Fuente7 As New Font("Arial", 7, FontStyle.Regular)
                Dim Fuente6 As New Font("Arial", 6, FontStyle.Regular)

                Dim CX As Integer = 20
                Dim CY As Integer = 345

                Dim CX2 As Integer = 25
                Dim CY2 As Integer = 200

                'Encabezado
                'TITULO
                e.Graphics.DrawString(Ticket.Encabezado1, Fuente, Brushes.Black, 0, 60)
                e.Graphics.DrawString(Ticket.Encabezado2, Fuente7, Brushes.Black, 0, 75)
                e.Graphics.DrawString(Ticket.Encabezado3, Fuente7, Brushes.Black, 0, 90)

                e.Graphics.DrawString(Ticket.Encabezado4, Fuente7, Brushes.Black, 0, 105)
                e.Graphics.DrawString(Ticket.Encabezado5, Fuente7, Brushes.Black, 0, 120)
                e.Graphics.DrawString(Ticket.Encabezado6, Fuente7, Brushes.Black, 0, 135)
                e.Graphics.DrawString(Ticket.Encabezado7, Fuente7, Brushes.Black, 0, 150)

                e.Graphics.DrawString("================================", Fuente7, Brushes.Black, 0, 170)

                e.Graphics.DrawString(doc & " :", Fuente7, Brushes.Black, 0, 185)
                e.Graphics.DrawString(NumeroConsecutivo, Fuente7, Brushes.Black, 60, 185)
                e.Graphics.DrawString("CLAVE NUMERICA :", Fuente7, Brushes.Black, 0, 200)

                ' The 50-character key is split over two lines: characters 1 to 25, then from 26
                ' to the end.
                Dim Clave1 As String = Mid(Clave, 1, 25)
                Dim Clave2 As String = Mid(Clave, 26, 50)

                e.Graphics.DrawString(Clave1, Fuente6, Brushes.Black, 0, 215)
                e.Graphics.DrawString(Clave2, Fuente6, Brushes.Black, 0, 230)

                e.Graphics.DrawString("CLIENTE :", Fuente7, Brushes.Black, 0, 245)
                e.Graphics.DrawString(Cliente.NombreComercial, Fuente7, Brushes.Black, 60, 245)

                e.Graphics.DrawString("VENTA :", Fuente7, Brushes.Black, 0, 260)
                e.Graphics.DrawString(Mid(cmbPago.Text, 1, 8), Fuente7, Brushes.Black, 60, 260)

                e.Graphics.DrawString("FECHA :", Fuente7, Brushes.Black, 0, 275)
                e.Graphics.DrawString(Factura.Fecha, Fuente7, Brushes.Black, 60, 275)
                e.Graphics.DrawString("CAJERO :", Fuente7, Brushes.Black, 0, 290)
                e.Graphics.DrawString(Cajero.Nombre, Fuente7, Brushes.Black, 60, 290)

                e.Graphics.DrawString("================================", Fuente7, Brushes.Black, 0, 305)

                e.Graphics.DrawString("CANT", Fuente7, Brushes.Black, 0, 315)
                e.Graphics.DrawString("DESCRIPCION", Fuente7, Brushes.Black, 50, 315)
                e.Graphics.DrawString("IMPORTE", Fuente7, Brushes.Black, 145, 315)
                e.Graphics.DrawString("================================", Fuente7, Brushes.Black, 10, 330)

                For Each row As DataGridViewRow In dgvDatos.Rows
                    If Not row.IsNewRow Then

                        detalleLinea = row.Cells(1).Value.ToString
                        Double.TryParse(row.Cells(2).Value.ToString, Cantidad)
                        Double.TryParse(row.Cells(5).Value.ToString, Tarifa)
                        Double.TryParse(row.Cells(7).Value.ToString, Importe)
                        mayor = If(Tarifa > 0, "*", " ")
                        consecutivo = CStr(row.Cells(2).Value) & mayor

                        e.Graphics.DrawString(consecutivo, Fuente7, Brushes.Black, CX, CY, formatDerecha)
                        e.Graphics.DrawString(Mid(detalleLinea, 1, 16), Fuente7, Brushes.Black, CX2, CY)
                        e.Graphics.DrawString(Format(Importe, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)

                        CY = CY + 12


                    End If

                Next

                'Línea ====================
                CX = 10
                e.Graphics.DrawString("================================", Fuente7, Brushes.Black, CX, CY)
                CY = CY + 15
                e.Graphics.DrawString("SUB TOTAL ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(SubTotal, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("DESCUENTO", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Desc, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("EXENTO  ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Exen, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("GRAVADO ", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Grav, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("IVA", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Imp, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)
                CY = CY + 15
                e.Graphics.DrawString("TOTAL", Fuente7, Brushes.Black, CX, CY)
                e.Graphics.DrawString(Format(Total, "###,##0.00"), Fuente7, Brushes.Black, CY2, CY, formatDerecha)

                CY = CY + 15

                e.Graphics.DrawString("================================", Fuente7, Brushes.Black, 10, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie1, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie2, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString(Ticket.Pie3, Fuente7, Brushes.Black, CX, CY)

                CY = CY + 15
                e.Graphics.DrawString("Autorizada mediante resolucion No.", Fuente7, Brushes.Black, CX, CY)
                CY = CY + 15
                e.Graphics.DrawString("DTG-R-033-2019 Del 20-06-2019", Fuente7, Brushes.Black, CX, CY)

                CY = CY + 30
                e.HasMorePages = False
                Fuente.Dispose() : Fuente7.Dispose() : Fuente6.Dispose()
                formatDerecha.Dispose() : formatCenter.Dispose() : formatIzquierda.Dispose()

            Catch ex As Exception

                MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Function keys F1 to F8 act as shortcuts by raising the matching button's Click.
    ''' </summary>
    Private Sub frmEstimado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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

    ''' <summary>
    ''' Opens a modal editor filled from the clicked row, then copies its six numeric boxes back
    ''' into the row and recomputes totals.
    ''' </summary>
    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick


        Try
            ' Values are read from CurrentRow but written back to e.RowIndex. A double-click also
            ' makes its row current, so both normally name the same row.
            Dim rowIndex As Integer = dgvDatos.CurrentRow.Index
            row = rowIndex

            Dim EditarLinea As New frmEditarLineaVenta

            EditarLinea.txtCodigo.Text = dgvDatos(0, rowIndex).Value.ToString
            EditarLinea.txtDetalle.Text = dgvDatos(1, rowIndex).Value.ToString

            ' Detalle is a shared field, replaced here with the row's values so they can be
            ' formatted into the dialog with "0.00".
            Detalle = New clsFactura

            Detalle.Cantidad = dgvDatos(2, rowIndex).Value
            Detalle.Precio = dgvDatos(3, rowIndex).Value.ToString
            Detalle.Descuento = dgvDatos(4, rowIndex).Value.ToString
            Detalle.Impuesto = dgvDatos(5, rowIndex).Value.ToString
            Detalle.MontoDescuento = dgvDatos(6, rowIndex).Value.ToString
            Detalle.TotalLinea = dgvDatos(7, rowIndex).Value.ToString

            EditarLinea.txtCantidad.Text = Detalle.Cantidad.ToString("0.00")
            EditarLinea.txtPrecio.Text = Detalle.Precio.ToString("0.00")
            EditarLinea.txtDescuento.Text = Detalle.Descuento.ToString("0.00")
            EditarLinea.txtTarifa.Text = Detalle.Impuesto.ToString("0.00")
            EditarLinea.txtMontoDescuento.Text = Detalle.MontoDescuento.ToString("0.00")
            EditarLinea.txtImporte.Text = Detalle.TotalLinea.ToString("0.00")

            EditarLinea.ShowDialog()

            'Update
            dgvDatos.Rows(e.RowIndex).Cells(2).Value = EditarLinea.txtCantidad.Text
            dgvDatos.Rows(e.RowIndex).Cells(3).Value = EditarLinea.txtPrecio.Text
            dgvDatos.Rows(e.RowIndex).Cells(4).Value = EditarLinea.txtDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(5).Value = EditarLinea.txtTarifa.Text
            dgvDatos.Rows(e.RowIndex).Cells(6).Value = EditarLinea.txtMontoDescuento.Text
            dgvDatos.Rows(e.RowIndex).Cells(7).Value = EditarLinea.txtImporte.Text
            EditarLinea.Dispose()


            ' Totals are rebuilt from the updated grid.
            SumarTotales()
            txtCodigo.Focus()
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Keeps at most two decimals in the quantity box: "1.256" becomes "1.25" and the caret moves
    ''' to the end. The reassignment raises TextChanged again, but the second pass finds two digits
    ''' and changes nothing.
    ''' </summary>
    Private Sub txtCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtCantidad.TextChanged
        Dim textoCantidad As String = txtCantidad.Text

        If textoCantidad.Contains(".") Then
            Dim partes() As String = textoCantidad.Split(".")
            ' Only a "." separator is checked; partes(1) is the text between the first and second
            ' dot.
            If partes.Length > 1 AndAlso partes(1).Length > 2 Then ' Verificar si hay decimales y más de 2 dígitos
                txtCantidad.Text = partes(0) & "." & partes(1).Substring(0, 2)
                txtCantidad.SelectionStart = txtCantidad.Text.Length
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the code box loads that product, but only once a client is selected.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            If String.IsNullOrWhiteSpace(lblCodigoCliente.Text) Then
                MessageBox.Show("Seleccione el cliente", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' PasaCodigo carries the trimmed code into the product load.
                PasaCodigo = txtCodigo.Text.Trim
                CargarProducto()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies company data into the shared fields and builds NumeroConsecutivo, then an 8-digit
    ''' CodigoSeguridad, then Clave. The consecutive number must exist before CrearClaveNumerica
    ''' runs, because the key embeds it.
    ''' </summary>
    Public Sub CrearClaveNumeroCosecutivo()
        PartError = "Crear Clave Numero Cosecutivo"

        ' Consecutivo is empty only when the header insert didn't set it; then neither the number
        ' nor the key is built.
        If Factura.Consecutivo <> "" Then

            NumeroCedula = Empresa.Cedula
            CodigoPais = Empresa.CodigoPais
            TerminalPos = Empresa.Terminal
            CasaMatriz = Empresa.CasaMatriz
            NumeroFactura = Factura.Consecutivo.Trim

            TipoDocumento = Factura.TipoDocumento
            ' The situation code is the single character "3", which CrearClaveNumerica checks is
            ' no longer than one character.
            SituacionComprobante = "3"

            CrearNumeroConsecutivo()
            ' Eight random digits, matching the 8-character limit checked in CrearClaveNumerica.
            CodigoSeguridad = CrearCodigoSeguridad(8)

            CrearClaveNumerica()
        End If

    End Sub

    ''' <summary>
    ''' Checks each part against its maximum length, left-pads it with zeros to that length and
    ''' appends the result to NumeroConsecutivo. The widths 3 + 5 + 2 + 10 give the required 20
    ''' characters.
    ''' </summary>
    Public Sub CrearNumeroConsecutivo()
        Try
            ' Too-long parts are rejected rather than cut, so the padded widths below are exact.
            If CasaMatriz.Trim.Length > 3 Then
                Throw New Exception("Casa Matiz no debe de superar los 3 caracteres")
            End If
            If TerminalPos.Trim.Length > 5 Then
                Throw New Exception("Número de terminal no debe de superar los 5 caracteres")
            End If
            If TipoDocumento.Trim.Length > 2 Then
                Throw New Exception("Tipo Comprobante no debe de superar los 2 caracteres")
            End If
            If NumeroFactura.Trim.Length > 10 Then
                Throw New Exception("Número Factura no debe de superar los 10 caracteres")
            End If

            ' Example: CasaMatriz "1", terminal "1", type "04" and number "57" become "001",
            ' "00001", "04" and "0000000057".
            CasaMatriz = CasaMatriz.Trim.PadLeft(3, "0")
            TerminalPos = TerminalPos.Trim.PadLeft(5, "0")
            TipoDocumento = TipoDocumento.Trim.PadLeft(2, "0")
            NumeroFactura = NumeroFactura.Trim.PadLeft(10, "0")

            ' The result is appended, so the caller must empty NumeroConsecutivo first; the
            ' example above gives "00100001040000000057".
            NumeroConsecutivo = NumeroConsecutivo & CasaMatriz & TerminalPos & TipoDocumento & NumeroFactura

            ' This check only catches a result shorter than 20 characters; a longer one is caught
            ' by CrearClaveNumerica's exact-length check.
            If NumeroConsecutivo.Trim.Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Assembles Clave from country code, day, month, two-digit year, identification number,
    ''' consecutive number, situation code and security code. The widths 3 + 2 + 2 + 2 + 12 + 20 + 1
    ''' + 8 must total exactly 50.
    ''' </summary>
    Public Sub CrearClaveNumerica()
        Try
            ' The date comes from the dtpFecha picker, not from Factura.Fecha.
            Dia = CStr(dtpFecha.Value.Day)
            Mes = CStr(dtpFecha.Value.Month)
            Anno = CStr(dtpFecha.Value.Year)

            ' A four-digit year keeps only its last two digits.
            If Anno.Trim.Length = 4 Then
                Anno = Anno.Substring(2, 2)
            End If

            If Not CodigoPais.Trim.Length = 3 Then
                Throw New Exception("Código país debe tener 3 caracteres")
            End If
            If Dia.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")
            End If
            If Mes.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")
            End If
            If Anno.Trim.Length > 2 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")
            End If
            If NumeroCedula.Trim.Length > 12 Then
                Throw New Exception("Número Identifiaccion de superar los 12 caracteres")
            End If
            If Not NumeroConsecutivo.Trim.Length = 20 Then
                Throw New Exception("Número Consecutivo debe tener 20 caracteres")
            End If
            If SituacionComprobante.Trim.Length > 1 Then
                Throw New Exception("Situacion Comprobante debe tener un caracter")
            End If
            If CodigoSeguridad.Trim.Length > 8 Then
                Throw New Exception("Codigo seguridad no debe de superar los 8 caracteres")
            End If

            ' Single-digit day and month are padded: 5 becomes "05". A 9-digit identification
            ' number gets three leading zeros to reach 12.
            Dia = Dia.PadLeft(2, "0")
            Mes = Mes.PadLeft(2, "0")
            Anno = Anno.PadLeft(2, "0")
            NumeroCedula = NumeroCedula.PadLeft(12, "0")

            ' Only the day, month, year and identification number were padded. The other parts
            ' must already have their exact widths, or the length check below fails.
            Clave = CodigoPais & Dia & Mes & Anno & NumeroCedula & NumeroConsecutivo & SituacionComprobante & CodigoSeguridad

            ' Catches any part that came in short, such as a country code or security code with
            ' fewer characters than its slot.
            If Not Clave.Length = 50 Then
                Throw New Exception("Clave inválida, debe de tener 50 caracteres")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns longitud characters, each picked at random from the ten digits. A longitud of 0 or
    ''' less returns an empty string.
    ''' </summary>
    Private Function CrearCodigoSeguridad(longitud As Integer) As String
        Dim caracteres As String = "1234567890"
        Dim sb As New StringBuilder
        ' A new Random is created on each call and seeded from the clock;
        ' CrearClaveNumeroCosecutivo calls this once per save.
        Dim aleatorio As New Random

        ' Counts longitud down to zero, adding one digit per pass, so 8 gives exactly eight
        ' digits.
        While 0 < longitud
            longitud -= 1
            sb.Append(caracteres(aleatorio.Next(caracteres.Length)))
        End While

        Return sb.ToString
    End Function
End Class
