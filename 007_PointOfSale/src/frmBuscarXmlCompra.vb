' Lets the user pick an electronic purchase invoice in XML, matches its issuer against the
' Proveedores table, and shows its totals and detail lines in a grid before handing off to
' frmRevizarCabys or frmCompraXml. Choosing a file sets the shared path rutaArchivoXml. LeerDocXml
' then finds the supplier Id, VerificarVersion reads the schema version from the root namespace,
' and one of two loaders fills the header fields and a ten-column DataTable bound to dvgLista.
' Every database query is wrapped in its own Conectar and Desconectar pair. The record button runs
' RevizaXML, which sets the shared Respuesta flag, and opens frmCompraXml only when that flag is
' True and the root is FacturaElectronica.
Imports System.Xml
Imports System.IO

Public Class frmBuscarXmlCompra

    ''' <summary>
    ''' Read only by VerificarVersion and LeerDocXml. The click handler, both loaders and RevizaXML
    ''' declare a local of the same name that shadows it, and every method copies its value from
    ''' rutaArchivoXml.
    ''' </summary>
    Private rutaArchivo As String


    ' declaraciones para quitar opciones del menú del sistema en las ventanas 
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    Private Sub frmBuscarXmlCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GetSystemMenu with bRevert 0 returns this form's own copy of the system menu, so
        ' removing Close there affects only this window.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim i = RemoveMenu(hMenu, &HF060, 0)


    End Sub
    '                                              BOTON BUSCAR XML
    Private Sub btnBuscarXML_Click(sender As Object, e As EventArgs) Handles btnBuscarXML.Click
        Dim dialogo As New OpenFileDialog()
        dialogo.Filter = "Archivos XML (*.xml)|*.xml"
        dialogo.Title = "Seleccionar archivo XML"

        ' Nothing is read unless the user confirms with OK, so cancelling leaves the grid and
        ' labels from the previous file.
        If dialogo.ShowDialog() = DialogResult.OK Then
            Dim rutaArchivo As String = dialogo.FileName
            lblArchivo.Text = rutaArchivo
            ' The other methods of this form take the path from rutaArchivoXml, while the buttons
            ' check existence on lblArchivo, so both are set here from the same selection.
            rutaArchivoXml = rutaArchivo
            nombreArchivo = Path.GetFileName(rutaArchivo)
            ' Order matters: LeerDocXml fills lblCodigoProveedor, which both loaders read as the
            ' supplier Id for their per-line lookups, and VerificarVersion sets versionXML, which
            ' the branch below tests.
            LeerDocXml()
            VerificarVersion()

            ' Only the exact text 4.3 takes the older loader; any other value, including an
            ' unidentified version, goes to CargarXML_4_4.
            If versionXML = "4.3" Then
                lblVersion.Text = "Versión: " & versionXML
                CargarXML_4_3()
            Else
                lblVersion.Text = "Versión: " & versionXML
                CargarXML_4_4()
            End If


        End If
    End Sub


    ''' <summary>
    ''' Takes the version from the root element's xmlns attribute. The regex picks the first v
    ''' followed by digits, a dot and digits, so a namespace containing /v4.4/ yields 4.4 in group
    ''' 1, and with no match versionXML stays cleared.
    ''' </summary>
    Private Sub VerificarVersion()
        rutaArchivo = rutaArchivoXml

        Try

            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            Dim documentElement As XmlElement = xmlDoc.DocumentElement
            Dim xmlns As String = documentElement.GetAttribute("xmlns")

            ' The reset happens only after a successful load; if Load throws, versionXML keeps the
            ' value from the previous file and the caller still branches on it.
            versionXML = "" ' Inicializamos a vacío para indicar versión no identificada
            Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(xmlns, "v(\d+\.\d+)")
            If match.Success Then
                versionXML = match.Groups(1).Value
            End If

        Catch ex As Exception
            MessageBox.Show("Error al procesar el XML: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the invoice issuer in Proveedores by matching the trimmed text of
    ''' Emisor/Identificacion/Numero against Cedula, and puts the row's Id and NombreComercial in
    ''' the labels.
    ''' </summary>
    Private Sub LeerDocXml()
        rutaArchivo = ""


        rutaArchivo = rutaArchivoXml
        ' A missing file returns before any database work, leaving both supplier labels as they
        ' were.
        If Not File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no se encontró: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ' Salir del método si el archivo no existe
        End If
        Try
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            ' Uses the first Emisor in the document. If it or its Identificacion/Numero children
            ' are absent, the lookup yields Nothing and reading InnerText throws into the Catch
            ' below.
            Dim numeroEmisor As String = xmlDoc.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText
            ' obtener el codigo del proveedor
            Conectar()
            Dim rs As MySql.Data.MySqlClient.MySqlDataReader
            rs = buscar("Proveedores", "*", "WHERE Cedula=?", New Object() {numeroEmisor.Trim})
            If hayDatos(rs) Then
                ' Only the first matching supplier row is read.
                rs.Read()
                lblCodigoProveedor.Text = rs("Id").ToString.Trim

                lblNombreProveedor.Text = rs("NombreComercial").ToString.Trim

            Else
                ' When no supplier matches, lblCodigoProveedor is cleared, so the loaders find no
                ' links, and lblNombreProveedor keeps whatever it held before.
                lblCodigoProveedor.Text = ""
                MessageBox.Show("Proveedor o número de cédula no existe....!!!!", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            MessageBox.Show("Error al leer el archivo XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Loader for version 4.3 files: fills the header boxes from ResumenFactura and builds one grid
    ''' row per LineaDetalle, looking up whether the supplier's item code is linked in the
    ''' codigoproveedor table.
    ''' </summary>
    Private Sub CargarXML_4_3()
        Dim rutaArchivo As String = rutaArchivoXml
        ' declarar variables 

        Dim Sql As String
        Dim numeroCabys As String
        Dim codigoProveedor As String
        Dim codigoAqui As String



        Try

            ' iniciar variables -
            Sql = ""
            numeroCabys = ""
            codigoProveedor = ""
            codigoAqui = ""

            ' Crear DataTable
            Dim dtDatosXml As New DataTable()
            ' Columns are added without a type, so they hold strings and each value is the raw XML
            ' text. FormatoGrilla addresses them by position 0 to 9 in this order.
            dtDatosXml.Columns.Add("Codigo") ' 0 codigo
            dtDatosXml.Columns.Add("Cabys") ' 1 cabys
            dtDatosXml.Columns.Add("Detalle")  ' 2 detalle
            dtDatosXml.Columns.Add("Cantidad") ' 3
            dtDatosXml.Columns.Add("Medida")  ' 4 
            dtDatosXml.Columns.Add("PrecioUnitario") ' 5
            dtDatosXml.Columns.Add("Descuento") ' 6
            dtDatosXml.Columns.Add("Tarifa") ' 7
            dtDatosXml.Columns.Add("MontoTotal") ' 8
            dtDatosXml.Columns.Add("CodigoProveedor") ' 9

            ' Cargar el archivo XML
            Dim xmlDoc As New XmlDocument()
            ' From here the header fields are filled in order. The Emisor Nombre overwrites the
            ' NombreComercial that LeerDocXml wrote to lblNombreProveedor, and if a required
            ' element is absent the exception stops the load with the earlier fields already
            ' changed.
            xmlDoc.Load(rutaArchivo)



            ' -------- Emisor
            lblNombreProveedor.Text = xmlDoc.GetElementsByTagName("Emisor")(0)("Nombre").InnerText
            lblClave.Text = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
            '' - - - - - - - - - -- -ENCABEZADO TOTALES 
            ' SubTotal
            txtSubTotal.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText


            Dim Descuento As XmlNodeList = xmlDoc.GetElementsByTagName("TotalDescuentos")
            ' The test counts TotalDescuentos anywhere in the document, but the value is read from
            ' the first ResumenFactura; with no such element the box shows 0.000.
            If Descuento.Count <> 0 Then
                txtTotalDescuento.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalDescuentos").InnerText
            Else
                txtTotalDescuento.Text = "0.000"
            End If

            ' Exento
            Dim exento As XmlNodeList = xmlDoc.GetElementsByTagName("TotalExento")
            If exento.Count <> 0 Then
                txtExento.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalExento").InnerText
            Else
                txtExento.Text = "0.000"
            End If


            ' TotalGravado, TotalImpuesto and TotalComprobante have no fallback, so a file lacking
            ' any of them ends the load in the Catch.
            txtGravado.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText

            ' Impuesto
            txtImpuesto.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText

            ' total
            txtTotal.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText

            ' saber que documento es 
            Dim rootNode As XmlNode = xmlDoc.DocumentElement
            ' The root element's qualified name, for example FacturaElectronica, is kept in
            ' lblNombreDocumento, and cmdFacturar_Click refuses any other document type.
            lblNombreDocumento.Text = rootNode.Name

            'obtener el nombre del documento 
            Dim Documento As XmlNodeList = xmlDoc.GetElementsByTagName(lblNombreDocumento.Text.Trim)

            ' Searching the document for the root's own name returns the root first in document
            ' order, so documentoActual is the root element and every LineaDetalle beneath it is
            ' collected.
            Dim documentoActual As XmlElement = CType(Documento(0), XmlElement)

            ' ---------------------------------------------------------detalle-------------
            Dim detalles As XmlNodeList = documentoActual.GetElementsByTagName("LineaDetalle")
            ' The supplier Id that LeerDocXml placed in the label.
            codigoProveedor = lblCodigoProveedor.Text

            ' Each LineaDetalle becomes one row. GetElementsByTagName searches all descendants of
            ' the line, so each list below is in document order within that line.
            For Each detalle As XmlElement In detalles
                ' Obtener los elementos de cada fila
                Dim codigo As XmlNodeList = detalle.GetElementsByTagName("Codigo")
                Dim detalleProducto As XmlNodeList = detalle.GetElementsByTagName("Detalle")
                Dim cantidad As XmlNodeList = detalle.GetElementsByTagName("Cantidad")
                Dim unidadMedida As XmlNodeList = detalle.GetElementsByTagName("UnidadMedida")
                Dim precioUnitario As XmlNodeList = detalle.GetElementsByTagName("PrecioUnitario")
                Dim tarifa As XmlNodeList = detalle.GetElementsByTagName("Tarifa")
                Dim montoDescuento As XmlNodeList = detalle.GetElementsByTagName("MontoDescuento")
                Dim montoTotal As XmlNodeList = detalle.GetElementsByTagName("MontoTotal")

                ' descubrir el codigo que tienen el proveedor
                Conectar()

                ' The Codigo column gets the line's second Codigo element and Cabys below gets the
                ' first. For example, a line with Codigo X followed by a CodigoComercial holding
                ' Codigo Y gives numeroCabys Y and Cabys X. With a single Codigo, the lookup
                ' searches for an empty CodigoProveedor.
                numeroCabys = If(codigo.Count > 1, codigo(1).InnerText, "")

                Sql = "SELECT * 
                                FROM codigoproveedor 
                                WHERE CodigoProveedor = @CodigoProveedor 
                                AND IdProveedor = @IdProveedor"

                Dim comando As New MySql.Data.MySqlClient.MySqlCommand(Sql, Conexion)
                comando.CommandType = System.Data.CommandType.Text
                comando.Parameters.AddWithValue("@CodigoProveedor", numeroCabys)
                comando.Parameters.AddWithValue("@IdProveedor", codigoProveedor)
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = comando.ExecuteReader()
                ' codigoAqui echoes the CodigoProveedor column of the matched row, which equals
                ' numeroCabys. A filled grid column 9 therefore marks a line already linked to
                ' this supplier, and an empty one marks a line that is not.
                If dr.Read Then
                    codigoAqui = dr("CodigoProveedor").ToString
                Else
                    codigoAqui = ""
                End If
                ' The reader is closed before Desconectar and before the next line's command,
                ' because a MySQL connection allows only one open reader at a time.
                dr.Close()

                Desconectar()


                ' Crear un nuevo DataRow y añadirlo a la tabla temporal
                Dim row As DataRow = dtDatosXml.NewRow()
                row("Codigo") = numeroCabys
                row("Cabys") = codigo(0).InnerText
                row("Detalle") = detalleProducto(0).InnerText
                row("Cantidad") = cantidad(0).InnerText
                row("Medida") = unidadMedida(0).InnerText
                row("PrecioUnitario") = precioUnitario(0).InnerText


                ' Validar si "MontoDescuento" existe antes de asignar su valor
                If detalle.GetElementsByTagName("MontoDescuento").Count > 0 Then
                    row("Descuento") = montoDescuento(0).InnerText
                Else
                    row("Descuento") = "0.00"
                End If

                ' probar tarifa 
                If detalle.GetElementsByTagName("Tarifa").Count > 0 Then
                    If detalle.GetElementsByTagName("Tarifa").Count = 1 Then
                        row("Tarifa") = tarifa(0).InnerText
                    End If
                    If detalle.GetElementsByTagName("Tarifa").Count = 2 Then

                        row("Tarifa") = tarifa(1).InnerText

                    End If

                Else
                    row("Tarifa") = "0.00"
                End If

                ' Like Codigo, Detalle, Cantidad, UnidadMedida and PrecioUnitario, MontoTotal is
                ' required: index 0 of an empty list is Nothing, and the InnerText read sends the
                ' whole load to the Catch.
                row("MontoTotal") = montoTotal(0).InnerText
                row("CodigoProveedor") = codigoAqui

                ' Agregar la fila a la tabla principal
                dtDatosXml.Rows.Add(row)

            Next



            ' Binding replaces the previous file's table. FormatoGrilla must follow it, since the
            ' grid columns it indexes exist only once the table is bound.
            dvgLista.DataSource = dtDatosXml
            FormatoGrilla()
            ' ------------------------------------------------------------------------------------

        Catch ex As Exception
            ' Any failure, whether a missing element or a database error, shows one generic
            ' warning. The grid keeps the previous file's rows because the new table is bound only
            ' at the end, but header fields set before the failure keep their new values.
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Loader for every version other than 4.3. It matches CargarXML_4_3 except that CABYS comes
    ''' from a separate CodigoCABYS element and the supplier code is the line's first Codigo.
    ''' </summary>
    Private Sub CargarXML_4_4()
        Dim rutaArchivo As String = rutaArchivoXml
        ' declarar variables 

        Dim Sql As String
        Dim numeroCabys As String
        Dim codigoProveedor As String
        Dim codigoAqui As String

        Try

            ' iniciar variables -
            Sql = ""
            numeroCabys = ""
            codigoProveedor = ""
            codigoAqui = ""

            ' Crear DataTable
            Dim dtDatosXml As New DataTable()
            dtDatosXml.Columns.Add("Codigo") ' 0 codigo
            dtDatosXml.Columns.Add("Cabys") ' 1 cabys
            dtDatosXml.Columns.Add("Detalle")  ' 2 detalle
            dtDatosXml.Columns.Add("Cantidad") ' 3
            dtDatosXml.Columns.Add("Medida")  ' 4 
            dtDatosXml.Columns.Add("PrecioUnitario") ' 5
            dtDatosXml.Columns.Add("Descuento") ' 6
            dtDatosXml.Columns.Add("Tarifa") ' 7
            dtDatosXml.Columns.Add("MontoTotal") ' 8
            dtDatosXml.Columns.Add("CodigoProveedor") ' 9


            ' Cargar el archivo XML
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)



            ' -------- Emisor
            lblNombreProveedor.Text = xmlDoc.GetElementsByTagName("Emisor")(0)("Nombre").InnerText
            lblClave.Text = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
            '' - - - - - - - - - -- -ENCABEZADO TOTALES 
            ' SubTotal
            txtSubTotal.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText


            Dim Descuento As XmlNodeList = xmlDoc.GetElementsByTagName("TotalDescuentos")
            If Descuento.Count <> 0 Then
                txtTotalDescuento.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalDescuentos").InnerText
            Else
                txtTotalDescuento.Text = "0.000"
            End If

            ' Exento
            Dim exento As XmlNodeList = xmlDoc.GetElementsByTagName("TotalExento")
            If exento.Count <> 0 Then
                txtExento.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalExento").InnerText
            Else
                txtExento.Text = "0.000"
            End If


            txtGravado.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText

            ' Impuesto
            txtImpuesto.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText

            ' total
            txtTotal.Text = xmlDoc.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText

            ' saber que documento es 
            Dim rootNode As XmlNode = xmlDoc.DocumentElement
            lblNombreDocumento.Text = rootNode.Name

            'obtener el nombre del documento 
            Dim Documento As XmlNodeList = xmlDoc.GetElementsByTagName(lblNombreDocumento.Text.Trim)

            Dim documentoActual As XmlElement = CType(Documento(0), XmlElement)

            ' ---------------------------------------------------------detalle-------------
            Dim detalles As XmlNodeList = documentoActual.GetElementsByTagName("LineaDetalle")
            codigoProveedor = lblCodigoProveedor.Text




            For Each detalle As XmlElement In detalles
                ' Obtener los elementos de cada fila
                Dim codigoCabys As XmlNodeList = detalle.GetElementsByTagName("CodigoCABYS")
                Dim codigo As XmlNodeList = detalle.GetElementsByTagName("Codigo")
                Dim detalleProducto As XmlNodeList = detalle.GetElementsByTagName("Detalle")
                Dim cantidad As XmlNodeList = detalle.GetElementsByTagName("Cantidad")
                Dim unidadMedida As XmlNodeList = detalle.GetElementsByTagName("UnidadMedida")
                Dim precioUnitario As XmlNodeList = detalle.GetElementsByTagName("PrecioUnitario")
                Dim tarifa As XmlNodeList = detalle.GetElementsByTagName("Tarifa")
                Dim montoDescuento As XmlNodeList = detalle.GetElementsByTagName("MontoDescuento")
                Dim montoTotal As XmlNodeList = detalle.GetElementsByTagName("MontoTotal")

                ' descubrir el codigo que tienen el proveedor
                Conectar()

                ' The first Codigo of the line is both the lookup key and the Codigo column; a
                ' line without any Codigo makes codigo(0) Nothing and aborts the load in the
                ' Catch.
                numeroCabys = codigo(0).InnerText

                Sql = "SELECT * 
                                FROM codigoproveedor 
                                WHERE CodigoProveedor = @CodigoProveedor 
                                AND IdProveedor = @IdProveedor"

                Dim comando As New MySql.Data.MySqlClient.MySqlCommand(Sql, Conexion)
                comando.CommandType = System.Data.CommandType.Text
                comando.Parameters.AddWithValue("@CodigoProveedor", numeroCabys)
                comando.Parameters.AddWithValue("@IdProveedor", codigoProveedor)
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = comando.ExecuteReader()
                If dr.Read Then
                    codigoAqui = dr("CodigoProveedor").ToString
                Else
                    codigoAqui = ""
                End If
                dr.Close()

                Desconectar()


                ' Crear un nuevo DataRow y añadirlo a la tabla temporal
                Dim row As DataRow = dtDatosXml.NewRow()
                row("Codigo") = codigo(0).InnerText
                ' CodigoCABYS is required in this loader; without it the load stops in the Catch.
                row("Cabys") = codigoCabys(0).InnerText
                row("Detalle") = detalleProducto(0).InnerText
                row("Cantidad") = cantidad(0).InnerText
                row("Medida") = unidadMedida(0).InnerText
                row("PrecioUnitario") = precioUnitario(0).InnerText


                ' Validar si "MontoDescuento" existe antes de asignar su valor
                If detalle.GetElementsByTagName("MontoDescuento").Count > 0 Then
                    row("Descuento") = montoDescuento(0).InnerText
                Else
                    row("Descuento") = "0.00"
                End If

                ' probar tarifa 
                If detalle.GetElementsByTagName("Tarifa").Count > 0 Then
                    If detalle.GetElementsByTagName("Tarifa").Count = 1 Then
                        row("Tarifa") = tarifa(0).InnerText
                    End If
                    If detalle.GetElementsByTagName("Tarifa").Count = 2 Then

                        row("Tarifa") = tarifa(1).InnerText

                    End If

                Else
                    row("Tarifa") = "0.00"
                End If


                row("MontoTotal") = montoTotal(0).InnerText
                row("CodigoProveedor") = codigoAqui

                ' Agregar la fila a la tabla principal
                dtDatosXml.Rows.Add(row)

            Next

            dvgLista.DataSource = dtDatosXml
            FormatoGrilla()
            ' ------------------------------------------------------------------------------------

        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Styles dvgLista after each load. Indices 0 to 9 follow the column order of the loaders'
    ''' DataTable, from Codigo through CodigoProveedor, so adding, removing or reordering those
    ''' columns needs matching changes here.
    ''' </summary>
    Private Sub FormatoGrilla()


        With dvgLista
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' alinear columnas
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 300
            .Columns(3).Width = 60 'cantidad

            .Columns(4).Width = 50 'UC

            .Columns(5).Width = 90 'precio

            .Columns(6).Width = 90 'descuento

            .Columns(7).Width = 50 'iva 
            .Columns(8).Width = 100 ' monto total
            .Columns(9).Width = 100

            ' FORMATO NUMERO
            .Columns(2).DefaultCellStyle.Format = "0.00"

            .Columns(3).DefaultCellStyle.Format = "0.00"

            .Columns(4).DefaultCellStyle.Format = "0.00"

            .Columns(5).DefaultCellStyle.Format = "0.00"


        End With
    End Sub

    ''' <summary>
    ''' Checks, before recording, that every detail line's supplier code is linked to a product. It
    ''' re-reads the XML, finds the supplier Id by Cedula, and for each LineaDetalle joins Productos
    ''' to CodigoProveedor on CodigoAlmacen. The result goes to the shared Respuesta flag, True only
    ''' if every line matched, which cmdFacturar_Click reads afterwards.
    ''' </summary>
    Private Sub RevizaXML()

        ' revisar codigos 
        ' hay que revisar los codigos que tiene la matriz en la base de datos 
        ' buscarlos y si no existe el código cancela todo y dice que el producto no esta

        ' Revizanos si tiene detalle 
        If dvgLista.Rows.Count = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim rutaArchivo As String = rutaArchivoXml

        ' declarar variables  
        Dim Sql As String = ""
        Dim numeroCabys As String = ""
        ' codigoPeroveedor receives the Id of the matching Proveedores row used in the join, while
        ' codigoProveedor holds the issuer identification text from the XML.
        Dim codigoPeroveedor As String = ""
        Dim codigoProveedor As String = ""
        Dim detalleTexto As String = ""

        Dim xmlDoc As XmlDocument = New XmlDocument()
        Try
            ' Cargar el archivo XML
            xmlDoc.Load(rutaArchivo)
            '---------------------------
            'proveedor
            codigoProveedor = xmlDoc.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText
            ' obtener el IdProveedor del proveedor
            Conectar()
            Dim rs As MySql.Data.MySqlClient.MySqlDataReader
            rs = buscar("Proveedores", "*", "WHERE Cedula=?", New Object() {codigoProveedor.Trim})
            Respuesta = False
            If hayDatos(rs) Then
                rs.Read()
                codigoPeroveedor = rs("Id").ToString.Trim

            Else
                MessageBox.Show("Proveedor o número de cédula no existe...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Respuesta = False
                ' Exit Sub inside the Try still runs the Finally, so Desconectar is also called on
                ' this early exit.
                Exit Sub
            End If
            Desconectar()
            ' -----------------------------vv---
            ' saber que documento es 
            Dim rootNode As XmlNode = xmlDoc.DocumentElement
            ' lblNombreDocumento is refreshed from the file as read now, and cmdFacturar_Click
            ' tests it right after this method returns.
            lblNombreDocumento.Text = rootNode.Name

            'obtener el nombre del documento 
            Dim Documento As XmlNodeList = xmlDoc.GetElementsByTagName(lblNombreDocumento.Text.Trim)

            Dim documentoActual As XmlElement = CType(Documento(0), XmlElement)

            ' ---------------------------------------------------------detalle-------------
            Dim detalles As XmlNodeList = documentoActual.GetElementsByTagName("LineaDetalle")

            ' documento detallado 


            Respuesta = False
            ' Respuesta is False before the loop, so a document with no LineaDetalle ends with
            ' False even though the grid had rows.
            For Each detalle As XmlElement In detalles
                numeroCabys = ""
                Dim codigoComercial As XmlNodeList = detalle.GetElementsByTagName("CodigoComercial")

                ' Unlike the loaders, this takes the supplier code only from the Codigo inside the
                ' line's first CodigoComercial; a line without one is looked up with an empty
                ' code.
                If codigoComercial.Count > 0 Then
                    Dim codigo As XmlNodeList = CType(codigoComercial(0), XmlElement).GetElementsByTagName("Codigo")
                    If codigo.Count > 0 Then
                        numeroCabys = codigo(0).InnerText
                    End If
                End If

                ' Validar "Detalle"
                Dim detalleNodes As XmlNodeList = detalle.GetElementsByTagName("Detalle")
                ' If a line lacks Detalle, detalleTexto keeps the previous line's text, and that
                ' text is what the message shows.
                If detalleNodes.Count > 0 Then
                    detalleTexto = detalleNodes(0).InnerText
                End If


                ' A line passes only if a CodigoProveedor link exists for this supplier and code
                ' and its CodigoAlmacen matches a Productos row; a link whose product row is
                ' absent counts as unmatched.
                Sql = "SELECT Productos.Codigo, Productos.Detalle, Productos.Tarifa, Productos.Costo, Productos.Precio1, Productos.Precio2, Productos.Precio3, Productos.Utilidad1, Productos.Utilidad2, Productos.Utilidad3, CodigoProveedor.IdProveedor, CodigoProveedor.CodigoProveedor FROM Productos INNER JOIN CodigoProveedor ON Productos.Codigo = CodigoProveedor.CodigoAlmacen WHERE CodigoProveedor.IdProveedor = @IdProveedor AND CodigoProveedor.CodigoProveedor = @CodigoProveedor"

                Conectar()
                Dim comando As New MySql.Data.MySqlClient.MySqlCommand(Sql, Conexion)
                comando.Parameters.AddWithValue("@IdProveedor", codigoPeroveedor)
                comando.Parameters.AddWithValue("@CodigoProveedor", numeroCabys)
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = comando.ExecuteReader()
                ' The first unmatched line stops the check: Respuesta is set False and Exit Sub
                ' leaves through the Finally, so later lines are not examined.
                If dr.Read Then
                    Respuesta = True

                Else
                    MessageBox.Show("El dato de uno o varios productos,el código ligado al proveedor no existe...!!!  " & numeroCabys & "  " & detalleTexto, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Respuesta = False
                    Exit Sub
                End If
                '----------------------
                comando = Nothing
                dr = Nothing

                Desconectar()
            Next detalle

            Desconectar()
        Catch ex As Exception
            Respuesta = False
            MessageBox.Show("Ha ocurrido un error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Yes sends the user to frmRevizarCabys without running RevizaXML. No validates the file, the
    ''' grid, the product links and the document type, and opens frmCompraXml only when all of them
    ''' pass.
    ''' </summary>
    Private Sub cmdFacturar_Click(sender As Object, e As EventArgs) Handles cmdFacturar.Click

        Dim result As DialogResult = MessageBox.Show("¿Por favor revisar Cabys antes de guardar una factura?", "Salir",
                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            ' Probar si el archivo existe 
            If Not System.IO.File.Exists(lblArchivo.Text) Then
                MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' revisamos si tiene detalle , dato negativo 
            If dvgLista.RowCount = 0 Then

                MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' frmRevizarCabys is the default instance, shown as an MDI child of Form1.
            frmRevizarCabys.MdiParent = Form1
            frmRevizarCabys.Show()


        Else


            ' Probar si el archivo existe 
            If Not System.IO.File.Exists(lblArchivo.Text) Then
                MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' revisamos si tiene detalle , dato negativo 
            If dvgLista.RowCount = 0 Then

                MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'vamos a viajar revisando datos 
            'revizamos los codigo de los productos 
            RevizaXML()
            ' sEE VA A USAR UN DOCUMENTO QUE NO SEA UNA FACTURA ?

            If lblNombreDocumento.Text <> "FacturaElectronica" Then
                MessageBox.Show("Ete documento no se puede guardar , porque no es una factura : " & lblNombreDocumento.Text, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Si pasa los datos 
            If Respuesta Then
                frmCompraXml.MdiParent = Form1
                frmCompraXml.Show()
                Exit Sub
            End If

        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs the same checks as the Yes branch of cmdFacturar_Click, then opens frmRevizarCabys
    ''' directly.
    ''' </summary>
    Private Sub cmdCabys_Click(sender As Object, e As EventArgs) Handles cmdCabys.Click
        ' Probar si el archivo existe 
        If Not System.IO.File.Exists(lblArchivo.Text) Then
            MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' revisamos si tiene detalle , dato negativo 
        If dvgLista.RowCount = 0 Then

            MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        frmRevizarCabys.MdiParent = Form1
        frmRevizarCabys.Show()

    End Sub

    Private Sub btnEliminarXml_Click(sender As Object, e As EventArgs) Handles btnEliminarXml.Click


    End Sub
End Class
