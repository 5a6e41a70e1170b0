' Windows Forms screen for creating, editing and deleting product records, with price calculation,
' tax-code checking, a photo picker and a numeric code-sequence check. Data moves between the text
' boxes and the shared Producto object, and from there to the Productos table through the agregar,
' actualizar and Eliminar helpers, each called between Conectar and Desconectar. Several handlers
' work through shared variables declared elsewhere, mainly Respuesta, PasaCodigo, NombreForm,
' TablaFactura and IdDetalle, so each must be set just before the call that reads it. Lookup
' buttons open other forms as MDI children of Form1 or as modal dialogs. Pressing Enter in a field
' moves focus along a fixed chain, and the cost, margin, rate and price fields also recalculate
' prices on the way.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class frmRegistroProductos
    ''' <summary>
    ''' Win32 declarations used only by the Load handler to take Close out of the window's system
    ''' menu; window and menu handles are passed as Integer here.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Full path of the photo the user picked; CopiarFoto reads it as the copy source, so it must
    ''' be set before that call.
    ''' </summary>
    Private rutaFoto As String
    ''' <summary>
    ''' Name part of rutaFoto, also stored in txtFoto and the Foto column; an empty value after the
    ''' dialog means nothing was picked and no copy is made.
    ''' </summary>
    Private fileName As String
    ''' <summary>
    ''' Photo folder, rebuilt from FolderSalida plus Fotos\ each time it is used, so it carries no
    ''' value over from one call to the next.
    ''' </summary>
    Private FolderDestino As String

    ''' <summary>
    ''' Changes the system menu, fills both combo boxes and then sets stock editing by user type.
    ''' Only a user whose Tipo is 1 can type into txtExistencia; for any other value the stock field
    ''' is read-only, though its displayed text is still saved.
    ''' </summary>
    Private Sub frmRegistroProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim rc As Integer
        ' Passing 0 as bRevert asks for this window's own copy of the system menu, which can be
        ' changed without affecting other windows.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        rc = RemoveMenu(hMenu, &HF060, 0)
        CargarImpuestos()
        CargarUnidadmedida()
        If Usuario.Tipo = 1 Then
            txtExistencia.ReadOnly = False
        Else
            txtExistencia.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Fills cmbUnid from the unidadmedida table ordered by Id and selects the first entry. Setting
    ''' SelectedIndex to 0 needs at least one row in that table, since WinForms rejects an index on
    ''' an empty combo box.
    ''' </summary>
    Private Sub CargarUnidadmedida()
        Conectar()
        CargarCombo("unidadmedida", "Id,Nombre", "order by Id", cmbUnid)
        cmbUnid.SelectedIndex = 0
        Desconectar()
    End Sub
    ''' <summary>
    ''' Fills cmbImpuestos ordered by Id and copies the selected entry's displayed text into
    ''' txtTarifa, so the rate field starts in step with the combo. When no rows come back, no index
    ''' is selected and the rate field is left empty.
    ''' </summary>
    Private Sub CargarImpuestos()
        Conectar()
        CargarCombo("impuestos", "Id,Tarifa", "order by Id", cmbImpuestos)
        If cmbImpuestos.Items.Count > 0 Then
            cmbImpuestos.SelectedIndex = 0
            txtTarifa.Text = cmbImpuestos.Text
        Else
            txtTarifa.Clear()
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' The shared NombreForm is set before the list opens. frmListaProveedores is the default
    ''' instance, so repeated clicks bring back the same form instead of opening new copies.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        NombreForm = "Productos"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub
    ''' <summary>
    ''' Public by default, so code outside this class can call it. It copies every field of the
    ''' shared Producto, as CargarDatosProducto leaves it, into the controls with numbers shown to
    ''' two decimals; unlike txtCodigo_KeyPress it does not test Respuesta first.
    ''' </summary>
    Sub CargarProducto()
        CargarDatosProducto()
        txtCodigo.Text = Producto.Codigo
        txtDetalle.Text = Producto.Detalle
        txtCabys.Text = Producto.Cabys
        txtCosto.Text = Producto.Costo.ToString("0.00")
        txtUtilidad1.Text = Producto.Utilidad1.ToString("0.00")
        txtUtilidad2.Text = Producto.Utilidad2.ToString("0.00")
        txtUtilidad3.Text = Producto.Utilidad3.ToString("0.00")
        txtTarifa.Text = Producto.Tarifa
        txtPrecio1.Text = Producto.Precio1.ToString("0.00")
        txtPrecio2.Text = Producto.Precio2.ToString("0.00")
        txtPrecio3.Text = Producto.Precio3.ToString("0.00")
        txtPVP.Text = Producto.Pvp.ToString("0.00")
        txtIdCategoria.Text = Producto.IdCategoria
        txtCodigoTarifa.Text = Producto.CodigoTarifa
        txtCodigoImpuesto.Text = Producto.CodigoImpuesto
        txtCodigoPs.Text = Producto.CodigoPs
        txtIdProveedor.Text = Producto.IdProveedor
        txtExistencia.Text = Producto.Existencia.ToString("0.00")
        txtMinimo.Text = Producto.Minimo.ToString("0.00")
        txtMaximo.Text = Producto.Maximo.ToString("0.00")
        txtDescuento.Text = Producto.Descuento.ToString("0.00")
        cmbUnid.Text = Producto.UnidadMedida
        ' The save handlers write these flags as 1 or 0; here they return through an implicit
        ' conversion to Boolean, where any nonzero value checks the box.
        chkVender.Checked = Producto.Factsinexistencia
        chkActivo.Checked = Producto.Estado
        txtFoto.Text = Producto.Foto
        txtRegistroMedicamento.Text = Producto.RegistroMedicamento
        txtFormaFarmaceutica.Text = Producto.FormaFarmaceutica
        ' The photo path is FolderSalida, then Fotos\, then the stored file name, joined with no
        ' separator added, so a name of a.jpg is looked up as FolderSalida & "Fotos\a.jpg".
        FolderDestino = FolderSalida
        FolderDestino += "Fotos\"
        ' The previous bitmap is disposed before being replaced, releasing the file Image.FromFile
        ' keeps open; when the photo file does not exist the picture box is cleared.
        If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose()
        If File.Exists(FolderDestino & txtFoto.Text) Then
            Dim bmp = Image.FromFile(FolderDestino & txtFoto.Text)
            PicFoto.Image = bmp
        Else
            PicFoto.Image = Nothing
        End If
        txtCodigo.Focus()
    End Sub
    ''' <summary>
    ''' Copies only the supplier Id from the shared Proveedor, as CargarDatosProveedor leaves it,
    ''' and puts focus on that field.
    ''' </summary>
    Sub CargarProveedor()
        CargarDatosProveedor()
        txtIdProveedor.Text = Proveedor.Id
        txtIdProveedor.Focus()
    End Sub
    ''' <summary>
    ''' Same pattern for categories: only Categoria.Id is copied after CargarDatosCategoria.
    ''' </summary>
    Sub CargarCategoria()
        CargarDatosCategoria()
        txtIdCategoria.Text = Categoria.Id
        txtIdCategoria.Focus()
    End Sub
    ''' <summary>
    ''' Same pattern as the supplier search: NombreForm is set, then the product list opens as an
    ''' MDI child of Form1.
    ''' </summary>
    Private Sub btnBuscarArticulo_Click(sender As Object, e As EventArgs) Handles btnBuscarArticulo.Click
        NombreForm = "Productos"
        frmListaProductos.MdiParent = Form1
        frmListaProductos.Show()
    End Sub
    ''' <summary>
    ''' Resets the form: text fields empty, numeric fields "0.00", both check boxes on, photo
    ''' cleared. Setting SelectedIndex on cmbUnid and cmbImpuestos needs both combos to hold items.
    ''' That selection made in code does not raise SelectionChangeCommitted, so txtTarifa is not
    ''' copied from the combo and ends as "0" from the last line, replacing the empty value set
    ''' earlier.
    ''' </summary>
    Private Sub LimpiarTextos()
        txtCodigo.Text = ""
        txtDetalle.Text = ""
        txtCabys.Text = ""
        txtCosto.Text = "0.00"
        txtUtilidad1.Text = "0.00"
        txtUtilidad2.Text = "0.00"
        txtUtilidad3.Text = "0.00"
        txtTarifa.Text = ""
        txtPrecio1.Text = "0.00"
        txtPrecio2.Text = "0.00"
        txtPrecio3.Text = "0.00"
        txtPVP.Text = "0.00"
        txtIdCategoria.Text = ""
        txtCodigoTarifa.Text = ""
        txtCodigoImpuesto.Text = ""
        txtCodigoPs.Text = ""
        txtIdProveedor.Text = ""
        txtExistencia.Text = "0.00"
        txtMinimo.Text = "0.00"
        txtMaximo.Text = "0.00"
        txtDescuento.Text = "0.00"
        cmbUnid.Text = ""
        chkVender.Checked = True
        chkActivo.Checked = True
        txtFoto.Text = ""
        txtRegistroMedicamento.Text = ""
        txtFormaFarmaceutica.Text = ""
        cmbUnid.SelectedIndex = 0
        cmbImpuestos.SelectedIndex = 0
        If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose()
        PicFoto.Image = Nothing
        txtTarifa.Text = "0"
    End Sub
    ''' <summary>
    ''' Starts a new entry: clears the form and turns off New, Delete and Edit, which stay off until
    ''' a successful save, update or delete turns them back on.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        txtCodigo.Focus()
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub
    ''' <summary>
    ''' Opens the category list after setting NombreForm, like the other searches.
    ''' </summary>
    Private Sub btnBuscarCategoria_Click(sender As Object, e As EventArgs) Handles btnBuscarCategoria.Click
        NombreForm = "Productos"
        frmListaCategorias.MdiParent = Form1
        frmListaCategorias.Show()
    End Sub
    ''' <summary>
    ''' Only a choice made by the user raises this event, so the rate is copied here and not when
    ''' code changes the selection.
    ''' </summary>
    Private Sub cmbImpuestos_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbImpuestos.SelectionChangeCommitted
        txtTarifa.Text = cmbImpuestos.Text
        txtTarifa.Focus()
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: optional tax-code check, price recalculation, required text
    ''' fields, then numeric fields. CalcularPrecioVenta only shows a message on bad input and does
    ''' not stop the save. When its inputs are numeric it rewrites the price boxes, so the prices
    ''' saved are the ones derived from cost, margins and rate, not values typed by hand.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Respuesta = True
        If chkVerificar.Checked Then
            VerificarImpuestos()
        End If
        CalcularPrecioVenta()
        ' txtCodigo_KeyPress reads the same Respuesta flag after CargarDatosProducto. It is set
        ' to True at the start of this handler, so with chkVerificar unchecked this test passes.
        If Respuesta = False Then
            MessageBox.Show("Tarifa no coresponde al impuesto...")
            Exit Sub
        End If
        ' Required text fields are the code, the Cabys code, the description and the supplier Id.
        If (txtCodigo.Text = "") Or (txtCabys.Text = "") Or (txtDetalle.Text = "") Or (txtIdProveedor.Text = "") Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If
        ' The fields checked here are cost, first margin, first price, PVP, stock and minimum; the
        ' numeric properties below take their text through implicit conversion.
        If (IsNumeric(txtCosto.Text) = False) Or (IsNumeric(txtUtilidad1.Text) = False) Or (IsNumeric(txtPrecio1.Text) = False) Or (IsNumeric(txtPVP.Text) = False) Or (IsNumeric(txtExistencia.Text) = False) Or (IsNumeric(txtMinimo.Text) = False) Then
            MessageBox.Show("Existen campos numericos erroneos....")
            Exit Sub
        End If
        If txtCodigo.TextLength > 0 Then
            ' A new clsProducto replaces the shared Producto, which CalcularPrecioVenta had just
            ' filled with price values only; every column is then copied from the form.
            Producto = New clsProducto
            Producto.Codigo = txtCodigo.Text
            Producto.Detalle = txtDetalle.Text
            Producto.Cabys = txtCabys.Text
            Producto.Costo = txtCosto.Text
            Producto.Utilidad1 = txtUtilidad1.Text
            Producto.Utilidad2 = txtUtilidad2.Text
            Producto.Utilidad3 = txtUtilidad3.Text
            Producto.Tarifa = txtTarifa.Text
            Producto.Precio1 = txtPrecio1.Text
            Producto.Precio2 = txtPrecio2.Text
            Producto.Precio3 = txtPrecio3.Text
            Producto.Pvp = txtPVP.Text
            Producto.IdCategoria = txtIdCategoria.Text
            Producto.CodigoTarifa = txtCodigoTarifa.Text
            Producto.CodigoImpuesto = txtCodigoImpuesto.Text
            Producto.CodigoPs = txtCodigoPs.Text
            Producto.IdProveedor = txtIdProveedor.Text
            Producto.Existencia = txtExistencia.Text
            Producto.Minimo = txtMinimo.Text
            Producto.Maximo = txtMaximo.Text
            Producto.Descuento = txtDescuento.Text
            Producto.UnidadMedida = cmbUnid.Text
            Producto.RegistroMedicamento = txtRegistroMedicamento.Text
            Producto.FormaFarmaceutica = txtFormaFarmaceutica.Text
            ' Check boxes become 1 or 0 for the Factsinexistencia and Estado columns.
            If chkVender.Checked Then
                Producto.Factsinexistencia = 1
            Else
                Producto.Factsinexistencia = 0
            End If
            If chkActivo.Checked Then
                Producto.Estado = 1
            Else
                Producto.Estado = 0
            End If
            Producto.Peso = txtPeso.Text
            Producto.Foto = txtFoto.Text
            Conectar()
            ' Columns and values are matched by position, so a new column has to go in the same
            ' place in both the name list and the value array.
            agregar("Productos", "Codigo,Detalle,Cabys,Costo,Utilidad1,Utilidad2,Utilidad3,Tarifa,Precio1,Precio2,Precio3,Pvp,Existencia,Minimo,Maximo,Descuento,Factsinexistencia,Estado,UnidadMedida,CodigoTarifa,CodigoImpuesto,CodigoPs,IdProveedor,IdCategoria,Peso,Foto,RegistroMedicamento,FormaFarmaceutica", {Producto.Codigo, Producto.Detalle, Producto.Cabys, Producto.Costo, Producto.Utilidad1, Producto.Utilidad2, Producto.Utilidad3, Producto.Tarifa, Producto.Precio1, Producto.Precio2, Producto.Precio3, Producto.Pvp, Producto.Existencia, Producto.Minimo, Producto.Maximo, Producto.Descuento, Producto.Factsinexistencia, Producto.Estado, Producto.UnidadMedida, Producto.CodigoTarifa, Producto.CodigoImpuesto, Producto.CodigoPs, Producto.IdProveedor, Producto.IdCategoria, Producto.Peso, Producto.Foto, Producto.RegistroMedicamento, Producto.FormaFarmaceutica})
            Desconectar()
            MessageBox.Show("Datos guardados con exito....")
            ' After a save the form is cleared and the New, Delete and Edit buttons are turned
            ' back on.
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Same checks and field copying as btnGuardar_Click, but the existing row is updated by Codigo
    ''' instead of a new one being inserted.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        Respuesta = True
        If chkVerificar.Checked Then
            VerificarImpuestos()
        End If
        CalcularPrecioVenta()
        ' Same shared flag as in btnGuardar_Click, set to True at the start of this handler, so
        ' with chkVerificar unchecked this test passes.
        If Respuesta = False Then
            MessageBox.Show("Tarifa no coresponde al impuesto...")
            Exit Sub
        End If
        If (txtCodigo.Text = "") Or (txtCabys.Text = "") Or (txtDetalle.Text = "") Or (txtIdProveedor.Text = "") Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If
        If (IsNumeric(txtCosto.Text) = False) Or (IsNumeric(txtUtilidad1.Text) = False) Or (IsNumeric(txtPrecio1.Text) = False) Or (IsNumeric(txtPVP.Text) = False) Or (IsNumeric(txtExistencia.Text) = False) Or (IsNumeric(txtMinimo.Text) = False) Then
            MessageBox.Show("Existen campos numericos erroneos....")
            Exit Sub
        End If
        If txtCodigo.TextLength > 0 Then
            Producto = New clsProducto
            Producto.Codigo = txtCodigo.Text
            Producto.Detalle = txtDetalle.Text
            Producto.Cabys = txtCabys.Text
            Producto.Costo = txtCosto.Text
            Producto.Utilidad1 = txtUtilidad1.Text
            Producto.Utilidad2 = txtUtilidad2.Text
            Producto.Utilidad3 = txtUtilidad3.Text
            Producto.Tarifa = txtTarifa.Text
            Producto.Precio1 = txtPrecio1.Text
            Producto.Precio2 = txtPrecio2.Text
            Producto.Precio3 = txtPrecio3.Text
            Producto.Pvp = txtPVP.Text
            Producto.IdCategoria = txtIdCategoria.Text
            Producto.CodigoTarifa = txtCodigoTarifa.Text
            Producto.CodigoImpuesto = txtCodigoImpuesto.Text
            Producto.CodigoPs = txtCodigoPs.Text
            Producto.IdProveedor = txtIdProveedor.Text
            Producto.Existencia = txtExistencia.Text
            Producto.Minimo = txtMinimo.Text
            Producto.Maximo = txtMaximo.Text
            Producto.Descuento = txtDescuento.Text
            Producto.UnidadMedida = cmbUnid.Text
            Producto.RegistroMedicamento = txtRegistroMedicamento.Text
            Producto.FormaFarmaceutica = txtFormaFarmaceutica.Text
            If chkVender.Checked Then
                Producto.Factsinexistencia = 1
            Else
                Producto.Factsinexistencia = 0
            End If
            If chkActivo.Checked Then
                Producto.Estado = 1
            Else
                Producto.Estado = 0
            End If
            Producto.Peso = txtPeso.Text
            Producto.Foto = txtFoto.Text
            Conectar()
            ' The value array holds the 28 column values followed by Producto.Codigo again, a 29th
            ' entry that matches the single ? in the where clause.
            actualizar("Productos", "Codigo,Detalle,Cabys,Costo,Utilidad1,Utilidad2,Utilidad3,Tarifa,Precio1,Precio2,Precio3,Pvp,Existencia,Minimo,Maximo,Descuento,Factsinexistencia,Estado,UnidadMedida,CodigoTarifa,CodigoImpuesto,CodigoPs,IdProveedor,IdCategoria,Peso,Foto,RegistroMedicamento,FormaFarmaceutica", "where Codigo = ?", {Producto.Codigo, Producto.Detalle, Producto.Cabys, Producto.Costo, Producto.Utilidad1, Producto.Utilidad2, Producto.Utilidad3, Producto.Tarifa, Producto.Precio1, Producto.Precio2, Producto.Precio3, Producto.Pvp, Producto.Existencia, Producto.Minimo, Producto.Maximo, Producto.Descuento, Producto.Factsinexistencia, Producto.Estado, Producto.UnidadMedida, Producto.CodigoTarifa, Producto.CodigoImpuesto, Producto.CodigoPs, Producto.IdProveedor, Producto.IdCategoria, Producto.Peso, Producto.Foto, Producto.RegistroMedicamento, Producto.FormaFarmaceutica, Producto.Codigo})
            Desconectar()
            MessageBox.Show("Datos guardados con exito....")
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Deletion is refused when the code appears in any of nine detail tables, checked in a fixed
    ''' order and stopping at the first match. IdRegistrado takes only the code, so the shared
    ''' TablaFactura is changed before each call while IdDetalle stays "IdProducto" for all nine.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        'Eliminando el producto, verificamos si está registrado en compras, cotizacion, ing, sal, fact, tiq, nc, nd,est
        TablaFactura = "CompraDetalle"
        IdDetalle = "IdProducto"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "CotizacionDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "IngresoDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "SalidaDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "TiqueteDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "FacturaDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "NotaCreditoDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "NotaDebitoDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        TablaFactura = "EstimadoDetalle"
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If
        ' The row is deleted by Codigo only after all nine detail-table checks pass; the form is
        ' then cleared and the buttons turned back on.
        If txtCodigo.TextLength > 0 Then
            Conectar()
            Eliminar("Productos", "where Codigo = ?", {txtCodigo.Text})
            Desconectar()
            MessageBox.Show("Datos guardados con exito....")
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub
    ''' <summary>
    ''' Derives three sale prices from cost and margin percentages, and the final price from the
    ''' first price plus the tax rate. Example: cost 1000, margin 25 and rate 13 give Precio1 = 1000
    ''' + 1000*25/100 = 1250 and Pvp = 1250 + 1250*13/100 = 1412.5, shown as "1412.50". Precio2 and
    ''' Precio3 use their own margins and never feed Pvp.
    ''' </summary>
    Private Sub CalcularPrecioVenta()
        If IsNumeric(txtCosto.Text) And IsNumeric(txtUtilidad1.Text) And IsNumeric(txtUtilidad2.Text) And IsNumeric(txtUtilidad3.Text) And IsNumeric(txtTarifa.Text) Then
            ' Replaces the shared Producto with a new object holding only these values, so a
            ' product loaded into Producto earlier is dropped.
            Producto = New clsProducto
            Producto.Costo = Convert.ToDouble(txtCosto.Text)
            Producto.Utilidad1 = Convert.ToDouble(txtUtilidad1.Text)
            Producto.Utilidad2 = Convert.ToDouble(txtUtilidad2.Text)
            Producto.Utilidad3 = Convert.ToDouble(txtUtilidad3.Text)
            Producto.Tarifa = Convert.ToDouble(txtTarifa.Text)

            Producto.Precio1 = Producto.Costo + Producto.Costo * Producto.Utilidad1 / 100
            Producto.Precio2 = Producto.Costo + Producto.Costo * Producto.Utilidad2 / 100
            Producto.Precio3 = Producto.Costo + Producto.Costo * Producto.Utilidad3 / 100
            Producto.Pvp = Producto.Precio1 + Producto.Precio1 * Producto.Tarifa / 100

            ' The inputs are written back with two decimals; txtTarifa is the exception and keeps
            ' its text as typed.
            txtCosto.Text = Producto.Costo.ToString("0.00")
            txtUtilidad1.Text = Producto.Utilidad1.ToString("0.00")
            txtUtilidad2.Text = Producto.Utilidad2.ToString("0.00")
            txtUtilidad3.Text = Producto.Utilidad3.ToString("0.00")

            txtPrecio1.Text = Producto.Precio1.ToString("0.00")
            txtPrecio2.Text = Producto.Precio2.ToString("0.00")
            txtPrecio3.Text = Producto.Precio3.ToString("0.00")
            txtPVP.Text = Producto.Pvp.ToString("0.00")
        Else
            MessageBox.Show("Por favor, ingrese valores numéricos válidos en todos los campos.")
        End If
    End Sub
    ''' <summary>
    ''' Sets the shared Respuesta to whether txtCodigoTarifa matches the rate in txtTarifa. The rate
    ''' is compared as a Double against exact values, so "13" and "13.00" both reach the 13 case and
    ''' need code "08", while 2.5 or any other unlisted rate gives False. Only the 0 case accepts
    ''' two codes. A non-numeric rate sets False before the conversion below is reached.
    ''' </summary>
    Private Sub VerificarImpuestos()
        '  Busca la tarifa segun el tipo de impuesto
        Dim indice As Double
        If Not IsNumeric(txtTarifa.Text) Then
            Respuesta = False
            Exit Sub
        End If
        indice = txtTarifa.Text

        Select Case indice
            Case 0
                Respuesta = (txtCodigoTarifa.Text = "01") Or (txtCodigoTarifa.Text = "10")
            Case 0.5
                Respuesta = (txtCodigoTarifa.Text = "09")
            Case 1
                Respuesta = (txtCodigoTarifa.Text = "02")
            Case 2
                Respuesta = (txtCodigoTarifa.Text = "03")
            Case 4
                Respuesta = (txtCodigoTarifa.Text = "04")
            Case 13
                Respuesta = (txtCodigoTarifa.Text = "08")
            Case Else
                Respuesta = False

        End Select
    End Sub
    ''' <summary>
    ''' Enter on a non-empty code puts it in the shared PasaCodigo and calls CargarDatosProducto,
    ''' then branches on Respuesta: when True the product fills the form, otherwise focus moves to
    ''' txtDetalle. An empty code also moves on to txtDetalle.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Marking the key as handled keeps the TextBox from processing the Enter character
            ' itself.
            e.Handled = True
            If (txtCodigo.TextLength > 0) Then
                PasaCodigo = txtCodigo.Text
                CargarDatosProducto()
                If Respuesta = True Then
                    txtCodigo.Text = Producto.Codigo
                    txtDetalle.Text = Producto.Detalle
                    txtCabys.Text = Producto.Cabys
                    txtCosto.Text = Producto.Costo.ToString("0.00")
                    txtUtilidad1.Text = Producto.Utilidad1.ToString("0.00")
                    txtUtilidad2.Text = Producto.Utilidad2.ToString("0.00")
                    txtUtilidad3.Text = Producto.Utilidad3.ToString("0.00")
                    txtTarifa.Text = Producto.Tarifa
                    txtPrecio1.Text = Producto.Precio1.ToString("0.00")
                    txtPrecio2.Text = Producto.Precio2.ToString("0.00")
                    txtPrecio3.Text = Producto.Precio3.ToString("0.00")
                    txtPVP.Text = Producto.Pvp.ToString("0.00")
                    txtIdCategoria.Text = Producto.IdCategoria
                    txtCodigoTarifa.Text = Producto.CodigoTarifa
                    txtCodigoImpuesto.Text = Producto.CodigoImpuesto
                    txtCodigoPs.Text = Producto.CodigoPs
                    txtIdProveedor.Text = Producto.IdProveedor
                    txtExistencia.Text = Producto.Existencia.ToString("0.00")
                    txtMinimo.Text = Producto.Minimo.ToString("0.00")
                    txtMaximo.Text = Producto.Maximo.ToString("0.00")
                    txtDescuento.Text = Producto.Descuento.ToString("0.00")
                    cmbUnid.Text = Producto.UnidadMedida
                    chkVender.Checked = Producto.Factsinexistencia
                    chkActivo.Checked = Producto.Estado
                    txtFoto.Text = Producto.Foto
                    txtRegistroMedicamento.Text = Producto.RegistroMedicamento
                    txtFormaFarmaceutica.Text = Producto.FormaFarmaceutica
                    FolderDestino = FolderSalida
                    FolderDestino += "Fotos\"
                    If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose()
                    If File.Exists(FolderDestino & txtFoto.Text) Then
                        Dim bmp = Image.FromFile(FolderDestino & txtFoto.Text)
                        PicFoto.Image = bmp
                    Else
                        PicFoto.Image = Nothing
                    End If
                Else
                    txtDetalle.Focus()
                End If
            Else
                txtDetalle.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' From here on, each KeyPress handler moves focus one field along on Enter: Cabys, cost, three
    ''' margins, rate, three prices, PVP, category, rate code, tax code, Ps code, supplier, stock,
    ''' minimum, maximum, discount, unit, weight and photo name.
    ''' </summary>
    Private Sub txtDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalle.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtCabys.Focus()
        End If
    End Sub
    Private Sub txtCabys_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCabys.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtCosto.Focus()
        End If
    End Sub
    ''' <summary>
    ''' From cost through the third price, Enter also recalculates all prices after moving focus. If
    ''' the recalculation shows its message box, focus has already moved to the next field.
    ''' </summary>
    Private Sub txtCosto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCosto.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtUtilidad1.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtUtilidad1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUtilidad1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtUtilidad2.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtUtilidad2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUtilidad2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtUtilidad3.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtUtilidad3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUtilidad3.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtTarifa.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtTarifa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTarifa.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPrecio1.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    ''' <summary>
    ''' Recalculating here overwrites Precio1 with cost plus the first margin, so a figure typed
    ''' into this box is replaced, and PVP follows the recalculated Precio1.
    ''' </summary>
    Private Sub txtPrecio1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPrecio2.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtPrecio2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPrecio3.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    Private Sub txtPrecio3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio3.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPVP.Focus()
            CalcularPrecioVenta()
        End If
    End Sub
    ''' <summary>
    ''' Enter on PVP does not recalculate, so a PVP typed by hand stays until the next
    ''' recalculation.
    ''' </summary>
    Private Sub txtPVP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPVP.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtIdCategoria.Focus()
        End If
    End Sub
    Private Sub txtIdCategoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdCategoria.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtCodigoTarifa.Focus()
        End If
    End Sub
    Private Sub txtCodigoTarifa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoTarifa.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtCodigoImpuesto.Focus()
        End If
    End Sub
    Private Sub txtCodigoImpuesto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoImpuesto.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtCodigoPs.Focus()
        End If
    End Sub
    Private Sub txtCodigoPs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoPs.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtIdProveedor.Focus()
        End If
    End Sub
    Private Sub txtIdProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdProveedor.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtExistencia.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Stock can be typed in only when the Load handler left the field editable.
    ''' </summary>
    Private Sub txtExistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtExistencia.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtMinimo.Focus()
        End If
    End Sub
    Private Sub txtMinimo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinimo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtMaximo.Focus()
        End If
    End Sub
    Private Sub txtMaximo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaximo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtDescuento.Focus()
        End If
    End Sub
    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbUnid.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The unit combo is part of the same chain and passes focus on to the weight field.
    ''' </summary>
    Private Sub cmbUnid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbUnid.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPeso.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on weight moves to the photo name box.
    ''' </summary>
    Private Sub txtPeso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeso.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtFoto.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Picks a JPG, shows it and copies it into the photo folder. rutaFoto and fileName are cleared
    ''' first, so cancelling the dialog leaves fileName empty and skips the copy; the old preview is
    ''' disposed before the dialog opens, so after a cancel the picture box stays empty.
    ''' </summary>
    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        rutaFoto = ""
        fileName = ""
        If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose()
        PicFoto.Image = Nothing
        OpenFileDialog.Filter = "Text files (*.JPG)|*.JPG"
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rutaFoto = OpenFileDialog.FileName
            ' Only the name goes into txtFoto and the Foto column; the folder is rebuilt from
            ' FolderSalida whenever the photo is loaded.
            fileName = Path.GetFileName(rutaFoto)
            PicFoto.Image = Image.FromFile(rutaFoto)
            txtFoto.Text = fileName
        End If
        OpenFileDialog.Dispose()
        If fileName.Length > 0 Then
            CopiarFoto()
        End If
    End Sub
    ''' <summary>
    ''' Copies rutaFoto into FolderSalida &amp; "Fotos\" under the same name, overwriting any file
    ''' that already has that name. IOException and its subclasses, such as
    ''' DirectoryNotFoundException for a missing folder, are shown in a message box and the form
    ''' carries on.
    ''' </summary>
    Private Sub CopiarFoto()
        FolderDestino = FolderSalida
        FolderDestino += "Fotos\"
        Dim archivo As New FileInfo(rutaFoto)
        Dim destinationPath As String
        destinationPath = FolderDestino & fileName
        ' Copiar mediante un método de la clase FileInfo
        Try
            archivo.CopyTo(destinationPath, True)
        Catch e As IOException
            MessageBox.Show(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the supplier-codes form only for a code that exists in Productos. The lookup passes
    ''' the trimmed code as a parameter, so " 12 " is looked up as "12". On a database error the
    ''' message is shown and nothing opens; when no row matches, the user is told and nothing opens
    ''' either.
    ''' </summary>
    Private Sub btnCodigosProveedor_Click(sender As Object, e As EventArgs) Handles btnCodigosProveedor.Click
        If txtCodigo.Text = "" Then
            MessageBox.Show("Seleccione articulo...", "Aviso")
            Exit Sub
        End If

        ' Stays False unless the reader returns a row.
        Dim x As Boolean

        Dim Comando As MySqlCommand
        Dim Registros As MySqlDataReader

        ' When the query throws, the error is shown, the reader and connection are closed and
        ' the handler ends.
        Try
            Conectar()
            Comando = Conexion.CreateCommand
            Comando.CommandText = "SELECT Productos.Codigo FROM Productos WHERE Productos.Codigo=@codigo"
            Comando.Parameters.AddWithValue("@codigo", txtCodigo.Text.Trim)
            Registros = Comando.ExecuteReader
            If Registros.Read Then
                x = True
            Else
                x = False
            End If
            Desconectar()
            Comando = Nothing
            Registros = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            If Registros IsNot Nothing Then Registros.Close()
            Desconectar()
            Exit Sub
        Finally
            Comando = Nothing
            Registros = Nothing
        End Try

        If x = False Then
            MessageBox.Show("Producto no esta registrado...", "Aviso")
            Exit Sub
        End If

        ' PasaCodigo carries the trimmed code to frmCodigoProveedor, which is shown as an MDI
        ' child of Form1.
        If txtCodigo.Text <> "" Then
            PasaCodigo = txtCodigo.Text.Trim
            frmCodigoProveedor.MdiParent = Form1
            frmCodigoProveedor.Show()
        Else
            MessageBox.Show("No hay un producto seleccionado...")
        End If
    End Sub
    ''' <summary>
    ''' Show is called before the text boxes are filled, so on the first display the Load event of
    ''' frmRegistroPlus runs before these three values are written.
    ''' </summary>
    Private Sub btnPlus_Click(sender As Object, e As EventArgs) Handles btnPlus.Click
        If txtCodigo.Text <> "" Then
            PasaCodigo = txtCodigo.Text.Trim
            frmRegistroPlus.MdiParent = Form1
            frmRegistroPlus.Show()
            frmRegistroPlus.txtCodigo.Text = txtCodigo.Text
            frmRegistroPlus.txtDetalle.Text = txtDetalle.Text
            frmRegistroPlus.txtFoto.Text = txtFoto.Text
        Else
            MessageBox.Show("No hay un producto seleccionado...")
        End If
    End Sub

    ''' <summary>
    ''' Opens the Cabys list as an MDI child of Form1; unlike the other searches it does not set
    ''' NombreForm.
    ''' </summary>
    Private Sub btnBuscarCabys_Click(sender As Object, e As EventArgs) Handles btnBuscarCabys.Click
        frmListaCabys.MdiParent = Form1
        frmListaCabys.Show()
    End Sub

    ''' <summary>
    ''' PasaCodigo is cleared, then a new frmListaTarifas is shown as a modal dialog and this
    ''' handler waits until it closes; the two handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnCodigoTarifa_Click(sender As Object, e As EventArgs) Handles btnCodigoTarifa.Click
        PasaCodigo = ""
        Dim Forma As New frmListaTarifas()
        Forma.ShowDialog()
    End Sub
    Private Sub btnCodigoImpuesto_Click(sender As Object, e As EventArgs) Handles btnCodigoImpuesto.Click
        PasaCodigo = ""
        Dim Forma As New frmListaImpuestos()
        Forma.ShowDialog()
    End Sub

    Private Sub btnCodigoProducto_Click(sender As Object, e As EventArgs) Handles btnCodigoProducto.Click
        PasaCodigo = ""
        Dim Forma As New frmListaCodigoProducto()
        Forma.ShowDialog()
    End Sub
    ''' <summary>
    ''' Suggests the first gap in numeric product codes, or the next code after the largest. Codes
    ''' that do not parse as Integer, such as "A12", are skipped, and "0007" counts as 7. The user
    ''' then gives a digit count from 2 to 8 for a D format. Finally calls Desconectar on every
    ''' path, including each early Exit Sub and a failed Conectar.
    ''' </summary>
    Private Sub btnVerificarSecuencia_Click(sender As Object, e As EventArgs) Handles btnVerificarSecuencia.Click
        Try
            If Conectar() = False Then
                MessageBox.Show("No se pudo establecer la conexión a la base de datos.")
                Exit Sub
            End If

            ' Lista para almacenar los valores de "Codigo" obtenidos de la base de datos
            Dim listaCodigo As New List(Of Integer)

            ' Consulta SQL para obtener los valores de "Codigo" de la tabla "Productos"
            Dim sql As String = "SELECT codigo FROM productos ORDER BY codigo"

            ' Ejecutar la consulta
            Using comando As New MySqlCommand(sql, Conexion)
                ' The reader is closed by its Using block before the InputBox below, but the
                ' connection stays open while the user answers; only Finally closes it.
                Using reader As MySqlDataReader = comando.ExecuteReader()
                    ' Recorrer el resultado de la consulta y almacenar los valores numéricos de "Codigo" en la lista
                    While reader.Read()
                        ' Each code is read as text first, so both numeric and text column values
                        ' go through the same Integer.TryParse check.
                        Dim item As String = reader("codigo").ToString()
                        Dim textoCodigo As String = item
                        Dim valor As Integer = 0
                        If Integer.TryParse(textoCodigo, valor) Then
                            listaCodigo.Add(Convert.ToInt32(item))
                        End If
                    End While
                End Using
            End Using

            ' Obtener la cantidad de ceros a la izquierda
            Dim cantidadCeros As String = InputBox("Ingrese cantidad de ceros a la izquierda. Ingrese un número entre 2 y 8:", "Atención")
            Dim cadena As String = ""

            ' Validar que se haya ingresado un valor
            If String.IsNullOrEmpty(cantidadCeros) Then
                ' InputBox returns an empty string when the user cancels, so cancelling ends the
                ' handler here.
                MessageBox.Show("No se ingresó ningún valor.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub ' Terminar la ejecución del evento si no se ingresó ningún valor
            End If

            Dim cantidadCerosInt As Integer
            If Integer.TryParse(cantidadCeros, cantidadCerosInt) Then
                If cantidadCerosInt >= 2 AndAlso cantidadCerosInt <= 8 Then
                    ' cadena becomes a standard format string, for example "D5" for an input of 5.
                    cadena = "D" & cantidadCerosInt.ToString()
                Else
                    ' Mostrar mensaje de error si el número está fuera del rango permitido
                    MessageBox.Show("El número debe estar entre 2 y 8.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub ' Terminar la ejecución del evento si el número está fuera del rango permitido
                End If
            Else
                ' Mostrar mensaje de error si no se ingresó un número válido
                MessageBox.Show("¡Debe ingresar un número válido!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub ' Terminar la ejecución del evento si no se ingresó un número válido
            End If

            ' Verificar si hay algún hueco en la secuencia de valores de "Codigo"
            Dim valorFaltante As String = ""
            listaCodigo.Sort()
            ' Adjacent entries are compared, so the scan relies on listaCodigo being in ascending
            ' numeric order. The list is sorted just above, whatever order the query returned.
            ' Only the first number after each break is tried: for 5 followed by 9,
            ' only 6 is checked, and 7 and 8 are never looked at.
            For i As Integer = 1 To listaCodigo.Count - 1
                ' Example with codes 3, 4 and 7 and an input of 4: at 7 the previous value 4 gives
                ' candidate 5, looked up as "0005". If no row holds that exact text, "0005" is
                ' reported and the scan stops; if one does, the scan moves on to the next break.
                If listaCodigo(i) <> listaCodigo(i - 1) + 1 Then
                    Dim cedFaltante As Integer = listaCodigo(i - 1) + 1
                    Dim sqlVerificar As String = "SELECT COUNT(*) FROM productos WHERE codigo = @codigo"
                    Using comandoVerificar As New MySqlCommand(sqlVerificar, Conexion)
                        ' The D format sets the minimum total digits, not the count of zeros. With
                        ' an input of 4, cadena is "D4" and 3 becomes "0003". It never truncates, so
                        ' with "D4" 10000 stays "10000" and with "D8" it gives "00010000".
                        Dim valorFaltanteConCeros As String = cedFaltante.ToString(cadena)
                        comandoVerificar.Parameters.AddWithValue("@codigo", valorFaltanteConCeros)
                        ' COUNT(*) comes back from MySQL as a 64-bit value and is converted to
                        ' Integer here.
                        Dim resultado As Integer = Convert.ToInt32(comandoVerificar.ExecuteScalar())
                        If resultado = 0 Then
                            valorFaltante = valorFaltanteConCeros
                            Exit For ' Salir del bucle si se encontró un valor faltante en la secuencia
                        End If
                    End Using
                End If
            Next

            ' Mostrar mensaje si se encontró algún hueco en la secuencia
            If Not String.IsNullOrEmpty(valorFaltante) Then
                MessageBox.Show(String.Format("Se encontró un código faltante en la secuencia: {0}", valorFaltante))
            Else
                ' Obtener el último valor de "Codigo" obtenido de la base de datos y generar el próximo código
                Dim sequenceContinue As String = ""
                ' With no gap, the suggestion is the largest numeric code plus one, padded by
                ' cadena: codes up to 41 with an input of 4 give "0042". With no numeric codes at
                ' all it is the fixed "0000", whatever digit count was entered.
                If listaCodigo.Count > 0 Then
                    Dim ultimoNumero As Integer = listaCodigo.Max() + 1
                    sequenceContinue = ultimoNumero.ToString(cadena)
                Else
                    sequenceContinue = "0000"
                End If
                MessageBox.Show(String.Format("No se encontraron huecos en la secuencia. El próximo código sería: {0}", sequenceContinue))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            Desconectar()
        End Try
    End Sub

End Class
