' Imports a supplier's electronic invoice XML as a purchase. At load it resolves the file path,
' finds the supplier by the issuer's identification number, reads the namespace version and hands
' off to the 4.3 or 4.4 reader. Each reader maps every invoice line to a store product through the
' CodigoProveedor table, derives three sale prices from the line cost and the product's utility
' percentages, and fills a DataTable bound to dvgLista. The rest of the form reads that table's 14
' columns by position. The user may edit a line, print labels for flagged lines and save, which
' writes everything in one transaction and then moves the XML to a backup folder.
Imports MySql.Data.MySqlClient
Imports System.Xml

Public Class frmCompraXml
    ''' <summary>
    ''' Full path of the invoice XML, set in frmCompraXml_Load and read by LeerDocXml,
    ''' VerificarVersion and both loaders; RespadarArchivo declares a local of the same name instead
    ''' of using this one.
    ''' </summary>
    Dim rutaArchivo As String
    Dim rutaRespaldo As String
    ''' <summary>
    ''' Supplier-side product code of the line being processed; both loaders overwrite it for each
    ''' line before the product lookup.
    ''' </summary>
    Dim codigoProveedor As String

    ''' <summary>
    ''' Label data for the row being printed: cmdGenerarEtiqueta fills these just before Print, and
    ''' print_PrintPage reads them while that call runs.
    ''' </summary>
    Dim _Codigo As String
    Dim _Descripcion As String
    Dim _PrecioVenta As String

    ''' <summary>
    ''' Index of the grid row last opened in the line editor, set in dvgLista_CellDoubleClick.
    ''' </summary>
    Public row As Integer

    ''' <summary>
    ''' Win32 imports used only at load, to strip the Close command from the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Order matters here: the path must be set before LeerDocXml, and LeerDocXml must find the
    ''' supplier before a loader runs, because both loaders use lblCodigoProveedor as the
    ''' IdProveedor in their product lookup.
    ''' </summary>
    Private Sub frmCompraXml_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sm As Integer
        Dim smX As Integer

        ' MF_BYCOMMAND is 0, so RemoveMenu deletes the Close entry (SC_CLOSE, &HF060) of this
        ' window's system menu.
        sm = GetSystemMenu(Me.Handle, 0&)
        smX = RemoveMenu(sm, &HF060, 0)

        CargarImpresoras()
        rutaArchivo = ""

        ' With no explicit path in rutaArchivoXml, the file name comes from PasaCodigo and the
        ' file is looked for in the Email subfolder of FolderSalida; plain concatenation is used,
        ' so FolderSalida must end with a separator, e.g. "X\" and "f1.xml" give "X\Email\f1.xml".
        If rutaArchivoXml = "" Then
            lblArchivo.Text = PasaCodigo
            rutaArchivo = FolderSalida & "Email\" & lblArchivo.Text.Trim()
        Else
            rutaArchivo = rutaArchivoXml
            lblArchivo.Text = rutaArchivoXml
        End If

        LeerDocXml()

        ' An empty supplier code means the file was missing or unreadable, or its issuer is not in
        ' Proveedores; the lines are then never loaded and lblClave is never filled from the file,
        ' which later stops GuardarCompra.
        If lblCodigoProveedor.Text = "" Then Return

        ' The file is read once more only for its namespace; the chosen loader then loads it
        ' again.
        VerificarVersion()

        ' Any version other than 4.3 or 4.4, including the empty result of a failed read, loads
        ' nothing and leaves lblVersion untouched.
        If versionXML = "4.3" Then
            lblVersion.Text = "Versión: " & versionXML
            CargarXML_4_3()
        ElseIf versionXML = "4.4" Then
            lblVersion.Text = "Versión: " & versionXML
            CargarXML_4_4()

        End If


    End Sub


    ''' <summary>
    ''' Derives the schema version from the root element's default namespace: the first "v" followed
    ''' by digits, a dot and digits is captured, so a namespace ending in "/v4.4/factura" yields
    ''' "4.4". A missing xmlns attribute gives an empty string and so no match. The result goes into
    ''' the shared versionXML that frmCompraXml_Load branches on.
    ''' </summary>
    Private Sub VerificarVersion()
        Try
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            Dim root As XmlElement = xmlDoc.DocumentElement
            Dim xmlns As String = root.GetAttribute("xmlns")
            ' The reset happens only after a successful Load; if Load throws, versionXML keeps
            ' whatever value it held before.
            versionXML = ""

            Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(xmlns, "v(\d+\.\d+)")
            If match.Success Then
                versionXML = match.Groups(1).Value
            End If

        Catch ex As Exception
            MessageBox.Show("Error al procesar el XML: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the supplier whose Proveedores.Cedula equals the trimmed Emisor/Identificacion/Numero
    ''' of the invoice, and shows its Id and trade name; only the first matching record is read. If
    ''' any of those elements is absent, the indexer yields Nothing, the InnerText access throws,
    ''' and the catch reports it, leaving lblCodigoProveedor unchanged.
    ''' </summary>
    Private Sub LeerDocXml()

        If Not System.IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no se encontró: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning here skips the Try, so no connection was opened and none needs closing.
            Return
        End If

        Try
            Dim xml As New XmlDocument()
            xml.Load(rutaArchivo)

            Dim identificacion As String = xml.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText

            ConexionDB.Conectar()
            Dim dr As MySqlDataReader = ConexionDB.buscar("Proveedores", "*", "WHERE Cedula=?", New Object() {identificacion.Trim()})

            If ConexionDB.hayDatos(dr) Then
                dr.Read()

                lblCodigoProveedor.Text = (dr("Id")).ToString().Trim()
                lblNombreProveedor.Text = (dr("NombreComercial")).ToString().Trim()
            Else
                MessageBox.Show("Proveedor o número de cédula no existe....!!!!", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al leer el archivo XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path through the Try, including the not-found branch and the catch.
            ConexionDB.Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the header, totals and lines of a 4.3 invoice whose lines sit under a
    ''' FacturaElectronica element. For each line it resolves the store product, derives three sale
    ''' prices and the Actualizar flag, and adds a row; only when every line resolved is the table
    ''' bound to dvgLista. A single unmatched line abandons the whole load and sets lblMensaje to
    ''' "Error", so cmdGuardar_Click refuses to save.
    ''' </summary>
    Private Sub CargarXML_4_3()

        Dim identificacion As String
        Dim detalleDb As String = ""
        Dim codigoDb As String = ""

        Dim Precio As Double
        Dim MontoDescuento As Double
        Dim ACtualiza As String

        lblMensaje.Text = ""

        If Not System.IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no fue encontrado: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            ' Crear un DataTable para almacenar todos los productos
            Dim dt As New DataTable()
            ' Definir columnas del DataTable
            With dt.Columns
                ' Columns are untyped, so every value is held as a String; this order fixes the
                ' indexes 0 to 13 that FormatoGrilla, the label printer, the line editor and
                ' GuardarCompra read.
                .Add("Codigo")
                .Add("Detalle")
                .Add("Cantidad")
                .Add("PrecioUnitario")
                .Add("PrecioVenta1")
                .Add("PrecioVenta2")
                .Add("PrecioVenta3")
                .Add("MontoDescuento")
                .Add("Tarifa")
                .Add("MontoTotal")
                .Add("Utilidad1")
                .Add("Utilidad2")
                .Add("Utilidad3")
                .Add("Actualizar")
            End With

            Try
                ' Crear objeto XmlDocument y cargar el archivo XML
                Dim xml As New XmlDocument
                xml.Load(rutaArchivo)

                ' Obtener los datos del proveedor
                identificacion = xml.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText
                ' Clave is the key GuardarCompra later checks against compraxml.ClaveCompra to
                ' refuse a second import of the same invoice.
                lblClave.Text = xml.GetElementsByTagName("Clave")(0).InnerText

                ' Información de la factura
                lblCondicionVenta.Text = xml.GetElementsByTagName("CondicionVenta")(0).InnerText
                ' Unlike PlazoCredito, CondicionVenta and MedioPago are required here; a missing
                ' one throws and the catch aborts the load.
                lblMedioPago.Text = xml.GetElementsByTagName("MedioPago")(0).InnerText
                Dim nodos = xml.GetElementsByTagName("PlazoCredito")
                lblPlazoCredito.Text = If(nodos.Count > 0, nodos(0).InnerText, "")

                ' Información de totales
                txtSubTotal.Text = xml.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText

                ' Comprobar si la etiqueta <TotalDescuentos> existe antes de acceder a ella
                Dim descuento = xml.GetElementsByTagName("TotalDescuentos")
                If descuento.Count > 0 Then
                    txtTotalDescuento.Text = descuento(0).InnerText
                Else
                    txtTotalDescuento.Text = "0.000" ' Asignar 0 si no existe el nodo
                End If

                Dim exento = xml.GetElementsByTagName("TotalExento")
                If exento.Count > 0 Then
                    txtExento.Text = exento(0).InnerText
                Else
                    txtExento.Text = "0.000" ' Asignar 0 si no existe el nodo
                End If

                ' These totals are mandatory: a missing TotalGravado, TotalImpuesto or
                ' TotalComprobante throws and ends the load before any line is read.
                txtGravado.Text = xml.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText
                txtImpuesto.Text = xml.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText
                txtTotal.Text = xml.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText


                ' RECORRER TODOS LOS PRODUCTOS DEL XML
                Dim facturaNodes As XmlNodeList = xml.GetElementsByTagName("FacturaElectronica")
                ' Lines are read only beneath the first FacturaElectronica element; a file rooted
                ' in another document type stops here with a message and no rows, and the Finally
                ' still runs.
                If facturaNodes.Count = 0 Then
                    MessageBox.Show("El XML no contiene información de FacturaElectronica.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim lineasDetalle As XmlNodeList = CType(facturaNodes(0), XmlElement).GetElementsByTagName("LineaDetalle")
                For Each lineaNode As XmlElement In lineasDetalle
                    ' GetElementsByTagName searches descendants at any depth, so each of these
                    ' lists also includes nested elements of the same name inside the line.
                    Dim nodosCodigo = lineaNode.GetElementsByTagName("Codigo")
                    Dim nodosCantidad = lineaNode.GetElementsByTagName("Cantidad")
                    Dim nodosPrecioUnitario = lineaNode.GetElementsByTagName("PrecioUnitario")
                    Dim nodosMontoDescuento = lineaNode.GetElementsByTagName("MontoDescuento")
                    Dim nodosMontoTotal = lineaNode.GetElementsByTagName("MontoTotal")

                    ' Obtener codigo 
                    If nodosCodigo.Count > 1 Then
                        ' With two or more Codigo elements the second one is taken, otherwise the
                        ' only one; a line with none is skipped instead of failing the load.
                        codigoProveedor = nodosCodigo(1).InnerText
                    ElseIf nodosCodigo.Count > 0 Then
                        codigoProveedor = nodosCodigo(0).InnerText
                    Else
                        Continue For ' Saltar si no hay información suficiente
                    End If

                    ' Verificar si el código del proveedor está vacío
                    If String.IsNullOrEmpty(codigoProveedor) Then Continue For

                    ' The connection is opened and closed around each line's lookup; if a line
                    ' leaves early, the outer Finally closes it.
                    ConexionDB.Conectar()
                    ' The supplier Id found by LeerDocXml scopes the lookup, so the same product
                    ' code used by two suppliers can map to different store products.
                    Dim EmisorId As String = lblCodigoProveedor.Text.Trim()


                    ' Búsqueda en la base de datos
                    Dim sqlQuery As String =
            "SELECT Productos.Codigo, Productos.Detalle, Productos.Tarifa, Productos.Costo, 
                               Productos.Precio1, Productos.Precio2, Productos.Precio3,
                               Productos.Utilidad1, Productos.Utilidad2, Productos.Utilidad3
                               FROM Productos
                               INNER JOIN CodigoProveedor ON Productos.Codigo = CodigoProveedor.CodigoAlmacen
                               WHERE CodigoProveedor.IdProveedor=@IdProveedor AND CodigoProveedor.CodigoProveedor=@CodigoProveedor"

                    ' Variables temporales para los datos obtenidos de la consulta
                    Dim CostoDb As Double
                    Dim UtilidadDb1 As Double
                    Dim UtilidadDb2 As Double
                    Dim UtilidadDb3 As Double
                    Dim TarifaDb As Double
                    Dim PrecioVenta1x As Double
                    Dim PrecioVenta2x As Double
                    Dim PrecioVenta3x As Double

                    ' Ejecutar el comando y leer los resultados
                    Using cmd2 As New MySqlCommand(sqlQuery, ConexionDB.Conexion)
                        ' The join translates the supplier's own code into the store's
                        ' Productos.Codigo through CodigoProveedor (CodigoProveedor to
                        ' CodigoAlmacen for this IdProveedor); only the first match is read.
                        cmd2.Parameters.AddWithValue("@IdProveedor", EmisorId)
                        cmd2.Parameters.AddWithValue("@CodigoProveedor", codigoProveedor)
                        Using dr As MySqlDataReader = cmd2.ExecuteReader()
                            If dr.Read() Then
                                If IsDBNull(dr("Codigo")) Then
                                    MessageBox.Show("El dato no existe!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    dt.Clear()
                                    dvgLista.Columns.Clear()
                                    Exit Sub
                                End If
                                ' Asignar los valores obtenidos de la base de datos a las variables temporales
                                codigoDb = dr("Codigo").ToString()
                                detalleDb = dr("Detalle").ToString()
                                UtilidadDb1 = CDbl(dr("Utilidad1"))
                                UtilidadDb2 = CDbl(dr("Utilidad2"))
                                UtilidadDb3 = CDbl(dr("Utilidad3"))
                                ' CDbl throws on a NULL Costo, Tarifa or utility, which the outer
                                ' catch turns into an aborted load.
                                CostoDb = CDbl(dr("Costo"))
                                TarifaDb = CDbl(dr("Tarifa"))
                            Else
                                ' A line with no mapping aborts the load: lblMensaje gets the
                                ' "Error" flag checked by cmdGuardar_Click, the unbound table is
                                ' emptied and the grid's columns are cleared. Exit Sub still runs
                                ' the Using disposals and the outer Finally.
                                lblMensaje.Text = "Error"
                                MessageBox.Show("El dato de uno o varios productos no existe....!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                dt.Clear()
                                dvgLista.Columns.Clear()
                                Exit Sub ' Detener la carga; la factura queda incompleta
                            End If
                        End Using
                    End Using

                    ' From here pricing works from the XML: TryParse leaves Precio at 0 when
                    ' PrecioUnitario is not a number in the current culture, rather than aborting
                    ' the load.
                    ConexionDB.Desconectar()

                    ' Obtener PRECIO UNITARIO del producto en el XML
                    Double.TryParse(nodosPrecioUnitario(0).InnerText, Precio)
                    ' Obtener el descuento del producto (si existe)
                    Dim Descuentos As Double = 0.0
                    ' MontoDescuento is the line's total discount, so it is divided by the
                    ' quantity text (converted to Double implicitly) to get a per-unit amount; 200
                    ' off 4 units gives 50 per unit.
                    If nodosMontoDescuento.Count > 0 Then
                        Double.TryParse(nodosMontoDescuento(0).InnerText, MontoDescuento)
                        ' Calcular el descuento por unidad
                        Descuentos = MontoDescuento / nodosCantidad(0).InnerText
                    Else
                        MontoDescuento = 0.0
                    End If


                    ' Definir si se debe actualizar o no el costo
                    ACtualiza = If(Precio > CostoDb, "S", "N")

                    ' Calcular precio de venta según utilidades y el descuento por unidad
                    Dim precioUnitarioConDescuento As Double = Precio - Descuentos
                    ' Actualizar, set just above, is "S" when the undiscounted invoice price
                    ' exceeds the stored Costo. Each sale price adds its utility percentage to the
                    ' discounted unit cost: Precio 1000, 50 per-unit discount and Utilidad1 25
                    ' give 950 + 237.5 = 1187.500.
                    PrecioVenta1x = precioUnitarioConDescuento + (precioUnitarioConDescuento * UtilidadDb1 / 100)
                    PrecioVenta2x = precioUnitarioConDescuento + (precioUnitarioConDescuento * UtilidadDb2 / 100)
                    PrecioVenta3x = precioUnitarioConDescuento + (precioUnitarioConDescuento * UtilidadDb3 / 100)

                    ' Agregar el producto al DataTable
                    Dim dr2 As DataRow = dt.NewRow()
                    ' Cantidad, PrecioUnitario and MontoTotal are copied as the XML text; computed
                    ' amounts are formatted to three decimals. MontoDescuento holds the per-unit
                    ' discount, not the line total.
                    dr2("Codigo") = codigoDb
                    dr2("Detalle") = detalleDb
                    dr2("Cantidad") = nodosCantidad(0).InnerText
                    dr2("PrecioUnitario") = nodosPrecioUnitario(0).InnerText
                    dr2("PrecioVenta1") = PrecioVenta1x.ToString("0.000")
                    dr2("PrecioVenta2") = PrecioVenta2x.ToString("0.000")
                    dr2("PrecioVenta3") = PrecioVenta3x.ToString("0.000")
                    dr2("MontoDescuento") = Descuentos.ToString("0.000")
                    dr2("Tarifa") = TarifaDb.ToString("0.000")
                    dr2("MontoTotal") = nodosMontoTotal(0).InnerText
                    dr2("Utilidad1") = UtilidadDb1.ToString("0.000")
                    dr2("Utilidad2") = UtilidadDb2.ToString("0.000")
                    dr2("Utilidad3") = UtilidadDb3.ToString("0.000")
                    dr2("Actualizar") = ACtualiza

                    dt.Rows.Add(dr2)

                Next

                ' Asignar el DataTable al DataGridView
                dvgLista.DataSource = dt
                ' Binding happens only after the loop, so the grid never shows a half-built list;
                ' FormatoGrilla needs the bound columns to exist.
                FormatoGrilla()

            Catch ex As Exception
                MessageBox.Show("Ocurrió un error al cargar el XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Also closes the per-line connection when a lookup or conversion threw mid-loop.
                ConexionDB.Desconectar()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Produces the same table as CargarXML_4_3 for a 4.4 invoice, with these differences: missing
    ''' CondicionVenta, TipoMedioPago and CodigoMoneda fall back to defaults, totals are read only
    ''' when ResumenFactura exists, lines come from the first DetalleServicio, and the supplier code
    ''' comes only from CodigoComercial/Codigo. One connection serves every lookup. Amounts are
    ''' parsed with CDbl in the current culture, so a malformed quantity, price or total throws and
    ''' aborts the load.
    ''' </summary>
    Private Sub CargarXML_4_4()


        lblMensaje.Text = ""

        If Not System.IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no fue encontrado: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Crear DataTable y definir columnas
        Dim dt As New DataTable()
        With dt.Columns
            .Add("Codigo")
            .Add("Detalle")
            .Add("Cantidad")
            .Add("PrecioUnitario")
            .Add("PrecioVenta1")
            .Add("PrecioVenta2")
            .Add("PrecioVenta3")
            .Add("MontoDescuento")
            .Add("Tarifa")
            .Add("MontoTotal")
            .Add("Utilidad1")
            .Add("Utilidad2")
            .Add("Utilidad3")
            .Add("Actualizar")
        End With

        Try
            ' Crear XmlDocument y cargar archivo
            Dim xml As New XmlDocument
            xml.Load(rutaArchivo)

            ' Obtener los datos del proveedor

            Dim identificacion As String = xml.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText
            lblClave.Text = xml.GetElementsByTagName("Clave")(0).InnerText
            Dim lista1 = xml.GetElementsByTagName("CondicionVenta")
            ' The default "01" takes the cash branch in GuardarCompra.
            If lista1.Count > 0 AndAlso lista1(0) IsNot Nothing Then
                lblCondicionVenta.Text = lista1(0).InnerText
            Else
                lblCondicionVenta.Text = "01"
            End If
            Dim lista2 = xml.GetElementsByTagName("TipoMedioPago")
            If lista2.Count > 0 AndAlso lista2(0) IsNot Nothing Then
                lblMedioPago.Text = lista2(0).InnerText
            Else
                lblMedioPago.Text = "01"
            End If
            ' Obtener el código de moneda dinámicamente
            Dim monedaNodos = xml.GetElementsByTagName("CodigoMoneda")
            If monedaNodos.Count > 0 AndAlso monedaNodos(0) IsNot Nothing Then
                ' Only this reader sets the currency label; after a 4.3 load GuardarCompra stores
                ' whatever text the label already holds.
                lblCodigoMoneda.Text = monedaNodos(0).InnerText ' Establecer el valor dinámicamente
            Else
                lblCodigoMoneda.Text = "CRC" ' Si no hay código de moneda, establecer "CRC"
            End If

            ' Obtener plazo de crédito
            Dim plazoNodos = xml.GetElementsByTagName("PlazoCredito")
            lblPlazoCredito.Text = If(plazoNodos.Count > 0, plazoNodos(0).InnerText, "")

            ' Obtener totales de la factura
            Dim resumenFacturaNodes = xml.GetElementsByTagName("ResumenFactura")
            ' Without ResumenFactura the total boxes keep their previous text, and
            ' cmdGuardar_Click then parses whatever txtSubTotal holds.
            If resumenFacturaNodes.Count > 0 Then
                Dim resumenFactura = resumenFacturaNodes(0)
                txtSubTotal.Text = resumenFactura("TotalVenta").InnerText
                txtTotalDescuento.Text = If(resumenFactura("TotalDescuentos") IsNot Nothing, resumenFactura("TotalDescuentos").InnerText, "0.000")
                txtExento.Text = If(resumenFactura("TotalExento") IsNot Nothing, resumenFactura("TotalExento").InnerText, "0.000")
                txtGravado.Text = resumenFactura("TotalGravado").InnerText
                txtImpuesto.Text = resumenFactura("TotalImpuesto").InnerText
                txtTotal.Text = resumenFactura("TotalComprobante").InnerText
            End If

            ' Obtener los detalles de la factura
            Dim detalleServicioNodes = xml.GetElementsByTagName("DetalleServicio")
            If detalleServicioNodes.Count = 0 Then
                MessageBox.Show("No se encontró el nodo <DetalleServicio> en el XML.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim lineaDetalleNodes = CType(detalleServicioNodes(0), XmlElement).GetElementsByTagName("LineaDetalle")
            ' An invoice with no detail lines stops here before any connection is opened; the
            ' Finally still calls Desconectar.
            If lineaDetalleNodes.Count = 0 Then
                MessageBox.Show("No se encontró ningún <LineaDetalle> dentro de <DetalleServicio>.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Opened once for the whole loop; each reader is closed before the next ExecuteReader
            ' because a MySqlConnection allows only one open reader at a time.
            ConexionDB.Conectar()
            ' Procesar cada línea de detalle (producto)
            For Each detalle As XmlElement In lineaDetalleNodes
                ' Variables para los valores de cada detalle
                codigoProveedor = ""
                ' codigoProveedor was reset just above, so a line without CodigoComercial/Codigo
                ' is skipped instead of reusing the previous line's code.
                Dim CoditoProveedor As String
                Dim Codigo As String
                Dim detalleProducto As String
                Dim Utilidad1, Utilidad2, Utilidad3 As Double
                Dim costo As Double
                Dim tarifaProducto As Double

                Dim codigoComercialNode = detalle.GetElementsByTagName("CodigoComercial")
                ' Only the first Codigo under the first CodigoComercial is used, trimmed.
                If codigoComercialNode.Count > 0 Then
                    Dim codigoNodes = CType(codigoComercialNode(0), XmlElement).GetElementsByTagName("Codigo")
                    If codigoNodes.Count > 0 Then
                        codigoProveedor = codigoNodes(0).InnerText.Trim()
                    End If
                End If
 
                If String.IsNullOrEmpty(codigoProveedor) Then Continue For

                ' Buscar el producto en la base de datos
                CoditoProveedor = lblCodigoProveedor.Text.Trim()

                Dim sqlQuery As String =
            "SELECT Productos.Codigo, Productos.Detalle, Productos.Tarifa, Productos.Costo, 
                               Productos.Precio1, Productos.Precio2, Productos.Precio3,
                               Productos.Utilidad1, Productos.Utilidad2, Productos.Utilidad3
                               FROM Productos
                               INNER JOIN CodigoProveedor ON Productos.Codigo = CodigoProveedor.CodigoAlmacen
                               WHERE CodigoProveedor.IdProveedor=@IdProveedor AND CodigoProveedor.CodigoProveedor=@CodigoProveedor"

                ' Same supplier-to-store code join as the 4.3 reader, scoped by the supplier Id
                ' found by LeerDocXml.
                Dim cmd As New MySqlCommand(sqlQuery, ConexionDB.Conexion)
                cmd.Parameters.AddWithValue("@IdProveedor", CoditoProveedor)
                cmd.Parameters.AddWithValue("@CodigoProveedor", codigoProveedor)
                Dim dr As MySqlDataReader = cmd.ExecuteReader()

                ' Obtener datos del producto desde la base de datos
                If Not dr.Read() Then
                    ' Si no existe el producto, mostrar advertencia
                    dr.Close()
                    ' The reader is closed before leaving; the table is emptied, the grid's
                    ' columns are cleared, and lblMensaje carries the "Error" flag that blocks
                    ' saving.
                    lblMensaje.Text = "Error"
                    MessageBox.Show("El producto con código del proveedor '" & codigoProveedor & "' no existe.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dt.Clear()
                    dvgLista.Columns.Clear()
                    Exit Sub
                End If

                Codigo = dr("Codigo").ToString()
                detalleProducto = dr("Detalle").ToString()
                Utilidad1 = CDbl(dr("Utilidad1"))
                Utilidad2 = CDbl(dr("Utilidad2"))
                Utilidad3 = CDbl(dr("Utilidad3"))
                costo = CDbl(dr("Costo"))
                tarifaProducto = CDbl(dr("Tarifa"))
                dr.Close()

                ' Obtener valores del detalle del XML
                Dim cantidad As Double = CDbl(detalle.GetElementsByTagName("Cantidad")(0).InnerText)
                ' Cantidad, PrecioUnitario and MontoTotal must exist on every line: an empty list
                ' yields Nothing, InnerText throws and the load aborts.
                Dim PrecioUnitario As Double = CDbl(detalle.GetElementsByTagName("PrecioUnitario")(0).InnerText)
                Dim MontoTotal As Double = CDbl(detalle.GetElementsByTagName("MontoTotal")(0).InnerText)

                ' Obtener el descuento del producto (si existe)
                Dim Descuentos As Double = 0.0
                Dim montoDescuentolinea As Double = 0
                Dim descuentoNodes = detalle.GetElementsByTagName("MontoDescuento")
                ' Per-unit discount as in the 4.3 reader: a 300 line discount over 3 units gives
                ' 100 off each unit.
                If descuentoNodes.Count > 0 Then
                    montoDescuentolinea = CDbl(descuentoNodes(0).InnerText)
                    Descuentos = montoDescuentolinea / cantidad ' descuento por unidad
                End If

                ' Definir si se debe actualizar o no el costo
                Dim ACtualiza As String = If(PrecioUnitario > costo, "S", "N")

                ' Calcular precio de venta según utilidades y el descuento por unidad
                Dim precioUnitarioConDescuento As Double = PrecioUnitario - Descuentos
                ' Example: PrecioUnitario 1000, Descuentos 100 and Utilidad2 40 give 900 + 360 =
                ' 1260.000 for PrecioVenta2; Actualizar compares the undiscounted PrecioUnitario
                ' with the stored cost, as in 4.3.
                Dim PrecioVenta1 = precioUnitarioConDescuento + (precioUnitarioConDescuento * Utilidad1 / 100)
                Dim PrecioVenta2 = precioUnitarioConDescuento + (precioUnitarioConDescuento * Utilidad2 / 100)
                Dim PrecioVenta3 = precioUnitarioConDescuento + (precioUnitarioConDescuento * Utilidad3 / 100)


                ' Agregar el producto al DataTable
                Dim dr2 As DataRow = dt.NewRow()
                dr2("Codigo") = Codigo
                dr2("Detalle") = detalleProducto
                ' Cantidad is stored as the parsed Double turned back into text, and Tarifa with
                ' two decimals instead of three; the other amounts use three decimals.
                dr2("Cantidad") = cantidad
                dr2("PrecioUnitario") = PrecioUnitario.ToString("0.000")
                dr2("PrecioVenta1") = PrecioVenta1.ToString("0.000")
                dr2("PrecioVenta2") = PrecioVenta2.ToString("0.000")
                dr2("PrecioVenta3") = PrecioVenta3.ToString("0.000")
                dr2("MontoDescuento") = Descuentos.ToString("0.000")
                dr2("Tarifa") = tarifaProducto.ToString("0.00")
                dr2("MontoTotal") = MontoTotal.ToString("0.000")
                dr2("Utilidad1") = Utilidad1.ToString("0.000")
                dr2("Utilidad2") = Utilidad2.ToString("0.000")
                dr2("Utilidad3") = Utilidad3.ToString("0.000")
                dr2("Actualizar") = ACtualiza

                dt.Rows.Add(dr2)
            Next
            ' Asignar el DataTable al DataGridView
            dvgLista.DataSource = dt
            FormatoGrilla()

        Catch ex As Exception
            MessageBox.Show("Error al cargar la factura: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ConexionDB.Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Styles the bound grid by column position, assuming the 14-column layout both loaders build:
    ''' 2 to 12 right-aligned as numbers, 13 (Actualizar) centred, column 0 at its default width.
    ''' Calling it before a source with at least 14 columns is bound throws on the first missing
    ''' index.
    ''' </summary>
    Sub FormatoGrilla()
        With dvgLista
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).Width = 300
            .Columns(2).Width = 80
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 100
            .Columns(7).Width = 100
            .Columns(8).Width = 70
            .Columns(9).Width = 150
            .Columns(10).Width = 70
            .Columns(11).Width = 70
            .Columns(12).Width = 70
            .Columns(13).Width = 70
        End With
    End Sub

    ''' <summary>
    ''' Lists every installed printer in comImpresora and preselects the system default reported by
    ''' a new PrintDocument; cmdGenerarEtiqueta prints to whatever name the combo text holds.
    ''' </summary>
    Private Sub CargarImpresoras()
        ' Declaramos una variable que almacene el nombre de la impresora.
        Dim Prt As String

        ' Declaramos un objeto del tipo PrintDocument.
        Dim Imp As New Drawing.Printing.PrintDocument

        ' Esta propiedad nos entrega el nombre de la impresora predeterminada
        ' de Windows.
        Prt = Imp.PrinterSettings.PrinterName

        ' Realizamos un bucle para obtener las impresoras instaladas.
        For Each strPrinter As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            ' Añadimos las impresoras encontradas al ComboBox.
            comImpresora.Items.Add(strPrinter.ToString)
        Next
        comImpresora.Text = Prt
    End Sub

    ''' <summary>
    ''' Prints one label for each grid row flagged "S" in Actualizar, and only while CheckBox1 is
    ''' ticked. Each row gets its own PrintDocument, and Print raises PrintPage before returning, so
    ''' the _Codigo, _Descripcion and _PrecioVenta set for that row are drawn before the next row
    ''' overwrites them.
    ''' </summary>
    Private Sub cmdGenerarEtiqueta_Click(sender As Object, e As EventArgs) Handles cmdGenerarEtiqueta.Click
        If CheckBox1.Checked = True Then
            If dvgLista.Rows.Count > 0 Then
                For Each r As DataGridViewRow In dvgLista.Rows
                    If r.Cells(13).Value.ToString = "S" Then
                        _Codigo = r.Cells(0).Value
                        _Descripcion = r.Cells(1).Value
                        Dim costo As Double = r.Cells(3).Value
                        Dim PrecioVenta1 As Double = r.Cells(4).Value
                        ' Column 8 is Tarifa, used here as a percentage added on top of the sale
                        ' price.
                        Dim margen As Double = r.Cells(8).Value
                        Dim Utilidad1 As Double = r.Cells(10).Value
                        Dim preciomargen As Double
                        ' When Precio1 exceeds the cost, the label shows Precio1 plus Tarifa
                        ' percent; otherwise Precio1 is first rebuilt from cost plus Utilidad1.
                        ' Example: cost 800, Precio1 750, Utilidad1 25, Tarifa 13 give 800 + 200 =
                        ' 1000, then 1000 + 130 = 1130. The two conditions cover every case, and
                        ' the Double result becomes text without formatting.
                        If PrecioVenta1 > costo Then
                            preciomargen = Val(PrecioVenta1) * Val(margen) / 100
                            _PrecioVenta = Val(PrecioVenta1) + Val(preciomargen)
                        End If
                        If PrecioVenta1 <= costo Then
                            PrecioVenta1 = Val(costo) + Val(costo) * Utilidad1 / 100
                            preciomargen = Val(PrecioVenta1) * Val(margen) / 100
                            _PrecioVenta = Val(PrecioVenta1) + Val(preciomargen)
                        End If
                        Dim printDocument As New Drawing.Printing.PrintDocument
                        AddHandler printDocument.PrintPage, AddressOf print_PrintPage
                        ' The printer is picked by name from the combo's text, so a typed name is
                        ' used as is.
                        printDocument.PrinterSettings.PrinterName = comImpresora.Text.Trim()
                        printDocument.Print()
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gate before GuardarCompra. With CheckBox2 clear, the MontoTotal column (index 9) is summed,
    ''' and that sum and txtSubTotal are each rounded to whole units before comparing, so
    ''' differences below one unit can pass. Convert.ToInt32 rounds half to even: sum 1000.4 and
    ''' subtotal 1000.6 become 1000 and 1001 and are refused, while 1000.2 and 1000.4 both become
    ''' 1000 and are accepted.
    ''' </summary>
    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        Dim suma As Double
        Dim subtotal As Double
        Dim r As Integer
        Dim s As Integer
        ' "Error" is set when a loaded line has no matching product, or when an edited line's product
        ' is not found in productos. It is the text this check compares against to refuse saving.
        If lblMensaje.Text = "Error" Then
            MessageBox.Show("Esta factura no está completa, faltan líneas de detalle....!!!!", "Aviso...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Else
            suma = 0.0
            subtotal = 0.0
            r = 0
            s = 0

            If CheckBox2.Checked = False Then
                subtotal = Convert.ToDouble(txtSubTotal.Text)

                Dim Index As Integer = 9

                For Each row As DataGridViewRow In dvgLista.Rows
                    If row.Cells(Index).Value IsNot Nothing Then
                        suma += Convert.ToDouble(row.Cells(Index).Value)
                    End If
                Next

                r = Convert.ToInt32(suma)
                s = Convert.ToInt32(subtotal)
                txtSuma.Text = suma.ToString("0.00")

                If s <> r Then
                    MessageBox.Show($"El subtotal de la factura no coincide con la suma de la columna MONTO TOTAL...!!! Monto Total: {suma}", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    GuardarCompra()
                End If
            Else
                ' With CheckBox2 ticked the box is set to the subtotal, so the comparison that
                ' follows holds and GuardarCompra runs without checking the line total.
                txtSuma.Text = txtSubTotal.Text
                If txtSuma.Text = txtSubTotal.Text Then
                    GuardarCompra()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Persists the loaded invoice. The empty-key, duplicate and empty-grid checks run first on the
    ''' shared connection; the writes then use a dedicated connection and one transaction, so the
    ''' purchase, its lines, stock and price changes, kardex rows, the compraxml record and the
    ''' optional abono are committed together. The XML file is moved to backup only after the
    ''' commit.
    ''' </summary>
    Public Sub GuardarCompra()

        ' lblClave is filled only by a loader, so a blank key means no invoice was read.
        If lblClave.Text.Trim() = "" Then
            MessageBox.Show("Falta los datos de la factura....!!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ConexionDB.Conectar()

        ' Verificar si la factura ya existe
        Dim dr As MySqlDataReader = ConexionDB.buscar("compraxml", "*", "where ClaveCompra=?", New Object() {lblClave.Text.Trim})
        ' An invoice key may be saved once: an existing compraxml row with this ClaveCompra stops
        ' the save before anything is written.
        If ConexionDB.hayDatos(dr) Then
            dr.Read()
            MessageBox.Show("Este número de factura ya existe....!!!!", "Aviso...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dr.Close()
            ConexionDB.Desconectar()
            Exit Sub
        End If
        ConexionDB.Desconectar()

        ' Validar existencia de productos en el DataGridView
        If dvgLista.Rows.Count = 0 Then
            MessageBox.Show("Faltan los detalles de factura....!!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Factura, Kardex and Abono are shared objects reused as holders for each row's values
        ' while the commands are built.
        Factura = New clsFactura()
        Kardex = New clsKardex

        ' Asignar valores del formulario a la factura
        Factura.IdProveedor = CInt(lblCodigoProveedor.Text)
        Factura.CodigoMoneda = lblCodigoMoneda.Text
        Factura.TipoDocumento = "01"
        ' FechaXML is an ISO-style timestamp with offset that this method does not write; Fecha
        ' and Hora are the values the inserts below use.
        Factura.FechaXML = Format(DateTime.Now, "yyyy-MM-ddTHH:mm:ssK")
        Factura.Fecha = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
        Factura.Hora = Format(DateTime.Now, "HH:mm:ss")
        Factura.ClaveReferencia = ""
        Factura.CodigoReferencia = ""
        Factura.SubTotal = CDbl(txtSubTotal.Text)
        Factura.TotalDescuento = CDbl(txtTotalDescuento.Text)
        Factura.TotalExento = CDbl(txtExento.Text)
        Factura.TotalGravado = CDbl(txtGravado.Text)
        Factura.TotalImpuesto = CDbl(txtImpuesto.Text)
        Factura.TotalFactura = CDbl(txtTotal.Text)
        Factura.IdCaja = Terminal.Id
        Factura.IdCajero = Cajero.Id
        Factura.Nota = "Compra de merdaderia"

        ' Condition codes from the XML: "01" records a paid cash purchase, "02" a pending credit
        ' one that also gets an abonocompra row; any other code assigns none of these fields here.
        If lblCondicionVenta.Text = "01" Then
            ' Venta al contado
            Factura.Estado = "Cancelado"
            Factura.Condicion = "Contado"
            Factura.MedioPago = "Efectivo"
            Factura.Plazo = lblPlazoCredito.Text
            Factura.CodigoPago = lblCondicionVenta.Text
        ElseIf lblCondicionVenta.Text = "02" Then
            ' Venta a crédito
            Factura.Estado = "Pendiente"
            Factura.Condicion = "Crédito"
            Factura.MedioPago = "Efectivo"
            Factura.Plazo = lblPlazoCredito.Text
            Factura.CodigoPago = lblCondicionVenta.Text
        End If

        Try
            ' Conexión a la base de datos
            Using conn As New MySqlConnection(ConexionDB.CadenaConexion)
                conn.Open()
                ' Every command below is built with conn and tx so it runs inside this
                ' transaction.
                Dim tx As MySqlTransaction = conn.BeginTransaction()


                Dim cmd As New MySqlCommand("INSERT INTO compra(IdProveedor, MedioPago, Fecha, Hora, Condicion, Estado, IdCaja, IdCajero, SubTotal, DescTotal, Exento, Gravado, ImpVenta, Total, CodigoReferencia, ClaveReferencia, CodigoMoneda, CodigoPago, Plazo, Nota) 
                                                                 VALUES (@IdProveedor, @MedioPago, @Fecha, @Hora, @Condicion, @Estado, @IdCaja, @IdCajero, @SubTotal, @DescTotal, @Exento, @Gravado, @Impuesto, @TotalFactura, @CodigoReferencia, @ClaveReferencia, @CodigoMoneda, @CodigoPago, @Plazo, @Nota)", conn, tx)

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
                ' LAST_INSERT_ID is per connection, so reading it right after this insert on the
                ' same conn gives the new compra id that links every detail, kardex, compraxml and
                ' abono row.
                cmd.ExecuteNonQuery()
                ' Inserta detalles de la factura

                Factura.Consecutivo = CInt(New MySqlCommand("SELECT LAST_INSERT_ID()", conn, tx).ExecuteScalar())

                ' Rows are read by position: 0 code, 2 quantity, 3 unit cost, 7 per-unit discount,
                ' 8 Tarifa stored as Impuesto, 9 line total; Descuento is always written as 0.
                For Each row As DataGridViewRow In dvgLista.Rows

                    Factura.IdProducto = row.Cells(0).Value.ToString()
                    Factura.Detalle = row.Cells(1).Value.ToString()
                    Factura.Cantidad = Convert.ToDouble(row.Cells(2).Value)
                    Factura.Precio = Convert.ToDouble(row.Cells(3).Value)
                    Factura.Descuento = 0.00
                    Factura.Impuesto = Convert.ToDouble(row.Cells(8).Value)
                    Factura.MontoDescuento = Convert.ToDouble(row.Cells(7).Value)
                    Factura.TotalLinea = Convert.ToDouble(row.Cells(9).Value)


                    Dim cmd1 As New MySqlCommand("INSERT INTO compradetalle(IdCompra, IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) 
                                                  VALUES(@IdCompra, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)", conn, tx)
                    With cmd1.Parameters
                        .AddWithValue("@IdCompra", Factura.Consecutivo)
                        .AddWithValue("@IdProducto", Factura.IdProducto)
                        .AddWithValue("@Cantidad", Factura.Cantidad)
                        .AddWithValue("@Precio", Factura.Precio)
                        .AddWithValue("@Impuesto", Factura.Impuesto)
                        .AddWithValue("@Descuento", Factura.Descuento)
                        .AddWithValue("@MontoDescuento", Factura.MontoDescuento)
                        .AddWithValue("@TotalLinea", Factura.TotalLinea)
                    End With
                    cmd1.ExecuteNonQuery()
                Next


                ' Actualizar existencia y costo de productos
                For Each row As DataGridViewRow In dvgLista.Rows

                    ' Stock rises by the quantity, and Costo and the three prices are overwritten
                    ' with the grid values for every row, whatever its Actualizar flag.
                    Factura.IdProducto = row.Cells(0).Value.ToString()
                    Factura.Cantidad = Convert.ToDouble(row.Cells(2).Value)
                    Factura.Costo = Convert.ToDouble(row.Cells(3).Value)
                    Factura.Precio1 = Convert.ToDouble(row.Cells(4).Value)
                    Factura.Precio2 = Convert.ToDouble(row.Cells(5).Value)
                    Factura.Precio3 = Convert.ToDouble(row.Cells(6).Value)

                    Dim cmd2 As New MySqlCommand("UPDATE productos SET Existencia = Existencia + @Cantidad, Costo = @Costo, Precio1 = @Precio1, Precio2 = @Precio2, Precio3 = @Precio3, Pvp = @Pvp  WHERE Codigo = @Codigo", conn, tx)

                    With cmd2.Parameters
                        .AddWithValue("@Cantidad", Factura.Cantidad)
                        .AddWithValue("@Costo", Factura.Costo)
                        .AddWithValue("@Precio1", Factura.Precio1)
                        .AddWithValue("@Precio2", Factura.Precio2)
                        .AddWithValue("@Precio3", Factura.Precio3)

                        ' Pvp is Precio1 plus the Tarifa percentage, rounded to two decimals:
                        ' Precio1 1187.5 with Tarifa 10 gives 1187.5 + 118.75 = "1306.25".
                        Dim Precio As Double = Convert.ToDouble(row.Cells(4).Value)
                        Dim margen As Double = Convert.ToDouble(row.Cells(8).Value)
                        Dim preciomargen As Double
                        Dim precioconmargen As Double
                        preciomargen = Precio * margen / 100
                        precioconmargen = Precio + preciomargen
                        .AddWithValue("@Pvp", precioconmargen.ToString("0.00"))

                        .AddWithValue("@Codigo", Factura.IdProducto)
                    End With
                    cmd2.ExecuteNonQuery()

                Next
                ' Registrar en kardex
                Kardex.IdFactura = Factura.Consecutivo
                ' Every kardex row of this purchase shares these values: IdTransaccion 1, document
                ' "Compra", zero sale amount and the new purchase id.
                Kardex.Fecha = Format(DateTime.Now, "yyyy-MM-dd  HH:mm:ss")
                Kardex.Nota = Factura.Nota
                Kardex.TipoDoc = "Compra"
                Kardex.IdTransaccion = 1
                Kardex.Venta = 0.00


                ' Insertar en kardex
                For Each row As DataGridViewRow In dvgLista.Rows

                    ' Costo is the row's unit cost and Total its line total from column 9.
                    Factura.IdProducto = row.Cells(0).Value.ToString()
                    Factura.Cantidad = Convert.ToDouble(row.Cells(2).Value)
                    Factura.Costo = Convert.ToDouble(row.Cells(3).Value)
                    Factura.TotalLinea = Convert.ToDouble(row.Cells(9).Value) ' Total de la línea

                    Dim cmd4 As New MySqlCommand("INSERT INTO kardex(Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) 
                                                  VALUES(@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)", conn, tx)

                    With cmd4.Parameters
                        .AddWithValue("@Fecha", Kardex.Fecha)
                        .AddWithValue("@IdTransaccion", Kardex.IdTransaccion)
                        .AddWithValue("@IdFactura", Kardex.IdFactura)
                        .AddWithValue("@Doc", Kardex.TipoDoc)
                        .AddWithValue("@IdProducto", Factura.IdProducto)
                        .AddWithValue("@Cantidad", Factura.Cantidad)
                        .AddWithValue("@Costo", Factura.Costo)
                        .AddWithValue("@Venta", Kardex.Venta)
                        .AddWithValue("@Total", Factura.TotalLinea)
                        .AddWithValue("@Nota", Kardex.Nota)
                    End With
                    cmd4.ExecuteNonQuery()
                Next

                Dim cmd5 As New MySqlCommand("INSERT INTO compraxml(IdCompra, Fecha, ClaveCompra, NombreArchivo) 
                                              VALUES(@IdCompra, @Fecha, @ClaveCompra, @NombreArchivo)", conn, tx)

                ' This row stores the key checked at the start of this method, so a later import
                ' of the same invoice stops at that check.
                cmd5.Parameters.AddWithValue("@IdCompra", Factura.Consecutivo)
                cmd5.Parameters.AddWithValue("@Fecha", Factura.Fecha)
                cmd5.Parameters.AddWithValue("@ClaveCompra", lblClave.Text.Trim())
                ' NombreArchivo is the label text: the bare file name when the path was built from
                ' FolderSalida, or the full rutaArchivoXml otherwise.
                cmd5.Parameters.AddWithValue("@NombreArchivo", lblArchivo.Text.Trim())

                cmd5.ExecuteNonQuery()

                ' Abonos si es pendiente
                If Factura.Estado = "Pendiente" Then

                    ' Only a credit purchase gets an abonocompra row, written with zero Abono and
                    ' Saldo inside the same transaction.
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
                    ConexionDB.Conectar()
                    ' Inserta el abono en la base de datos
                    Dim cmd3 As New MySqlCommand("INSERT INTO abonocompra(IdCompra, Fecha, TipoDocumento, IdProveedor, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdCompra, @Fecha, @TipoDocumento, @IdProveedor, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)", conn, tx)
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

                ' Commit is reached only after every command succeeded; an exception jumps to the
                ' catches without committing, the Using disposes the connection, and the file is
                ' not moved.
                tx.Commit()
                MessageBox.Show("Factura guardada con éxito", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmdGuardar.Enabled = False
            End Using
            ' Runs after the Using has closed the transaction's connection; a failure to move the
            ' file is reported by RespadarArchivo itself and does not undo the saved purchase.
            RespadarArchivo()
        Catch ex As MySqlException
            MessageBox.Show("Error en la base de datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes the shared connection; the transaction's own connection is handled by the
            ' Using.
            ConexionDB.Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Moves the imported XML into the RespEmail subfolder of FolderSalida: it copies the file
    ''' there unless a file of that name already exists, then deletes the source either way, so an
    ''' older backup with the same name is kept and the new file is discarded. Errors are shown and
    ''' swallowed. The local rutaArchivo hides the form field of the same name.
    ''' </summary>
    Private Sub RespadarArchivo()
        Try
            Dim carpetaSalida As String = ""
            Dim carpetaOrigen As String = ""
            Dim carpetaRespaldo As String = ""
            Dim nombreArchivoActual As String = ""
            Dim rutaArchivo As String = ""
            Dim rutaArchivoRespaldo As String = ""

            ' Verificar si se debe usar la ruta especificada o calcularla basada en FolderSalida
            If rutaArchivoXml = "" Then

                ' Calcular rutas basadas en FolderSalida
                carpetaSalida = FolderSalida
                ' Without an explicit path, both paths are built from the file name in lblArchivo:
                ' FolderSalida's Email\name is moved to RespEmail\name.
                carpetaOrigen = System.IO.Path.Combine(carpetaSalida, "Email")
                carpetaRespaldo = System.IO.Path.Combine(carpetaSalida, "RespEmail")
                nombreArchivoActual = lblArchivo.Text.Trim()

                rutaArchivo = System.IO.Path.Combine(carpetaOrigen, nombreArchivoActual)
                rutaArchivoRespaldo = System.IO.Path.Combine(carpetaRespaldo, nombreArchivoActual)
            Else
                ' With an explicit path, the source is rutaArchivoXml itself and the backup name
                ' comes from the shared nombreArchivo rather than lblArchivo.
                carpetaOrigen = rutaArchivoXml
                carpetaRespaldo = System.IO.Path.Combine(FolderSalida, "RespEmail")
                nombreArchivoActual = lblArchivo.Text.Trim()
                rutaArchivo = rutaArchivoXml
                rutaArchivoRespaldo = System.IO.Path.Combine(carpetaRespaldo, nombreArchivo)
            End If
            ' Verificar si el archivo existe en la ruta origen
            If System.IO.File.Exists(rutaArchivo) Then
                ' Verificar si el archivo no existe en la carpeta de respaldo para copiar
                If Not System.IO.File.Exists(rutaArchivoRespaldo) Then
                    System.IO.File.Copy(rutaArchivo, rutaArchivoRespaldo)
                End If

                ' Eliminar el archivo original
                System.IO.File.Delete(rutaArchivo)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al respaldar el archivo:" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one label from the fields cmdGenerarEtiqueta sets: company trade name, code and
    ''' description in 14-point bold at heights 100, 120 and 140, then "PRECIO :" with the price in
    ''' 28-point bold to its right. Coordinates use the page's default units from the top-left
    ''' corner; HasMorePages False keeps each Print call to one page.
    ''' </summary>
    Private Sub print_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles print.PrintPage
        Using a As New System.Drawing.Font("Arial", 14, FontStyle.Bold), b As New System.Drawing.Font("Arial", 28, FontStyle.Bold)
            ' start printing

            e.Graphics.DrawString(Empresa.NombreComercial, a, Brushes.Black, 0, 100)
            e.Graphics.DrawString(_Codigo, a, Brushes.Black, 0, 120)
            e.Graphics.DrawString(_Descripcion, a, Brushes.Black, 0, 140)

            e.Graphics.DrawString("PRECIO :", a, Brushes.Black, 0, 160)
            e.Graphics.DrawString(_PrecioVenta, b, Brushes.Black, 120, 170)
        End Using

        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Opens the line editor only for a double-click in the Cantidad column (index 2). The row's
    ''' values are copied into frmEditarLineaCompraXml, which is shown modally; afterwards quantity,
    ''' cost, the three prices and the line total are copied back, while discount, Tarifa and
    ''' utilities are not. The Actualizar flag is then recomputed against the product's current
    ''' Costo in productos.
    ''' </summary>
    Private Sub dvgLista_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgLista.CellDoubleClick
        If e.ColumnIndex <> 2 Then
            Exit Sub
        End If
        Try
            Dim PrecioCosto As Double
            Dim Codigo As String
            Dim sql As String
            Dim Costo2 As Double

            Dim n As Integer = dvgLista.CurrentRow.Index
            ' PasaCodigo and row expose the edited product code and row index as shared state
            ' while the editor is open.
            PasaCodigo = dvgLista.Item(0, n).Value
            row = n
            Dim tabla As New frmEditarLineaCompraXml()
            tabla.txtCodigoArticulo.Text = dvgLista.Item(0, n).Value.ToString()
            tabla.txtDescripcion.Text = dvgLista.Item(1, n).Value.ToString()
            tabla.txtCantidad.Text = dvgLista.Item(2, n).Value.ToString()
            tabla.txtPrecioCosto.Text = dvgLista.Item(3, n).Value.ToString()
            tabla.txtTotalDescuentoLinea.Text = dvgLista.Item(7, n).Value.ToString()
            tabla.txtImpuesto.Text = dvgLista.Item(8, n).Value.ToString()
            tabla.txtPrecio1.Text = dvgLista.Item(4, n).Value.ToString()
            tabla.txtPrecio2.Text = dvgLista.Item(5, n).Value.ToString()
            tabla.txtPrecio3.Text = dvgLista.Item(6, n).Value.ToString()
            tabla.txtImporte.Text = dvgLista.Item(9, n).Value.ToString()
            tabla.txtUtilidad1.Text = dvgLista.Item(10, n).Value.ToString()
            tabla.txtUtilidad2.Text = dvgLista.Item(11, n).Value.ToString()
            tabla.txtUtilidad3.Text = dvgLista.Item(12, n).Value.ToString()
            ' Whatever the editor's text boxes hold when it closes is copied back below; the
            ' dialog result is not consulted.
            tabla.ShowDialog()

            ConexionDB.Conectar()
            Codigo = tabla.txtCodigoArticulo.Text.Trim()
            sql = "SELECT productos.Codigo,Productos.Costo FROM productos WHERE productos.Codigo=@Codigo"
            Dim cmd As New MySqlCommand(sql, ConexionDB.Conexion)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@Codigo", Codigo)
            Dim dr As MySqlDataReader = cmd.ExecuteReader()
            ' If the code is not in productos, lblMensaje becomes "Error" so saving is refused,
            ' and Costo2 stays 0, which makes any positive cost flag "S".
            If dr.Read() Then
                Costo2 = Convert.ToDouble(dr("Costo"))
                dr.Close()
            Else
                lblMensaje.Text = "Error"
            End If
            ConexionDB.Desconectar()

            dvgLista.Rows(e.RowIndex).Cells(2).Value = tabla.txtCantidad.Text
            dvgLista.Rows(e.RowIndex).Cells(3).Value = tabla.txtPrecioCosto.Text
            dvgLista.Rows(e.RowIndex).Cells(4).Value = tabla.txtPrecio1.Text
            dvgLista.Rows(e.RowIndex).Cells(5).Value = tabla.txtPrecio2.Text
            dvgLista.Rows(e.RowIndex).Cells(6).Value = tabla.txtPrecio3.Text
            dvgLista.Rows(e.RowIndex).Cells(9).Value = tabla.txtImporte.Text

            PrecioCosto = Convert.ToDouble(tabla.txtPrecioCosto.Text)
            ' Example: an edited cost of 1050 against a stored 1000 gives "S", so the row gets a
            ' label when labels are printed.
            If PrecioCosto > Costo2 Then
                dvgLista.Rows(e.RowIndex).Cells(13).Value = "S"
            Else
                dvgLista.Rows(e.RowIndex).Cells(13).Value = "N"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The system-menu Close was removed at load, so this button is the exit; it also releases the
    ''' shared connection when it is still open.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        If ConexionDB.Conexion.State = ConnectionState.Open Then
            ConexionDB.Conexion.Dispose()
            ConexionDB.Conexion.Close()
        End If

        Me.Close()
    End Sub


End Class
