' Runs a touch-screen sales screen: category buttons are built from the categorias table, and
' clicking one stores its Id in Variables.CodigoCategoria and rebuilds the product buttons for
' that category. Clicking a product sets the shared code values and opens frmInputBox modally.
' AgregarLineaDetalle turns VariablesClases.Producto into a grid row priced by the client's tier,
' and SumarTotales recomputes the form's total fields and the display label from that grid.
' GuardarFactura copies those totals and the combo selections into a new VariablesClases.Factura,
' picks the target tables, and runs the save steps inside one TransactionScope. Each method opens
' and closes the shared ConexionDB connection around its own queries.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    Public Sub LlenaBotonCategorias()
        ' Category pictures are looked up under the "Imagen" subfolder of Variables.FolderSalida,
        ' with the Foto column supplying the file name.
        Dim folder As String = Variables.FolderSalida & "Imagen" & "\"

        Try
            ' Clearing first means every call rebuilds the whole category list instead of
            ' appending to it.
            FlowLayoutPanel2.Controls.Clear()
            ConexionDB.Conectar()

            ' All categories are loaded with no ORDER BY, so buttons appear in whatever order the
            ' server returns the rows.
            Dim DC As New MySqlDataAdapter("SELECT * FROM categorias", ConexionDB.Conexion)
            Dim DS As New DataSet
            DC.Fill(DS)

            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR As DataRow In DS.Tables(0).Rows
                    ' A per-row Try means one bad category shows a message while the loop goes on
                    ' with the rest.
                    Try
                        Dim btndyn As New Button
                        Dim fu As New Font("Verdana", 12, FontStyle.Bold)
                        btndyn.Text = DR("Nombre").ToString()
                        ' The Tag carries the category Id, which btn_done_clicked1 reads back to
                        ' look the category up again.
                        btndyn.Tag = DR("Id")
                        btndyn.Width = 200
                        btndyn.Height = 100
                        btndyn.Font = fu
                        btndyn.ForeColor = Color.Black
                        btndyn.Backcolor = Color.White
                        btndyn.Textalign = ContentAlignment.TopCenter
                        btndyn.ImageAlign = ContentAlignment.BottomCenter
                        btndyn.TextImageRelation = TextImageRelation.TextAboveImage

                        ' A NULL or empty Foto makes Imag the folder path itself, and File.Exists
                        ' returns False for a directory, so such a button simply has no picture.
                        Dim br As String = DR("Foto").ToString()
                        Dim Imag As String = folder & br

                        If (File.Exists(Imag)) Then
                            Try
                                ' The source image sits in a Using block, so its file handle is
                                ' released once it has been drawn. The 150x70 bitmap is kept
                                ' because the button displays it. A 600x400 picture is stretched
                                ' to 150x70, with no aspect ratio kept.
                                Using img As Image = Image.FromFile(Imag)
                                    Dim size As New Size(150, 70)
                                    Dim bmp As New Bitmap(size.Width, size.Height)

                                    Using g As Graphics = Graphics.FromImage(bmp)
                                        g.InterpolationMode = InterpolationMode.HighQualityBicubic
                                        g.DrawImage(img, 0, 0, size.Width, size.Height)
                                    End Using

                                    btndyn.Image = bmp
                                End Using

                            Catch exImagen As Exception
                                ' An image failure is only written to the console, and the button
                                ' is still added without a picture.
                                Console.WriteLine("Error al cargar o redimensionar la imagen: " & exImagen.Message)
                            End Try
                        End If


                        FlowLayoutPanel2.Controls.Add(btndyn)
                        ' Every category button shares this one handler, and the handler tells
                        ' them apart by Tag.
                        AddHandler btndyn.Click, AddressOf btn_done_clicked1
                    Catch exInner As Exception
                        MessageBox.Show("Error al crear el botón para la categoría: " & exInner.Message)
                    End Try
                Next
            End If
        Catch exOuter As Exception
            MessageBox.Show("Error al cargar las categorías: " & exOuter.Message)
        Finally
            ' Finally closes the connection whether the query succeeded or threw.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the clicked category by its Id. If the category exists, it sets CodigoCategoria and
    ''' Respuesta and then rebuilds the product panel. Respuesta is only ever set to True here,
    ''' never cleared.
    ''' </summary>
    Private Sub btn_done_clicked1(sender As Object, e As EventArgs)
        ConexionDB.Conectar()
        Try
            Dim btn As Button = sender
            ' The Tag holds the Id from DR("Id"), converted to String implicitly.
            Dim idCategoria As String = btn.Tag
            Dim selectCommand As New MySqlCommand("select * from categorias where Id=@Id", ConexionDB.Conexion)
            selectCommand.Parameters.AddWithValue("@Id", idCategoria)
            Dim DC As New MySqlDataAdapter(selectCommand)
            Dim DS As New DataSet
            DC.Fill(DS)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR As DataRow In DS.Tables(0).Rows
                    ' For an Id that matches one row, this assigns once; if several rows matched,
                    ' the last one would win.
                    Variables.CodigoCategoria = DR("Id")
                    Variables.Respuesta = True
                Next
                ConexionDB.Desconectar()
            End If
            ConexionDB.Desconectar()
        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show(ex.Message)
        End Try

        ' Whatever the outcome, the connection is closed here before LlenaBotonProductos opens its
        ' own.
        ConexionDB.Desconectar()

        ' Product buttons are rebuilt only when Respuesta is True.
        If Variables.Respuesta = True Then
            Call LlenaBotonProductos()

        End If

    End Sub

    Public Sub LlenaBotonProductos()
        Dim f As String = ""
        Dim folder As String = Variables.FolderSalida & "Fotos" & "\"
        Dim sql As String

        Try
            ' Old product buttons own a bitmap and a font created for them, so LiberarBotones
            ' disposes those before the panel is cleared.
            LiberarBotones(FlowLayoutPanel3)
            FlowLayoutPanel3.Controls.Clear()
            sql = ""
            ' The inner join means a product without a matching codigoplus row gets no button.
            ' Only products of the selected category are returned.
            sql = "SELECT codigoplus.Codigo, codigoplus.Detalle, codigoplus.Foto, productos.IdCategoria
                                        FROM productos 
                                        INNER JOIN codigoplus ON productos.Codigo = codigoplus.Codigo
                                        WHERE productos.IdCategoria=@IdCategoria"

            ConexionDB.Conectar()
            Dim selectCommand As New MySqlCommand(sql, ConexionDB.Conexion)
            ' The category chosen in btn_done_clicked1 is passed to the query as a string.
            selectCommand.Parameters.AddWithValue("@IdCategoria", CStr(CodigoCategoria))
            Dim DC As New MySqlDataAdapter(selectCommand)
            Dim DS As New DataSet
            DC.Fill(DS)

            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR As DataRow In DS.Tables(0).Rows
                    Try
                        Dim btndyn As New Button
                        Dim sa As New Font("Verdana", 8, FontStyle.Bold)
                        ' Captions are cut to 18 characters: "Refresco de naranja 600ml" shows as
                        ' "Refresco de naranj". Shorter names are kept whole.
                        btndyn.Text = Mid(DR("Detalle"), 1, 18)
                        btndyn.Tag = DR("Codigo")
                        ' Product buttons are 108x108 squares, holding the text above an 80x80
                        ' thumbnail.
                        btndyn.Width = 108
                        btndyn.Height = 108
                        btndyn.Font = sa
                        btndyn.ForeColor = Color.Black
                        btndyn.Backcolor = Color.White
                        btndyn.Textalign = ContentAlignment.TopLeft
                        btndyn.ImageAlign = ContentAlignment.BottomCenter
                        btndyn.TextImageRelation = TextImageRelation.TextAboveImage

                        f = DR("Foto").ToString()
                        Dim Imag As String = folder & f

                        If (File.Exists(Imag)) Then
                            Try
                                Using img As Image = Image.FromFile(Imag)

                                    Dim size As New Size(80, 80)
                                    Dim bmp As New Bitmap(size.Width, size.Height)

                                    Using g As Graphics = Graphics.FromImage(bmp)
                                        g.InterpolationMode = InterpolationMode.HighQualityBicubic
                                        g.DrawImage(img, 0, 0, size.Width, size.Height)
                                    End Using

                                    btndyn.Image = bmp
                                End Using

                            Catch exImagen As Exception
                                Console.WriteLine("Error al cargar o redimensionar la imagen: " & exImagen.Message)
                            End Try
                        End If

                        FlowLayoutPanel3.Controls.Add(btndyn)
                        ' Each product button's Tag holds its Codigo, which btn_done_clicked2 uses
                        ' for the lookup.
                        AddHandler btndyn.Click, AddressOf btn_done_clicked2
                    Catch exInner As Exception
                        MessageBox.Show("Error al crear el botón para el producto: " & exInner.Message)
                    End Try
                Next
            End If
        Catch exOuter As Exception
            MessageBox.Show("Error al cargar los productos: " & exOuter.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub


    ''' <summary>
    ''' Walks the controls backwards because disposing a control removes it from panel.Controls, and
    ''' going forwards would skip every other button. The image and font are read before Dispose.
    ''' The font is disposed only when it is a different object from the panel's own font, so a font
    ''' inherited from the panel is left alone.
    ''' </summary>
    Private Sub LiberarBotones(ByVal panel As FlowLayoutPanel)
        For i As Integer = panel.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = panel.Controls(i)
            Dim img As Image = Nothing
            If TypeOf ctl Is Button Then img = DirectCast(ctl, Button).Image
            Dim fnt As Font = If(ctl.Font IsNot panel.Font, ctl.Font, Nothing)
            ctl.Dispose()
            If img IsNot Nothing Then img.Dispose()
            If fnt IsNot Nothing Then fnt.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Looks up the product by the Codigo in the Tag and uses only the first row found. It loads
    ''' the shared code values, then shows frmInputBox with the product's detail.
    ''' </summary>
    Private Sub btn_done_clicked2(sender As Object, e As EventArgs)
        Try
            ConexionDB.Conectar()
            Dim DS As New DataSet
            Dim btn As Button = sender
            Dim CodigoProducto As String = btn.Tag


            Dim selectQuery As String = "SELECT * FROM CodigoPlus WHERE Codigo = @Codigo"
            Dim selectCommand As MySqlCommand = New MySqlCommand(selectQuery, ConexionDB.Conexion)
            selectCommand.Parameters.AddWithValue("@Codigo", CodigoProducto)

            Dim DC As New MySqlDataAdapter(selectCommand)
            DC.Fill(DS)


            If DS.Tables(0).Rows.Count > 0 Then
                ' CARGO LA INFORMACION DE LA BASE DE DATOS
                Dim DR As DataRow = DS.Tables(0).Rows(0)
                ' These shared values are set before ShowDialog, which blocks until the dialog
                ' closes. Focus then returns to txtCodigo.
                PasaCantidad = 0
                txtCodigo.Text = DR("Codigo").ToString()
                PasaCodigo = DR("Codigo").ToString()
                NombreForm = "GestionTactil"
                Dim f As New frmInputBox
                f.lblDetalle.Text = DR("Detalle").ToString()
                f.ShowDialog()
                txtCodigo.Focus()
            End If

        Catch ex As Exception
            ' CAPTURO ERROR SI LO HAY Y MUESTRO MENSAJE
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection stays open while the modal dialog is shown and is closed only after
            ' the dialog returns.
            ConexionDB.Desconectar()
        End Try
    End Sub


    ''' <summary>
    ''' Builds one invoice line from VariablesClases.Producto. The price follows the client's tier
    ''' ("Precio 1", "Precio 2" or "Precio 3"). For any other tier, Precio stays as the new
    ''' clsFactura sets it.
    ''' </summary>
    Public Sub AgregarLineaDetalle()
        Dim LineaDetalle As New clsFactura
        Dim EsCompleta As Boolean

        Select Case VariablesClases.Cliente.Precio
            Case "Precio 1"
                LineaDetalle.Precio = VariablesClases.Producto.Precio1
            Case "Precio 2"
                LineaDetalle.Precio = VariablesClases.Producto.Precio2
            Case "Precio 3"
                LineaDetalle.Precio = VariablesClases.Producto.Precio3
        End Select

        ' Cantidad is the pending quantity, and it is reset to 1 at the end once a line has been
        ' processed.
        LineaDetalle.Cantidad = Cantidad
        LineaDetalle.Detalle = VariablesClases.Producto.Detalle
        LineaDetalle.IdProducto = VariablesClases.Producto.Codigo
        LineaDetalle.Impuesto = VariablesClases.Producto.Tarifa
        LineaDetalle.Descuento = 0
        LineaDetalle.MontoDescuento = 0


        ' The checks run after the line is built, and any of them exits before the grid, the
        ' totals or the entry fields are touched.
        If VariablesClases.Producto.Estado = 0 Then
            MessageBox.Show("Producto no está Activo...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' When Factsinexistencia is 0, the stock cannot be oversold: with Existencia 3, a Cantidad
        ' of 5 is refused and a Cantidad of 3 is accepted.
        If VariablesClases.Producto.Factsinexistencia = 0 Then
            If LineaDetalle.Cantidad > VariablesClases.Producto.Existencia Then
                MessageBox.Show("Producto no puede vender sin existencias...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        ' A quantity counts as whole when its invariant-culture text has no decimal point: 2 gives
        ' "2" and is whole, while 2.5 gives "2.5" and is fractional.
        EsCompleta = Not LineaDetalle.Cantidad.ToString(System.Globalization.CultureInfo.InvariantCulture).Contains(".")

        Try
            If EsCompleta = False Then
                ' Products measured in "Unid" accept only whole quantities. Any other unit may
                ' take a fraction such as 2.5.
                If VariablesClases.Producto.UnidadMedida = "Unid" Then
                    MessageBox.Show("Este Artículo no se puede vender por fracción...!!!", "Atención", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' SubTotal is price times quantity, so 1500 × 2.5 = 3750. The grid columns are
                    ' 0 code, 1 detail, 2 quantity, 3 price, 4 discount, 5 tax rate, 6 discount
                    ' amount and 7 subtotal, and SumarTotales reads the rows by these indices.
                    LineaDetalle.SubTotal = (LineaDetalle.Precio * LineaDetalle.Cantidad)
                    dgvDatos.Rows.Add(LineaDetalle.IdProducto, LineaDetalle.Detalle, LineaDetalle.Cantidad,
                                  LineaDetalle.Precio, LineaDetalle.Descuento, LineaDetalle.Impuesto, LineaDetalle.MontoDescuento, LineaDetalle.SubTotal)
                End If
            Else
                LineaDetalle.SubTotal = (LineaDetalle.Precio * LineaDetalle.Cantidad)
                dgvDatos.Rows.Add(LineaDetalle.IdProducto, LineaDetalle.Detalle, LineaDetalle.Cantidad,
                                  LineaDetalle.Precio, LineaDetalle.Descuento, LineaDetalle.Impuesto, LineaDetalle.MontoDescuento, LineaDetalle.SubTotal)
            End If
        Catch ex As FormatException
            MessageBox.Show("Error de cantidad...!!!", "Atención", MessageBoxButtons.OK)
        End Try

        ' After formatting, the current cell moves to the newly added last row while keeping its
        ' column.
        FormatoGrilla()

        If dgvDatos.RowCount > 0 Then
            dgvDatos.CurrentCell = dgvDatos.Rows(dgvDatos.Rows.Count - 1).Cells(dgvDatos.CurrentCell.ColumnIndex)
        End If

        ' Totals are recomputed from the whole grid, and only then are the code, description,
        ' price and quantity reset for the next item.
        SumarTotales()

        txtCodigo.Text = ""
        Descripcion = ""
        Precio = 0
        Cantidad = 1
        txtCodigo.Focus()

    End Sub


    ''' <summary>
    ''' Rebuilds every total from the grid. A row with rate 0 adds to exento. A row with a positive
    ''' rate adds to gravado and pays tax on its subtotal minus its discount amount, times rate/100.
    ''' Rows with a negative rate count toward neither, but their discount is still summed.
    ''' </summary>
    Private Sub SumarTotales()
        Dim import, Tot, Tax, Gra, Exe, Disc, Descu, CDes, Scdes, Porde, Neto As Double

        import = 0
        Tot = 0
        Tax = 0
        Gra = 0
        Exe = 0
        Disc = 0
        Descu = 0

        Try
            ' RECORRO LA LINEAS ITEMS D ELA FACTURA
            For Each row As DataGridViewRow In dgvDatos.Rows
                ' Tot is assigned, not accumulated, so it always holds the current row's subtotal.
                Tot = Convert.ToDouble(row.Cells(7).Value)

                ' SUMO EL IMPUESTO SI LO HAY, Y SI ESTA EXENTO O GRAVADO
                If CDbl(row.Cells(5).Value) = 0 Then
                    Exe += Tot
                Else
                    If CDbl(row.Cells(5).Value) > 0 Then
                        Gra += Tot
                        Scdes = Convert.ToDouble(row.Cells(7).Value)
                        CDes = Convert.ToDouble(row.Cells(6).Value)
                        Porde = Convert.ToDouble(row.Cells(5).Value)
                        Scdes -= CDes
                        ' Example: subtotal 10000, discount 0 and rate 13 give tax 10000 × 13 /
                        ' 100 = 1300.
                        Neto = Double.Parse(Scdes) * Double.Parse(Porde) / 100
                        Tax += Neto
                    End If
                End If

                ' RECUPERO LOS DESCUENTOS
                Descu += Convert.ToDouble(row.Cells(6).Value)
            Next
            ' TERMINA DE RECORRER LOS DETALLES DE LA FACTURA
            import = Double.Parse(Exe) + Double.Parse(Gra)

            ' ASIGNAR A VARIABLES GLOBALES
            txtImpuesto = CDbl(Tax.ToString("###,##0.00"))
            ' Each total is formatted to two decimals and converted back, so the stored values
            ' carry at most two decimal places.
            txtSubTotal = CDbl(import.ToString("###,##0.00"))
            txtDescuento = CDbl(Descu.ToString("###,##0.00"))
            txtExento = CDbl(Exe.ToString("###,##0.00"))
            txtGravado = CDbl(Gra.ToString("###,##0.00"))

            ' CALCULO EL TOTAL DE LA FACTURA
            Disc = import - Descu
            ' Total = exento + gravado − discounts + tax. A taxed row of 10000 with 1300 tax, plus
            ' an exempt row of 5000, gives 16300.
            Disc += Tax
            txtTotal = CDbl(Disc.ToString("###,##0.00"))

            ' MUESTRA EL TOTAL DE ABAJO EN EL PANEL DE TOTAL
            lblDispley.Text = Disc.ToString("###,##0.00")
        Catch ex As Exception
            MessageBox.Show("Error al Sumar Totales  :" + ex.ToString, "Atención", MessageBoxButtons.OK)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the document header from the screen and the shared client, terminal and cashier
    ''' objects, then saves everything. Any failure is only shown in a message box, so callers get
    ''' no other signal.
    ''' </summary>
    Public Sub GuardarFactura()
        VariablesClases.Factura = New clsFactura
        VariablesClases.Kardex = New clsKardex

        ' RECUPERAR INFORMACION DE LA FACTURA Y DETALLE PARA GUARDAR EN BASE DE DATOS
        VariablesClases.Factura.Consecutivo = ""

        ' Value "2" sets no Signo. A value outside 1 to 4 leaves TipoDocumento unset, and
        ' SetTablaYDetalles then selects no tables.
        Select Case cmbDocumento.SelectedValue.ToString()
            Case "1"
                VariablesClases.Factura.Signo = "-"
                VariablesClases.Factura.TipoDocumento = "01"
            Case "2"
                VariablesClases.Factura.TipoDocumento = "02"
            Case "3"
                VariablesClases.Factura.Signo = "+"
                VariablesClases.Factura.TipoDocumento = "03"
            Case "4"
                VariablesClases.Factura.Signo = "-"
                VariablesClases.Factura.TipoDocumento = "04"
        End Select

        VariablesClases.Factura.CodigoMoneda = Me.cmbMoneda.Text
        ' FormatPago left-pads the payment code to two digits, so "1" becomes "01".
        VariablesClases.Factura.CodigoPago = FormatPago(Me.cmbPago.SelectedValue.ToString())
        VariablesClases.Factura.SubTotal = txtSubTotal
        VariablesClases.Factura.TotalDescuento = txtDescuento
        VariablesClases.Factura.TotalExento = txtExento
        VariablesClases.Factura.TotalGravado = txtGravado
        VariablesClases.Factura.TotalImpuesto = txtImpuesto
        VariablesClases.Factura.TotalFactura = txtTotal
        VariablesClases.Factura.IdCaja = VariablesClases.Terminal.Id
        VariablesClases.Factura.IdCajero = VariablesClases.Cajero.Id
        VariablesClases.Factura.IdCliente = VariablesClases.Cliente.Id
        VariablesClases.Factura.MedioPago = Me.cmbPago.Text
        VariablesClases.Factura.Condicion = VariablesClases.Cliente.Condicion
        VariablesClases.Factura.Plazo = VariablesClases.Cliente.Plazo
        VariablesClases.Factura.ImpuestoServicio = 0
        VariablesClases.Factura.ActividadEmisor = lblActividadEmisor.Text
        VariablesClases.Factura.ActividadReceptor = lblActividadReceptor.Text
        ' A document is "Pendiente" only for a "Crédito" client when Variables.Reenviado is False,
        ' and only then is GuardarAbonoFactura run.
        VariablesClases.Factura.Estado = If(VariablesClases.Cliente.Condicion = "Crédito" AndAlso Variables.Reenviado = False, "Pendiente", "Cancelado")

        If String.IsNullOrEmpty(Me.lblClaveReferencia.Text) Then
            ' Si el Label está vacío, asigna valores vacíos
            VariablesClases.Factura.CodigoReferencia = ""
            VariablesClases.Factura.ClaveReferencia = ""
        Else
            ' The reference code is padded to two digits, so "4" becomes "04", and a code of "13"
            ' is stored as "99".
            Dim codigoReferencia As String = Me.cmbReferencia.SelectedValue.ToString().Trim().PadLeft(2, "0"c)
            If codigoReferencia = "13" Then
                codigoReferencia = "99"
            End If
            VariablesClases.Factura.CodigoReferencia = codigoReferencia
            VariablesClases.Factura.ClaveReferencia = Me.lblClaveReferencia.Text.Trim()
        End If

        ' The three timestamps come from separate DateTime.Now calls. The K specifier appends the
        ' local UTC offset, such as "-06:00".
        VariablesClases.Factura.FechaXML = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ssK")
        VariablesClases.Factura.Fecha = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        VariablesClases.Factura.Hora = DateTime.Now.ToString("HH:mm:ss")

        ' This must run before the save steps because GuardarFacturaPrincipal builds its INSERT
        ' from Variables.TablaFactura.
        SetTablaYDetalles(VariablesClases.Factura.TipoDocumento)

        Try
            ' The rows below are written in one transaction: an exception that reaches the Catch
            ' rolls back those already written.
            Using Transaccion As New Transactions.TransactionScope()
            ' GuardarFacturaPrincipal stores the new row's id in Factura.Consecutivo before the
            ' following steps run.
            GuardarFacturaPrincipal()
            CrearJson()
            Funciones.VerificarConsecutivo()
            GuardarDetallesFactura()


            ' Crear clave y numeración consecutiva
            Variables.Clave = ""
            ' Clave and NumeroConsecutivo are cleared so that CrearClaveNumeroCosecutivo starts
            ' from empty values.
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


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed even after a rollback or an error.
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Function FormatPago(ByVal codigo As String) As String
        Return codigo.PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Maps the document type to its header table, its detail table, the detail's foreign-key
    ''' column and the kardex labels. Type "02" sets no Kardex.IdTransaccion, so it keeps the value
    ''' of the clsKardex created in GuardarFactura.
    ''' </summary>
    Private Sub SetTablaYDetalles(ByVal tipoDocumento As String)

        Select Case tipoDocumento
            Case "01"
                Variables.TablaFactura = "Factura"
                Variables.TablaDetalle = "FacturaDetalle"
                Variables.IdDetalle = "IdFactura"
                VariablesClases.Kardex.TipoDoc = "Factura"
                VariablesClases.Kardex.IdTransaccion = 2
            Case "02"
                Variables.TablaFactura = "NotaDebito"
                Variables.TablaDetalle = "NotaDebitoDetalle"
                Variables.IdDetalle = "IdNotaDebito"
                VariablesClases.Kardex.TipoDoc = "Nota-Debito"
            Case "03"
                Variables.TablaFactura = "NotaCredito"
                Variables.TablaDetalle = "NotaCreditoDetalle"
                Variables.IdDetalle = "IdNotaCredito"
                VariablesClases.Kardex.TipoDoc = "Nota-Credito"
                VariablesClases.Kardex.IdTransaccion = 1
            Case "04"
                Variables.TablaFactura = "Tiquete"
                Variables.TablaDetalle = "TiqueteDetalle"
                Variables.IdDetalle = "IdTiquete"
                VariablesClases.Kardex.TipoDoc = "Tiquete"
                VariablesClases.Kardex.IdTransaccion = 2
        End Select

    End Sub

    ''' <summary>
    ''' Inserts the header row. The table name is concatenated from Variables.TablaFactura, while
    ''' every value goes in as a parameter.
    ''' </summary>
    Private Sub GuardarFacturaPrincipal()

        ConexionDB.Conectar()

        Dim SqlInsertFactura As New MySqlCommand("INSERT INTO " & Variables.TablaFactura & " " &
                                                "(IdCliente, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, CodigoMoneda, CodigoPago, Plazo, ImpServ, ActividadEmisor, ActividadReceptor) " &
                                                "VALUES (@IdCliente, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, @IdCaja, @IdCajero, @SubTotal, @DescTotal, @Exento, @Gravado, @ImpVenta, @Total, @CodigoReferencia, @ClaveReferencia, @CodigoMoneda, @CodigoPago, @Plazo, @ImpServ, @ActividadEmisor, @ActividadReceptor)",
                                                ConexionDB.Conexion)

        SqlInsertFactura.Parameters.AddWithValue("@IdCliente", VariablesClases.Factura.IdCliente)
        SqlInsertFactura.Parameters.AddWithValue("@MedioPago", VariablesClases.Factura.MedioPago)
        SqlInsertFactura.Parameters.AddWithValue("@Fecha", VariablesClases.Factura.Fecha)
        SqlInsertFactura.Parameters.AddWithValue("@Hora", VariablesClases.Factura.Hora)
        SqlInsertFactura.Parameters.AddWithValue("@Condicion", VariablesClases.Factura.Condicion)
        SqlInsertFactura.Parameters.AddWithValue("@Estado", VariablesClases.Factura.Estado)
        SqlInsertFactura.Parameters.AddWithValue("@IdCaja", VariablesClases.Factura.IdCaja)
        SqlInsertFactura.Parameters.AddWithValue("@IdCajero", VariablesClases.Factura.IdCajero)
        SqlInsertFactura.Parameters.AddWithValue("@SubTotal", VariablesClases.Factura.SubTotal)
        SqlInsertFactura.Parameters.AddWithValue("@DescTotal", VariablesClases.Factura.TotalDescuento)
        SqlInsertFactura.Parameters.AddWithValue("@Exento", VariablesClases.Factura.TotalExento)
        SqlInsertFactura.Parameters.AddWithValue("@Gravado", VariablesClases.Factura.TotalGravado)
        SqlInsertFactura.Parameters.AddWithValue("@ImpVenta", VariablesClases.Factura.TotalImpuesto)
        SqlInsertFactura.Parameters.AddWithValue("@Total", VariablesClases.Factura.TotalFactura)
        SqlInsertFactura.Parameters.AddWithValue("@CodigoReferencia", VariablesClases.Factura.CodigoReferencia)
        SqlInsertFactura.Parameters.AddWithValue("@ClaveReferencia", VariablesClases.Factura.ClaveReferencia)
        SqlInsertFactura.Parameters.AddWithValue("@CodigoMoneda", VariablesClases.Factura.CodigoMoneda)
        SqlInsertFactura.Parameters.AddWithValue("@CodigoPago", VariablesClases.Factura.CodigoPago)
        SqlInsertFactura.Parameters.AddWithValue("@Plazo", VariablesClases.Factura.Plazo)
        SqlInsertFactura.Parameters.AddWithValue("@ImpServ", VariablesClases.Factura.ImpuestoServicio)
        SqlInsertFactura.Parameters.AddWithValue("@ActividadEmisor", VariablesClases.Factura.ActividadEmisor)
        SqlInsertFactura.Parameters.AddWithValue("@ActividadReceptor", VariablesClases.Factura.ActividadReceptor)
        SqlInsertFactura.ExecuteNonQuery()

        ' RECUPERO EL ID DE LA FACTURA PARA GUARDAR DETALLES
        Dim LastInsertCmd As New MySqlCommand("SELECT LAST_INSERT_ID()", ConexionDB.Conexion)
        ' LAST_INSERT_ID is tracked per connection, so it must be read on this connection before
        ' it is closed. An id such as 1523 is stored as "1523", and a value above Integer.MaxValue
        ' would make CInt throw.
        VariablesClases.Factura.Consecutivo = CStr(CInt(LastInsertCmd.ExecuteScalar()))

        ' Closing here means each later save step opens its own connection.
        ConexionDB.Desconectar()
    End Sub

End Class
