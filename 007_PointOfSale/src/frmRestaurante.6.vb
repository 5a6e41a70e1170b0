' Reloads a stored document into the restaurant sale screen, exports the current sale to a JSON
' file, draws a QR image and wires the function keys and toolbar buttons. ConsultaFacturaClave
' picks the header table from lblCodigoReferencia ("01" factura, "02" notadebito, "03"
' notacredito, "04" tiquete) and reads the header by PasaCodigo. It then reads the customer by the
' header's IdCliente and the matching detail lines into dgvDatos, and recomputes the totals. The
' shared fields Factura, Cliente, Producto, PasaCodigo, Respuesta and NombreForm are filled here
' for other code to read. A code typed in txtCodigo needs a table chosen first, and it opens the
' quantity dialog only when CargarDetalle found the product.
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.IO
Imports MessagingToolkit.QRCode.Codec


Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form


#Region "Procedimientos"

    Public Sub ConsultaFacturaClave()
        ' Reenviado is set before any query, so it stays True even when the load below fails.
        Reenviado = True

        Dim strSQL As String = ""

        ' A new clsFactura keeps values from an earlier load from carrying over; if no header row
        ' matches, the later queries run with its default Id and IdCliente.
        Factura = New clsFactura()

        ' Conectar runs outside the Try, so only failures after it reach the Catch, while Finally
        ' still disconnects.
        ConexionDB.Conectar()
        Try
            ' Only codes "01" to "04" set strSQL; any other value leaves it empty, the command
            ' fails and the Catch shows its message.
            Select Case lblCodigoReferencia.Text
                Case "01"
                    strSQL = "SELECT * FROM factura WHERE factura.Id = @PasaCodigo"
                Case "02"
                    strSQL = "SELECT * FROM notadebito WHERE notadebito.Id = @PasaCodigo"
                Case "03"
                    strSQL = "SELECT * FROM notacredito WHERE notacredito.Id = @PasaCodigo"
                Case "04"
                    strSQL = "SELECT * FROM tiquete WHERE tiquete.Id = @PasaCodigo"
            End Select


            Using da As New MySqlCommand(strSQL, Conexion)
                da.Parameters.AddWithValue("@PasaCodigo", PasaCodigo)
                Using reader As MySqlDataReader = da.ExecuteReader
                    ' Only the first row is read, since the Id should match one document.
                    If reader.Read Then
                        ' CInt over ToString fails on a null column, because an empty string
                        ' cannot convert; that aborts the whole load into the Catch.
                        Factura.Id = CInt(reader("Id").ToString)
                        Factura.IdCliente = CInt(reader("IdCliente").ToString)
                        Factura.MedioPago = reader("MedioPago").ToString
                        Factura.Fecha = reader("Fecha").ToString
                        Factura.Hora = reader("Hora").ToString
                        Factura.Condicion = reader("Condicion").ToString
                        Factura.Estado = reader("Estado").ToString
                        Factura.IdCaja = CInt(reader("IdCaja").ToString)
                        Factura.IdCajero = CInt(reader("IdCajero").ToString)
                        ' The money columns are assigned without conversion, so the Factura
                        ' property types decide how they are stored.
                        Factura.SubTotal = reader("SubTotal")
                        Factura.TotalDescuento = reader("DescTotal")
                        Factura.TotalExento = reader("Exento")
                        Factura.TotalGravado = reader("Gravado")
                        Factura.TotalImpuesto = reader("ImpVenta")
                        Factura.TotalFactura = reader("Total")
                        Factura.CodigoReferencia = reader("CodigoReferencia").ToString
                        Factura.ClaveReferencia = reader("ClaveReferencia").ToString
                        Factura.CodigoMoneda = reader("CodigoMoneda").ToString
                        Factura.CodigoPago = reader("CodigoPago").ToString
                        Factura.Plazo = reader("Plazo").ToString
                        ' ImpServ goes through text and CDbl, so a null value here also stops the
                        ' load.
                        Factura.ImpuestoServicio = CDbl(reader("ImpServ").ToString)
                        Factura.ActividadEmisor = reader("ActividadEmisor").ToString
                        Factura.ActividadReceptor = reader("ActividadReceptor").ToString
                    End If
                End Using
            End Using

            txtImpServ.Text = Factura.ImpuestoServicio

            ' The customer query must follow the header read because it is keyed by
            ' Factura.IdCliente.
            strSQL = "SELECT * FROM clientes WHERE clientes.Id = @IdCliente"

            Cliente = New clsCliente()

            Using da As New MySqlCommand(strSQL, Conexion)
                da.Parameters.AddWithValue("@IdCliente", Factura.IdCliente)
                Using reader As MySqlDataReader = da.ExecuteReader
                    If reader.Read Then
                        Cliente.Id = CInt(reader("Id").ToString)
                        Cliente.NombreComercial = reader("NombreComercial").ToString
                        Cliente.Representante = reader("Representante").ToString
                        Cliente.Cedula = reader("Cedula").ToString
                        Cliente.TipoCedula = reader("TipoCedula").ToString
                        Cliente.Telefono = reader("Telefono").ToString
                        Cliente.CorreoElectronico = reader("CorreoElectronico").ToString
                        Cliente.MedioPago = reader("MedioPago").ToString
                        Cliente.Condicion = reader("Condicion").ToString
                        Cliente.Precio = reader("Precio").ToString
                        Cliente.Plazo = reader("Plazo").ToString
                        Cliente.CreditoMaximo = reader("CreditoMaximo")
                        Cliente.Direccion = reader("Direccion").ToString
                    End If
                End Using
            End Using

            ' If no customer row matched, the name shows empty and the code shows the default Id.
            txtNombreCliente.Text = Cliente.NombreComercial
            lblCodigoCliente.Text = Cliente.Id

            txtActividadEmisor.Text = Factura.ActividadEmisor
            txtActividadReceptor.Text = Factura.ActividadReceptor

            ' Each detail table is joined to productos on Codigo to get the product description;
            ' being an INNER JOIN, a line whose product row is missing is not returned.
            Select Case lblCodigoReferencia.Text
                Case "01"
                    strSQL = "SELECT facturadetalle.IdFactura, facturadetalle.IdProducto, productos.Detalle, facturadetalle.Cantidad, facturadetalle.Precio, facturadetalle.Impuesto, facturadetalle.Descuento, facturadetalle.MontoDescuento, facturadetalle.TotalLinea FROM productos INNER JOIN facturadetalle ON productos.Codigo = facturadetalle.IdProducto WHERE facturadetalle.IdFactura = @FacturaId"
                Case "02"
                    strSQL = "SELECT notadebitodetalle.IdNotaDebito, notadebitodetalle.IdProducto, productos.Detalle, notadebitodetalle.Cantidad, notadebitodetalle.Precio, notadebitodetalle.Impuesto, notadebitodetalle.Descuento, notadebitodetalle.MontoDescuento, notadebitodetalle.TotalLinea FROM productos INNER JOIN notadebitodetalle ON productos.Codigo = notadebitodetalle.IdProducto WHERE notadebitodetalle.IdNotaDebito = @FacturaId"
                Case "03"
                    strSQL = "SELECT notacreditodetalle.IdNotaCredito, notacreditodetalle.IdProducto, productos.Detalle, notacreditodetalle.Cantidad, notacreditodetalle.Precio, notacreditodetalle.Impuesto, notacreditodetalle.Descuento, notacreditodetalle.MontoDescuento, notacreditodetalle.TotalLinea FROM productos INNER JOIN notacreditodetalle ON productos.Codigo = notacreditodetalle.IdProducto WHERE notacreditodetalle.IdNotaCredito = @FacturaId"
                Case "04"
                    strSQL = "SELECT tiquetedetalle.IdTiquete, tiquetedetalle.IdProducto, productos.Detalle, tiquetedetalle.Cantidad, tiquetedetalle.Precio, tiquetedetalle.Impuesto, tiquetedetalle.Descuento, tiquetedetalle.MontoDescuento, tiquetedetalle.TotalLinea FROM productos INNER JOIN tiquetedetalle ON productos.Codigo = tiquetedetalle.IdProducto WHERE tiquetedetalle.IdTiquete = @FacturaId"
            End Select


            Using da As New MySqlCommand(strSQL, Conexion)
                ' The key is Factura.Id as read from the header, which equals PasaCodigo when the
                ' header was found.
                da.Parameters.AddWithValue("@FacturaId", Factura.Id)

                Using DataA As New MySqlDataAdapter(da)
                    Dim dt As New DataTable
                    DataA.Fill(dt)

                    For Each dr As DataRow In dt.Rows
                        ' The cell order here (product, description, quantity, price, discount,
                        ' tax, discount amount, line total) is the order CrearJson reads back by
                        ' index 0 to 7.
                        dgvDatos.Rows.Add(dr.Item("IdProducto").ToString, dr.Item("Detalle").ToString, dr.Item("Cantidad").ToString, dr.Item("Precio").ToString, dr.Item("Descuento").ToString, dr.Item("Impuesto").ToString, dr.Item("MontoDescuento").ToString, dr.Item("TotalLinea").ToString)
                    Next
                End Using
            End Using

            ' Totals are recomputed from the grid rows rather than copied from the stored header,
            ' then the grid is formatted.
            SumarTotales()
            FormatoGrilla()

        Catch ex As Exception
            ' Every failure in the block, not only connection errors, is shown with this
            ' connection message.
            MsgBox("No se puede abrir la conexión: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try

    End Sub


    ''' <summary>
    ''' Maps F1 to F12 onto the toolbar buttons. KeyData includes modifier keys, so Shift+F1 or
    ''' Ctrl+F1 match none of these. PerformClick raises Click only when the button can be selected,
    ''' so a disabled or hidden button ignores its key.
    ''' </summary>
    Private Sub frmRestaurante_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyData = Keys.F1) Then
            btnProductos.PerformClick()
        End If
        If (e.KeyData = Keys.F2) Then
            btnClientes.PerformClick()
        End If
        If (e.KeyData = Keys.F3) Then
            btnNuevoCliente.PerformClick()
        End If
        If (e.KeyData = Keys.F4) Then
            btnMesero.PerformClick()
        End If
        If (e.KeyData = Keys.F5) Then
            btnAbrirCajon.PerformClick()
        End If
        If (e.KeyData = Keys.F6) Then
            btnDolar.PerformClick()
        End If
        If (e.KeyData = Keys.F7) Then
            btnCobro.PerformClick()
        End If
        If (e.KeyData = Keys.F8) Then
            btnBorrarLinea.PerformClick()
        End If
        If (e.KeyData = Keys.F9) Then
            btnVerProducto.PerformClick()
        End If
        If (e.KeyData = Keys.F10) Then
            btnComanda.PerformClick()
        End If
        If (e.KeyData = Keys.F11) Then
            btnNueva.PerformClick()
        End If
        If (e.KeyData = Keys.F12) Then
            btnSalir.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Builds a Json.Documento from Factura, Cliente, the total fields and every grid row,
    ''' serialises it with Newtonsoft.Json and appends it as one line to a file under the
    ''' application's Json folder.
    ''' </summary>
    Public Sub CrearJson()

        Dim fname As String = ""
        Dim Fecha As String = ""
        Dim objeto As Json.Documento
        Dim contador As Integer

        Try
            objeto = New Json.Documento()

            ' The exported Id is Factura.Consecutivo, not the database Id.
            objeto.Id = Factura.Consecutivo
            objeto.IdCliente = Factura.IdCliente
            objeto.NombreCliente = Cliente.NombreComercial
            objeto.Email = Cliente.CorreoElectronico
            objeto.MedioPago = Factura.MedioPago
            objeto.Fecha = Factura.Fecha
            objeto.Hora = Factura.Hora
            objeto.Condicion = Factura.Condicion
            objeto.Estado = Factura.Estado
            objeto.IdCaja = Factura.IdCaja
            objeto.IdCajero = Factura.IdCajero
            objeto.SubTotal = txtSubTotal
            objeto.DescTotal = txtDescuento
            objeto.Exento = txtExento
            objeto.Gravado = txtGravado
            objeto.ImpVenta = txtImpuesto
            objeto.Total = txtTotal
            objeto.CodigoReferencia = Factura.CodigoReferencia
            objeto.ClaveReferencia = Factura.ClaveReferencia
            objeto.CodigoMoneda = Factura.CodigoMoneda
            objeto.CodigoPago = Factura.CodigoPago
            objeto.Plazo = Factura.Plazo
            ' ImpServ carries the service tax held in Factura.ImpuestoServicio.
            objeto.ImpServ = Factura.ImpuestoServicio

            ' Lines are keyed by their 1-based position in the grid, so the first row is key 1,
            ' the second key 2.
            objeto.DetalleServicio = New Dictionary(Of Integer, Json.FacturaDetalle)

            contador = 1

            ' A row with an empty cell raises on Value.ToString, and the Catch then shows the
            ' write error, so no file is written.
            For Each row As DataGridViewRow In dgvDatos.Rows

                Dim Detalle As New Json.FacturaDetalle()
                Detalle.IdProducto = row.Cells(0).Value.ToString
                Detalle.Detalle = row.Cells(1).Value.ToString
                Detalle.Cantidad = Convert.ToDouble(row.Cells(2).Value)
                Detalle.Precio = Convert.ToDouble(row.Cells(3).Value)
                Detalle.Descuento = Convert.ToDouble(row.Cells(4).Value)
                Detalle.Impuesto = Convert.ToDouble(row.Cells(5).Value)
                Detalle.MontoDescuento = Convert.ToDouble(row.Cells(6).Value)
                Detalle.TotalLinea = Convert.ToDouble(row.Cells(7).Value)

                objeto.DetalleServicio.Add(contador, Detalle)

                contador = contador + 1
            Next

            objeto.Electronica = New Json.Electronica
            ' IdInterno is exported empty; only the document type comes from Factura.
            objeto.Electronica.IdInterno = ""
            objeto.Electronica.TipoDoc = Factura.TipoDocumento

            ' Fecha must parse with CDate. The format uses hyphens in the time so the result can
            ' go in a file name, e.g. 14:05:09 becomes 14-05-09.
            Fecha = Format(CDate(Factura.Fecha), "yyyy-MM-dd HH-mm-ss")

            Dim objetoJSON As String = JsonConvert.SerializeObject(objeto)

            ' The file name joins the document type text, the timestamp and the total. The Json
            ' folder under StartupPath must already exist, or the writer throws into the Catch.
            fname = Application.StartupPath & "\Json\" & cmbDocumento.Text & " " & Fecha & " Total " & txtTotal & ".json"

            ' The True argument opens in append mode, so a second export with the same name adds
            ' another JSON line instead of replacing the file.
            Dim writer As New StreamWriter(fname, True)
            writer.WriteLine(objetoJSON)
            writer.Close()

        Catch ex As Exception
            ' The exception detail is dropped; every failure shows the same write error.
            MsgBox("Error al escribir el Archivo..!", MsgBoxStyle.Critical, "Error")
        End Try


    End Sub


    ''' <summary>
    ''' Encodes Clave with QRCodeEncoder defaults into a bitmap shown in picQRCode, and gives
    ''' picImagem a clone so the two controls hold separate bitmaps.
    ''' </summary>
    Private Sub GerarQRCode()
        ' A blank or whitespace-only Clave stops here with a notice and leaves both images
        ' unchanged.
        If String.IsNullOrWhiteSpace(Clave) Then
            MessageBox.Show("Introduzca un texto para generar el código QR", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Try
            Dim encoder As New QRCodeEncoder()
            Dim bm As Bitmap = encoder.Encode(Clave)
            picQRCode.Image = bm
            picImagem.Image = bm.Clone()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "Eventos"

    ''' <summary>
    ''' Acts only on Enter (character 13). Handled suppresses the default processing of that key.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        If e.KeyChar = Chr(13) Then
            e.Handled = True

            ' A table must be chosen before any product code is accepted.
            If lblCodigoMesa.Text = "" Then
                MsgBox("Seleccione Mesa", MsgBoxStyle.Information, ":::Point Of Sale:::")
                Exit Sub
            End If

            PasaCodigo = txtCodigo.Text.Trim

            ' CargarDetalle sets Respuesta and Producto, which the dialog below depends on, so it
            ' must run first.
            CargarDetalle()
            ' NombreForm is set before the dialog opens, so the dialog reads "Restaurante".
            NombreForm = "Restaurante"

            If Respuesta = True Then
                Dim frm As New frmInputBox
                frm.lblDetalle.Text = Producto.Detalle
                frm.ShowDialog()
            End If
            txtCodigo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Looks up PasaCodigo in Productos through ConexionDB.buscar with a "?" placeholder. It sets
    ''' Respuesta True and fills Producto.Detalle only when a row exists, and sets False on a
    ''' missing row or an error.
    ''' </summary>
    Public Sub CargarDetalle()

        Producto = New clsProducto()

        Try
            ConexionDB.Conectar()

            Dim reader As MySqlDataReader = ConexionDB.buscar("Productos", "*", "WHERE Codigo=?", PasaCodigo)

            If (ConexionDB.hayDatos(reader)) Then

                ' Only the first matching product row is used.
                reader.Read()
                Respuesta = True
                Producto.Detalle = reader("Detalle").ToString

            Else
                MessageBox.Show("Registro no existe....", "Atención", MessageBoxButtons.OK)
                Respuesta = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar datos: " & ex.Message)
            Respuesta = False
        Finally
            ConexionDB.Desconectar()
        End Try

    End Sub

    Private Sub btnAbrirCajon_Click(sender As Object, e As EventArgs) Handles btnAbrirCajon.Click


        NombreForm = "Restaurante"

        ' The cash drawer dialog is modal and is disposed as soon as it closes.
        Dim frm As New frmAbrirCajon
        frm.ShowDialog()
        frm.Dispose()

        txtCodigo.Focus()


    End Sub

    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs) Handles btnBorrarLinea.Click

        Try
            If (dgvDatos.RowCount > 0) Then
                ' If no cell is current, reading CurrentCell.RowIndex throws and the Catch shows
                ' the row message. Otherwise the row is removed and the totals are recomputed.
                dgvDatos.Rows.RemoveAt(dgvDatos.CurrentCell.RowIndex)
                SumarTotales()
                txtCodigo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("No se pudo eliminar la fila...!!!", "Atención", MessageBoxButtons.OK)
        End Try
        ' Focus goes back to the code box whether or not a row was removed.
        txtCodigo.Focus()
    End Sub

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click

        NombreForm = "Restaurante"

        ' The form's default instance is shown as an MDI child of Form1. Show does not wait, so
        ' focus returns to the code box while the list is still open.
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()

        txtCodigo.Focus()

    End Sub

    Private Sub btnDolar_Click(sender As Object, e As EventArgs) Handles btnDolar.Click

        NombreForm = "Restaurante"

        ' The dollar price dialog is modal, so focus returns only after it closes.
        Dim frm As New frmPrecioDolar
        frm.ShowDialog()

        txtCodigo.Focus()
    End Sub

    Private Sub btnNuevoCliente_Click(sender As Object, e As EventArgs) Handles btnNuevoCliente.Click
        NombreForm = "Restaurante"

        ' This also shows a default instance as a non-modal MDI child of Form1.
        frmRegistroClientesNuevo.MdiParent = Form1
        frmRegistroClientesNuevo.Show()

        txtCodigo.Focus()
    End Sub

    Private Sub btnVerProducto_Click(sender As Object, e As EventArgs) Handles btnVerProducto.Click

        NombreForm = "Restaurante"

        ' The product viewer opens non-modally under Form1 as well.
        frmVerProducto.MdiParent = Form1
        frmVerProducto.Show()

        txtCodigo.Focus()

    End Sub

    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click

        NombreForm = "Restaurante"

        ' The product list opens the same way, and its selection is handled outside this method.
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()

        txtCodigo.Focus()
    End Sub

    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
        ' lblParpadeo holds the screen state: "1" means invoicing and "2" means an order in
        ' progress, and both block opening the list.
        If lblParpadeo.Text = "1" Then
            MessageBox.Show("Está en estado de facturación termine el proceso o puede cancelar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        If lblParpadeo.Text = "2" Then
            MessageBox.Show("Está en estado de orden de pedido termine el proceso o puede cancelar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If


        ' The reference code and key are cleared so that only a document chosen in the list sets
        ' them for ConsultaFacturaClave.
        RespuestaH = ""
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""
        NombreForm = "Restaurante"

        frmListaFacturaElectronica.MdiParent = Form1
        frmListaFacturaElectronica.Show()

        ' The blinking is stopped before restarting it in GreenYellow, and the state is then
        ' marked "3".
        DetenerParpadeo()
        IniciarParpadeo(Color.GreenYellow)

        lblParpadeo.Text = "3"
    End Sub

#End Region


End Class
