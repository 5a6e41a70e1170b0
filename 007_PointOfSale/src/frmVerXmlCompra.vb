' Shows a purchase electronic invoice read from an XML file. On load the form resolves the file
' path, looks up the issuing supplier by the issuer's identification number, reads the format
' version from the root namespace, and then fills the totals and the line grid with the loader for
' 4.3 or 4.4. Each step parses the file again from rutaArchivo. The loaders need LeerDocXml to
' have run first: they pass the supplier id it writes to lblCodigoProveedor into every line's
' codigoproveedor lookup, which maps the supplier's code to an internal one. Clicking a grid row
' copies its codes and description into text boxes.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Xml

Public Class frmVerXmlCompra

    ''' <summary>
    ''' Path of the XML being shown. Load sets it once, and LeerDocXml, VerificarVersion and the
    ''' chosen loader each load the file from it on their own.
    ''' </summary>
    Private rutaArchivo As String

    ''' <summary>
    ''' Win32 system-menu calls, used in Load to take the Close command off this window.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmVerXmlCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hmenu As Integer
        Dim res As Integer

        hmenu = GetSystemMenu(Me.Handle, False)
        ' Flag 0 makes &HF060 a command id, so this removes the Close item (SC_CLOSE) of the
        ' window's system menu rather than an item by position.
        res = RemoveMenu(hmenu, &HF060, 0)

        rutaArchivo = ""

        ' With no path in rutaArchivoXml, the file name comes from PasaCodigo and is looked for in
        ' the Email subfolder of FolderSalida. Otherwise the given path is used and shown as it
        ' is.
        If rutaArchivoXml = "" Then
            lblArchivo.Text = PasaCodigo
            rutaArchivo = FolderSalida & "Email\" & lblArchivo.Text.Trim()

        Else
            rutaArchivo = rutaArchivoXml
            lblArchivo.Text = rutaArchivoXml

        End If

        ' Must run before either loader, because they use the supplier id it puts in
        ' lblCodigoProveedor as IdProveedor for every line lookup.
        LeerDocXml()

        Call VerificarVersion()

        ' Only a namespace carrying 4.3 or 4.4 fills the form. Any other version, or none found,
        ' leaves the grid empty and the version label unchanged.
        If versionXML = "4.3" Then
            lblVersion.Text = "Versión: " & versionXML
            Call CargarXML_4_3()
        ElseIf versionXML = "4.4" Then
            lblVersion.Text = "Versión: " & versionXML
            Call CargarXML_4_4()
        End If
    End Sub

    ''' <summary>
    ''' Reads the format version from the root element's xmlns attribute into the shared versionXML.
    ''' The regex takes the first "v" followed by digits, a dot and digits, so a namespace
    ''' containing "/v4.4/" yields "4.4". A namespace without such a run leaves versionXML empty.
    ''' </summary>
    Private Sub VerificarVersion()
        Try
            ' Cargar el archivo XML
            Dim doc As New Xml.XmlDocument()
            doc.Load(rutaArchivo)

            ' Leer un atributo específico, por ejemplo, 'xmlns'
            Dim root As Xml.XmlElement = doc.DocumentElement
            Dim nsUri As String = root.GetAttribute("xmlns")
            ' Cleared only after the file has loaded, so a load failure leaves versionXML holding
            ' whatever it held before.
            versionXML = ""

            ' Extraer la versión del URI usando una expresión regular
            Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(nsUri, "v(\d+\.\d+)")
            If match.Success Then
                versionXML = match.Groups(1).Value
            End If

        Catch ex As Exception
            ' Manejar errores si la carga del archivo XML falla
            MessageBox.Show("Error al procesar el XML: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the supplier that issued the invoice. The number under Emisor/Identificacion/Numero is
    ''' matched against Proveedores.Cedula, and on a match that row's Id and NombreComercial go to
    ''' the labels. A missing file only shows a message and touches neither the labels nor the
    ''' database. An unknown number leaves lblCodigoProveedor as it was, and the later line lookups
    ''' run with that value.
    ''' </summary>
    Private Sub LeerDocXml()
        ' Verificar existencia del archivo
        If Not File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no se encontró: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else
            Try
                ' Usar XmlDocument para parsear el XML
                Dim doc As New Xml.XmlDocument()
                doc.Load(rutaArchivo)

                ' Buscar la información necesaria y actualizar el diccionario
                Dim cedula_emisor As String = doc.GetElementsByTagName("Emisor")(0)("Identificacion")("Numero").InnerText

                ConexionDB.Conectar()

                Dim dr As MySqlDataReader
                dr = ConexionDB.buscar("Proveedores", "*", "WHERE Cedula=?", New Object() {cedula_emisor.Trim})

                ' Only the first matching supplier row is read.
                If ConexionDB.hayDatos(dr) Then
                    dr.Read()
                    lblCodigoProveedor.Text = dr("Id").ToString.Trim()
                    lblNombreProveedor.Text = dr("NombreComercial").ToString.Trim()


                Else
                    MessageBox.Show("Proveedor o número de cédula no existe....!!!!", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al leer el archivo XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Cerrar la conexión
                ConexionDB.Desconectar()

            End Try


        End If
    End Sub

    ''' <summary>
    ''' Fills the totals and the line grid for version 4.3. Each LineaDetalle here holds two Codigo
    ''' elements in document order: the first is shown as Cabys, and the second is taken as the
    ''' supplier's own code. That code is looked up in codigoproveedor together with the supplier id
    ''' to get CodigoAlmacen. Any missing required element stops the whole load with one generic
    ''' message and leaves the grid as it was.
    ''' </summary>
    Private Sub CargarXML_4_3()

        Dim Codigo As String = ""
        Dim codigoXmlProveedor As String = ""
        Dim codigoInternoP As String = ""
        Dim codigoInterno As String = ""

        Try
            ' Crear un DataTable con las columnas necesarias
            Dim dt As New DataTable()
            dt.Columns.Add("Codigo")
            dt.Columns.Add("Cabys")
            dt.Columns.Add("Detalle")
            dt.Columns.Add("Cantidad")
            dt.Columns.Add("Medida")
            dt.Columns.Add("PrecioUnitario")
            dt.Columns.Add("Descuento")
            dt.Columns.Add("Tarifa")
            dt.Columns.Add("MontoTotal")
            dt.Columns.Add("CodigoProveedor")

            ' Cargar el archivo XML
            Dim doc As New Xml.XmlDocument()
            doc.Load(rutaArchivo)

            ' Extraer detalles y cargar el DataTable
            lblNombreProveedor.Text = doc.GetElementsByTagName("Emisor")(0)("Nombre").InnerText
            lblClave.Text = doc.GetElementsByTagName("Clave")(0).InnerText
            txtSubTotal.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText

            ' Presence is tested anywhere in the document, but the value is read from the first
            ' ResumenFactura. When no TotalDescuentos exists, the box shows 0.000.
            Dim lista As XmlNodeList = doc.GetElementsByTagName("TotalDescuentos")
            If lista.Count <> 0 Then

                txtTotalDescuento.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalDescuentos").InnerText
            Else
                txtTotalDescuento.Text = "0.000"
            End If

            ' Same rule as discounts: TotalExento shows 0.000 when the document has none.
            Dim listaTotalExento As XmlNodeList = doc.GetElementsByTagName("TotalExento")
            If listaTotalExento.Count <> 0 Then

                txtExento.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalExento").InnerText
            Else
                txtExento.Text = "0.000"
            End If

            ' TotalGravado, TotalImpuesto and TotalComprobante have no default, so a document
            ' lacking any of them fails the whole load.
            txtGravado.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText
            txtImpuesto.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText
            txtTotal.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText

            Dim nodoRaiz As XmlNode = doc.DocumentElement
            lblNombreDocumento.Text = nodoRaiz.Name

            Dim nodeMensaje As XmlNodeList
            ' Searching by the root's own name returns the root first, so detail lines are
            ' gathered from the whole document in document order.
            nodeMensaje = doc.GetElementsByTagName(lblNombreDocumento.Text.Trim())

            Dim nodeListDetalle As XmlNodeList
            nodeListDetalle = CType(nodeMensaje(0), XmlElement).GetElementsByTagName("LineaDetalle")

            ' Cargar los datos de cada línea de detalle en el DataTable
            codigoInternoP = lblCodigoProveedor.Text

            ' Each line opens and closes its own connection for its single codigoproveedor lookup,
            ' and its grid row is built only after the reader is closed.
            For Each detalleNode As XmlElement In nodeListDetalle
                'Lista Codigos
                Dim listCabys As XmlNodeList = detalleNode.GetElementsByTagName("Codigo")
                Dim listCodigoXml As XmlNodeList = detalleNode.GetElementsByTagName("Codigo")
                Dim listDetalleP As XmlNodeList = detalleNode.GetElementsByTagName("Detalle")
                Dim listCantidad As XmlNodeList = detalleNode.GetElementsByTagName("Cantidad")
                Dim listUMedida As XmlNodeList = detalleNode.GetElementsByTagName("UnidadMedida")
                Dim listPrecioUni As XmlNodeList = detalleNode.GetElementsByTagName("PrecioUnitario")
                Dim listaExento As XmlNodeList = detalleNode.GetElementsByTagName("Tarifa")
                Dim listaDescuento As XmlNodeList = detalleNode.GetElementsByTagName("MontoDescuento")
                Dim listaMontoTotal As XmlNodeList = detalleNode.GetElementsByTagName("MontoTotal")

                ConexionDB.Conectar()
                ' Index 1 is the line's second Codigo. A line with just one has no item there, so
                ' the read throws into the catch and no line reaches the grid.
                codigoXmlProveedor = listCodigoXml(1).InnerText
                Codigo = "SELECT * 
                                FROM codigoproveedor 
                                WHERE CodigoProveedor = @codigoProveedor 
                                AND IdProveedor = @idProveedor"
                Dim mycommand As New MySqlCommand(Codigo, ConexionDB.Conexion)
                mycommand.CommandType = CommandType.Text
                mycommand.Parameters.AddWithValue("@codigoProveedor", codigoXmlProveedor)
                mycommand.Parameters.AddWithValue("@idProveedor", codigoInternoP)
                Dim myreader As MySqlDataReader = mycommand.ExecuteReader

                ' When this supplier code has no mapping, the line is still added with an empty
                ' last column. When several rows match, the first one read wins.
                If myreader.Read Then
                    ' CodigoAlmacen is the internal product code mapped to this supplier's code.
                    codigoInterno = myreader("CodigoAlmacen").ToString
                Else
                    codigoInterno = ""
                End If
                myreader.Close()
                ConexionDB.Desconectar()

                Dim row As DataRow = dt.NewRow()
                row("Codigo") = listCodigoXml(1).InnerText
                row("Cabys") = listCabys(0).InnerText
                row("Detalle") = listDetalleP(0).InnerText
                row("Cantidad") = listCantidad(0).InnerText
                row("Medida") = listUMedida(0).InnerText
                row("PrecioUnitario") = listPrecioUni(0).InnerText
                ' A line without MontoDescuento gets 0.00.
                If detalleNode.GetElementsByTagName("MontoDescuento").Count > 0 Then
                    row("Descuento") = listaDescuento(0).InnerText
                Else
                    row("Descuento") = "0.00"
                End If
                ' With one Tarifa the line's only rate is used; with two, the second in document
                ' order is used; with three or more nothing is set and the cell stays DBNull.
                ' Example: Tarifa elements 13 then 4 give 4.
                If detalleNode.GetElementsByTagName("Tarifa").Count > 0 Then
                    If detalleNode.GetElementsByTagName("Tarifa").Count = 1 Then
                        row("Tarifa") = listaExento(0).InnerText
                    End If
                    If detalleNode.GetElementsByTagName("Tarifa").Count = 2 Then
                        row("Tarifa") = listaExento(1).InnerText
                    End If
                Else
                    row("Tarifa") = "0.00"
                End If


                row("MontoTotal") = listaMontoTotal(0).InnerText
                row("CodigoProveedor") = codigoInterno
                dt.Rows.Add(row)
            Next

            ' Binding generates the grid columns from dt, and FormatoGrilla then styles them by
            ' position.
            dvgLista.DataSource = dt

            Call FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' An error after a line's Conectar skips that line's close; disconnecting here
            ' closes its reader and connection.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as CargarXML_4_3 for version 4.4, except that Cabys comes from the CodigoCABYS
    ''' element and the supplier's own code is the line's first Codigo.
    ''' </summary>
    Private Sub CargarXML_4_4()
        Dim Codigo As String = ""
        Dim codigoXmlProveedor As String = ""
        Dim codigoInternoP As String = ""
        Dim codigoInterno As String = ""

        Try
            ' Crear un DataTable con las columnas necesarias
            Dim dt As New DataTable()
            dt.Columns.Add("Codigo")
            dt.Columns.Add("Cabys")
            dt.Columns.Add("Detalle")
            dt.Columns.Add("Cantidad")
            dt.Columns.Add("Medida")
            dt.Columns.Add("PrecioUnitario")
            dt.Columns.Add("Descuento")
            dt.Columns.Add("Tarifa")
            dt.Columns.Add("MontoTotal")
            dt.Columns.Add("CodigoProveedor")

            ' Cargar el archivo XML
            Dim doc As New Xml.XmlDocument()
            doc.Load(rutaArchivo)

            ' Extraer detalles y cargar el DataTable
            lblNombreProveedor.Text = doc.GetElementsByTagName("Emisor")(0)("Nombre").InnerText
            lblClave.Text = doc.GetElementsByTagName("Clave")(0).InnerText
            txtSubTotal.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText

            Dim lista As XmlNodeList = doc.GetElementsByTagName("TotalDescuentos")
            If lista.Count <> 0 Then

                txtTotalDescuento.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalDescuentos").InnerText
            Else
                txtTotalDescuento.Text = "0.000"
            End If

            Dim listaTotalExento As XmlNodeList = doc.GetElementsByTagName("TotalExento")
            If listaTotalExento.Count <> 0 Then

                txtExento.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalExento").InnerText
            Else
                txtExento.Text = "0.000"
            End If

            txtGravado.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText
            txtImpuesto.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText
            txtTotal.Text = doc.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText

            Dim nodoRaiz As XmlNode = doc.DocumentElement
            lblNombreDocumento.Text = nodoRaiz.Name

            Dim nodeMensaje As XmlNodeList
            nodeMensaje = doc.GetElementsByTagName(lblNombreDocumento.Text.Trim())

            Dim nodeListDetalle As XmlNodeList
            nodeListDetalle = CType(nodeMensaje(0), XmlElement).GetElementsByTagName("LineaDetalle")

            ' Cargar los datos de cada línea de detalle en el DataTable
            codigoInternoP = lblCodigoProveedor.Text

            For Each detalleNode As XmlElement In nodeListDetalle
                'Lista Codigos
                Dim listCabys As XmlNodeList = detalleNode.GetElementsByTagName("CodigoCABYS")
                Dim listCodigoXml As XmlNodeList = detalleNode.GetElementsByTagName("Codigo")
                Dim listDetalleP As XmlNodeList = detalleNode.GetElementsByTagName("Detalle")
                Dim listCantidad As XmlNodeList = detalleNode.GetElementsByTagName("Cantidad")
                Dim listUMedida As XmlNodeList = detalleNode.GetElementsByTagName("UnidadMedida")
                Dim listPrecioUni As XmlNodeList = detalleNode.GetElementsByTagName("PrecioUnitario")
                Dim listaExento As XmlNodeList = detalleNode.GetElementsByTagName("Tarifa")
                Dim listaDescuento As XmlNodeList = detalleNode.GetElementsByTagName("MontoDescuento")
                Dim listaMontoTotal As XmlNodeList = detalleNode.GetElementsByTagName("MontoTotal")

                ConexionDB.Conectar()
                ' Index 0 here, against index 1 in 4.3, because Cabys is read from CodigoCABYS in
                ' this version.
                codigoXmlProveedor = listCodigoXml(0).InnerText
                Codigo = "SELECT * 
                                FROM codigoproveedor 
                                WHERE CodigoProveedor = @codigoProveedor 
                                AND IdProveedor = @idProveedor"
                Dim mycommand As New MySqlCommand(Codigo, ConexionDB.Conexion)
                mycommand.CommandType = CommandType.Text
                mycommand.Parameters.AddWithValue("@codigoProveedor", codigoXmlProveedor)
                mycommand.Parameters.AddWithValue("@idProveedor", codigoInternoP)
                Dim myreader As MySqlDataReader = mycommand.ExecuteReader

                If myreader.Read Then
                    codigoInterno = myreader("CodigoAlmacen").ToString
                Else
                    codigoInterno = ""
                End If
                myreader.Close()
                ConexionDB.Desconectar()

                Dim row As DataRow = dt.NewRow()
                row("Codigo") = listCodigoXml(0).InnerText
                row("Cabys") = listCabys(0).InnerText
                row("Detalle") = listDetalleP(0).InnerText
                row("Cantidad") = listCantidad(0).InnerText
                row("Medida") = listUMedida(0).InnerText
                row("PrecioUnitario") = listPrecioUni(0).InnerText
                If detalleNode.GetElementsByTagName("MontoDescuento").Count > 0 Then
                    row("Descuento") = listaDescuento(0).InnerText
                Else
                    row("Descuento") = "0.00"
                End If
                ' Same Tarifa rule as in 4.3: one element gives the first, two give the second,
                ' and more leave the cell empty.
                If detalleNode.GetElementsByTagName("Tarifa").Count > 0 Then
                    If detalleNode.GetElementsByTagName("Tarifa").Count = 1 Then
                        row("Tarifa") = listaExento(0).InnerText
                    End If
                    If detalleNode.GetElementsByTagName("Tarifa").Count = 2 Then
                        row("Tarifa") = listaExento(1).InnerText
                    End If
                Else
                    row("Tarifa") = "0.00"
                End If


                row("MontoTotal") = listaMontoTotal(0).InnerText
                row("CodigoProveedor") = codigoInterno
                dt.Rows.Add(row)
            Next

            dvgLista.DataSource = dt

            Call FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' An error after a line's Conectar skips that line's close; disconnecting here
            ' closes its reader and connection.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Styles the bound grid by column position, so it must run after DataSource is set and expects
    ''' dt's ten columns in order. Cantidad and the money columns are right-aligned, Medida is
    ''' centred, the internal code is left-aligned, and Detalle gets the widest column.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dvgLista
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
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
            .Columns(3).Width = 60
            .Columns(4).Width = 50
            .Columns(5).Width = 90
            .Columns(6).Width = 90
            .Columns(7).Width = 50
            .Columns(8).Width = 100
            .Columns(9).Width = 100

            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
        End With
    End Sub

    ''' <summary>
    ''' Copies the current row's code, Cabys, description and mapped internal code into the text
    ''' boxes. It reads CurrentRow rather than e.RowIndex, so a header click uses whichever row is
    ''' current. With no rows, CurrentRow is Nothing and the error text is shown.
    ''' </summary>
    Private Sub dvgLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgLista.CellClick
        Dim fila As Integer
        Try
            fila = dvgLista.CurrentRow.Index
            txtCodigo.Text = dvgLista.Item(0, fila).Value
            txtCabys.Text = dvgLista.Item(1, fila).Value.ToString
            txtDetalle.Text = dvgLista.Item(2, fila).Value.ToString
            ' Column 9 holds the CodigoAlmacen found for the line, and is empty when the supplier
            ' code had no mapping.
            txtCodigoAsignado.Text = dvgLista.Item(9, fila).Value.ToString

            txtCodigo.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With Close taken off the system menu in Load, this button closes the form.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
