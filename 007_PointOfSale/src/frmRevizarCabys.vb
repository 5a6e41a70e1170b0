' Compares the CABYS code that a supplier's electronic XML document gives for each detail line
' with the CABYS stored for the matching product, and lets the user copy the supplier's codes into
' the product table. On load the form works out the XML path, finds the supplier in Proveedores,
' reads the schema version from the root namespace and then fills the grid with the loader for
' that version. Both loaders look up each line through CodigoProveedor joined to Productos, using
' the supplier Id that LeerDocXml leaves in lblCodigoProveedor, so that call has to come first.
' Rows whose two CABYS columns differ are painted red, and the update button writes only rows that
' have a matched product.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography

Public Class frmRevizarCabys

    ''' <summary>
    ''' Full path of the XML file, set once in Load and then reopened by LeerDocXml,
    ''' VerificarVersion and the version loader.
    ''' </summary>
    Dim rutaArchivo As String

    ''' <summary>
    ''' Win32 imports that Load uses to remove the Close command from the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmRevizarCabys_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim iReturnValue As Integer

        'saco el ítem "Cerrar" del menú del sistema
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' Flag 0 makes RemoveMenu read &HF060 as the command id of Close, not as a position in the
        ' menu.
        iReturnValue = RemoveMenu(hMenu, &HF060, 0)

        rutaArchivo = ""
        ' With no path in rutaArchivoXml, the file name comes from PasaCodigo and is looked for in
        ' the Email folder under FolderSalida. Otherwise the given path is used and shown as it
        ' is.
        If rutaArchivoXml = "" Then
            lblArchivo.Text = PasaCodigo
            rutaArchivo = FolderSalida & "Email\" & lblArchivo.Text.Trim
        Else
            rutaArchivo = rutaArchivoXml
            lblArchivo.Text = rutaArchivoXml
        End If

        ' The supplier lookup runs before the loaders because they read the supplier Id from
        ' lblCodigoProveedor.
        LeerDocXml()

        VerificarVersion()
        ' Only versions 4.3 and 4.4 load the grid. Any other or empty version loads nothing and
        ' leaves lblVersion unchanged.
        If versionXML = "4.3" Then
            lblVersion.Text = "Versión: " & versionXML
            CargarXML_4_3()
        ElseIf versionXML = "4.4" Then
            lblVersion.Text = "Versión: " & versionXML
            CargarXML_4_4()
        End If

    End Sub

    ''' <summary>
    ''' Takes the schema version from the root's default namespace. The regex picks the first "v"
    ''' followed by digits, a dot and digits, so a namespace containing "v4.4" sets versionXML to
    ''' "4.4". A root without xmlns gives an empty string, nothing matches, and versionXML stays
    ''' empty.
    ''' </summary>
    Private Sub VerificarVersion()
        Try

            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(rutaArchivo)
            Dim elemento As System.Xml.XmlElement = xmlDoc.DocumentElement

            Dim [nameSpace] As String = elemento.GetAttribute("xmlns")

            ' Cleared before matching so a version found in an earlier file does not carry over.
            ' If loading throws before this line, versionXML keeps whatever it held.
            versionXML = ""
            Dim match = System.Text.RegularExpressions.Regex.Match([nameSpace], "v(\d+\.\d+)")
            If match.Success Then
                versionXML = match.Groups(1).Value
            End If

        Catch ex As Exception
            MessageBox.Show("Error al procesar el XML: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Finds the supplier by the Numero under Emisor/Identificacion and puts its Id and
    ''' NombreComercial into the labels. On a missing file, an unknown supplier or any exception it
    ''' shows a message and leaves the labels as they were.
    ''' </summary>
    Private Sub LeerDocXml()
        If Not File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML no se encontró: " & rutaArchivo, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            ' Crear un objeto XmlDocument y cargar el archivo XML
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            Dim notas As XmlNodeList
            Dim numeroDocumento As String

            ' Emisor
            notas = xmlDoc.GetElementsByTagName("Emisor")
            ' Takes the first Emisor. A document without it, or without Identificacion/Numero,
            ' throws here, and the Catch reports it.
            numeroDocumento = notas(0)("Identificacion")("Numero").InnerText

            Call Conectar()
            Dim dbRead As MySqlDataReader = buscar("Proveedores", "*", "WHERE Cedula=?", {numeroDocumento.Trim})

            If Not hayDatos(dbRead) Then
                MessageBox.Show("Proveedor o número de cédula no existe....!!!!", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Exit Sub inside the Try still runs the Finally, so Desconectar is called on
                ' every path.
                Exit Sub
            End If
            dbRead.Read()

            ' This Id, not the cédula, is what the loaders send as @proveedor.
            lblCodigoProveedor.Text = dbRead("Id").ToString.Trim
            lblNombreProveedor.Text = dbRead("NombreComercial").ToString.Trim

        Catch ex As Exception
            MessageBox.Show("Error al leer el archivo XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Call Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one grid row per LineaDetalle for the 4.3 layout. The line's CABYS is the first
    ''' Codigo element, and when CodigoComercial is present the supplier's article code is the
    ''' second Codigo element under the line.
    ''' </summary>
    Private Sub CargarXML_4_3()

        ' Several names do not match their content: nombreDocumento holds CodigoProveedor,
        ' codigoComercial holds the product Detalle, and cCabysProveedor holds the Cabys stored in
        ' Productos.
        Dim Consulta, rCedulaProveedor, cCabysProveedor, CodigoSistema, codigoArticulo, nombreDocumento, codigoComercial As String
        Dim CodigoCABYS As String = ""
        rCedulaProveedor = ""
        cCabysProveedor = ""
        CodigoSistema = ""
        codigoArticulo = ""
        nombreDocumento = ""
        codigoComercial = ""

        ' Verificar que rutaArchivo apunta a un archivo existente
        If Not File.Exists(rutaArchivo) Then
            MessageBox.Show("Archivo XML no encontrado: " & rutaArchivo)
            Exit Sub
        End If

        Dim nodosEmisor As XmlNodeList
        Dim dataTableXML As New DataTable
        dataTableXML.Columns.Add("Codigo Sistema")
        dataTableXML.Columns.Add("Cabys Proveedor")
        dataTableXML.Columns.Add("Detalle")
        dataTableXML.Columns.Add("Cabys Sistema")
        dataTableXML.Columns.Add("Codigo Asignado")

        Try
            ' Cargar el archivo XML
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            ' Obtener el nodo Emisor
            nodosEmisor = xmlDoc.GetElementsByTagName("Emisor")
            If nodosEmisor.Count > 0 Then
                Dim emisorNode As XmlNode = nodosEmisor(0)
                ' Obtener Nombre
                If emisorNode("Nombre") IsNot Nothing Then
                    ' Overwrites the NombreComercial set by LeerDocXml with the name written in
                    ' the XML.
                    lblNombreProveedor.Text = emisorNode("Nombre").InnerText.Trim
                End If
                ' Obtener Numero (dentro de Identificacion)
                If emisorNode("Identificacion") IsNot Nothing AndAlso emisorNode("Identificacion")("Numero") IsNot Nothing Then
                    rCedulaProveedor = emisorNode("Identificacion")("Numero").InnerText.Trim
                End If
            End If

            ' Obtener la Clave
            Dim nodeClave As XmlNodeList = xmlDoc.GetElementsByTagName("Clave")
            If nodeClave.Count > 0 Then
                lblClave.Text = nodeClave(0).InnerText.Trim
            End If

            ' Obtener el nombre del documento
            Dim rootNodeDoc As XmlElement = xmlDoc.DocumentElement
            lblNombreDocumento.Text = rootNodeDoc.Name

            ' GetElementsByTagName on the document includes the document element itself. Searching
            ' by the root's own name therefore returns the root, and the LineaDetalle search below
            ' covers the whole document.
            Dim nodeLineas As XmlNodeList = xmlDoc.GetElementsByTagName(lblNombreDocumento.Text.Trim)
            ' Replaces the cédula read above with the supplier Id from LeerDocXml, because the
            ' query matches IdProveedor against that Id.
            rCedulaProveedor = lblCodigoProveedor.Text

            ' Obtener las líneas de detalle
            If nodeLineas.Count > 0 Then
                Dim nodeLineaDetalle As XmlNodeList = CType(nodeLineas(0), XmlElement).GetElementsByTagName("LineaDetalle")

                For Each lineaDetalle As XmlElement In nodeLineaDetalle
                    ' Reset for each line so a line without codes does not inherit the previous
                    ' line's values.
                    CodigoCABYS = ""
                    codigoArticulo = ""
                    Dim nodeCodigoCABYS As XmlNodeList = lineaDetalle.GetElementsByTagName("Codigo")
                    If nodeCodigoCABYS.Count > 0 Then
                        CodigoCABYS = nodeCodigoCABYS(0).InnerText.Trim
                    End If

                    Dim nodeCodigo As XmlNodeList = lineaDetalle.GetElementsByTagName("CodigoComercial")

                    If nodeCodigo.Count > 0 Then
                        Dim nodeCodigoItems As XmlNodeList = lineaDetalle.GetElementsByTagName("Codigo")

                        If nodeCodigoItems.Count > 0 Then
                            ' Index 1 skips the first Codigo, which was already taken as the
                            ' CABYS.
                            codigoArticulo = nodeCodigoItems(1).InnerText.Trim
                        End If

                    End If

                    ' A connection is opened and closed for every detail line.
                    Call Conectar()
                    Dim Comand As MySqlCommand
                    Dim lector As MySqlDataReader

                    Consulta = "SELECT CodigoProveedor.CodigoAlmacen, CodigoProveedor.IdProveedor, CodigoProveedor.CodigoProveedor, Productos.Detalle, Productos.Cabys
                                 FROM CodigoProveedor INNER JOIN Productos ON CodigoProveedor.CodigoAlmacen = Productos.Codigo
                                 WHERE CodigoProveedor.CodigoProveedor=@codigo AND CodigoProveedor.IdProveedor = @proveedor"

                    Comand = New MySqlCommand(Consulta, Conexion)
                    Comand.CommandType = CommandType.Text
                    Comand.Parameters.AddWithValue("@codigo", codigoArticulo)
                    Comand.Parameters.AddWithValue("@proveedor", rCedulaProveedor)
                    lector = Comand.ExecuteReader
                    ' Respuesta records whether the join returned any row. If several rows match,
                    ' the values of the last one are kept.
                    Respuesta = False
                    While lector.Read
                        Respuesta = True
                        nombreDocumento = lector("CodigoProveedor").ToString
                        CodigoSistema = lector("CodigoAlmacen").ToString
                        codigoComercial = lector("Detalle").ToString
                        cCabysProveedor = lector("Cabys").ToString
                    End While
                    lector.Close()
                    Call Desconectar()

                    ' With no match, all four looked-up columns read "No tiene registro".
                    ' cmdActualizar skips these rows by that text in Codigo Asignado, and the text
                    ' differs from the CABYS read from the XML, so the row shows in red.
                    If Not Respuesta Then
                        CodigoSistema = "No tiene registro"
                        codigoComercial = "No tiene registro"
                        nombreDocumento = "No tiene registro"
                        cCabysProveedor = "No tiene registro"
                    End If

                    ' Cabys Proveedor takes the code from the XML and Cabys Sistema the one stored
                    ' in Productos. These two columns are what the colouring and the update
                    ' compare.
                    Dim newRow As DataRow = dataTableXML.NewRow()
                    newRow("Codigo Sistema") = CodigoSistema
                    newRow("Cabys Proveedor") = CodigoCABYS
                    newRow("Detalle") = codigoComercial
                    newRow("Cabys Sistema") = cCabysProveedor
                    newRow("Codigo Asignado") = nombreDocumento
                    dataTableXML.Rows.Add(newRow)
                Next

                dvgLista.DataSource = dataTableXML
                ' Runs after binding because it sets widths on the columns the binding creates.
                FormatoDelGrid()
            End If

            ColorearLinea()

        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as CargarXML_4_3, but for the 4.4 layout. Here the CABYS has its own CodigoCABYS
    ''' element, and the article code is the first Codigo element under the line, taken only when
    ''' CodigoComercial exists.
    ''' </summary>
    Private Sub CargarXML_4_4()

        Dim Consulta, rCedulaProveedor, cCabysProveedor, CodigoSistema, codigoArticulo, nombreDocumento, codigoComercial As String
        Dim CodigoCABYS As String = ""
        rCedulaProveedor = ""
        cCabysProveedor = ""
        CodigoSistema = ""
        codigoArticulo = ""
        nombreDocumento = ""
        codigoComercial = ""

        ' Verificar que rutaArchivo apunta a un archivo existente
        If Not File.Exists(rutaArchivo) Then
            MessageBox.Show("Archivo XML no encontrado: " & rutaArchivo)
            Exit Sub
        End If

        Dim nodosEmisor As XmlNodeList
        Dim dataTableXML As New DataTable
        dataTableXML.Columns.Add("Codigo Sistema")
        dataTableXML.Columns.Add("Cabys Proveedor")
        dataTableXML.Columns.Add("Detalle")
        dataTableXML.Columns.Add("Cabys Sistema")
        dataTableXML.Columns.Add("Codigo Asignado")

        Try
            ' Crear el objeto XmlDocument y cargar el archivo XML
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(rutaArchivo)

            ' Obtener el nodo Emisor
            nodosEmisor = xmlDoc.GetElementsByTagName("Emisor")
            If nodosEmisor.Count > 0 Then
                Dim emisorNode As XmlNode = nodosEmisor(0)
                ' Obtener Nombre
                If emisorNode("Nombre") IsNot Nothing Then
                    lblNombreProveedor.Text = emisorNode("Nombre").InnerText.Trim
                End If
                ' Obtener Numero (dentro de Identificacion)
                If emisorNode("Identificacion") IsNot Nothing AndAlso emisorNode("Identificacion")("Numero") IsNot Nothing Then
                    rCedulaProveedor = emisorNode("Identificacion")("Numero").InnerText.Trim
                End If
            End If

            ' Obtener la Clave
            Dim nodeClave As XmlNodeList = xmlDoc.GetElementsByTagName("Clave")
            If nodeClave.Count > 0 Then
                lblClave.Text = nodeClave(0).InnerText.Trim
            End If

            ' Obtener el nombre del documento
            Dim rootNodeDoc As XmlElement = xmlDoc.DocumentElement
            lblNombreDocumento.Text = rootNodeDoc.Name

            Dim nodeLineas As XmlNodeList = xmlDoc.GetElementsByTagName(lblNombreDocumento.Text.Trim)
            ' As in the 4.3 loader, the query matches IdProveedor against the supplier Id from
            ' LeerDocXml, not the cédula.
            rCedulaProveedor = lblCodigoProveedor.Text

            ' Obtener las líneas de detalle
            If nodeLineas.Count > 0 Then
                Dim nodeLineaDetalle As XmlNodeList = CType(nodeLineas(0), XmlElement).GetElementsByTagName("LineaDetalle")

                For Each lineaDetalle As XmlElement In nodeLineaDetalle
                    CodigoCABYS = ""
                    codigoArticulo = ""
                    ' Tag names match exactly, so CodigoCABYS elements are not counted among the
                    ' Codigo elements searched below.
                    Dim nodeCodigoCABYS As XmlNodeList = lineaDetalle.GetElementsByTagName("CodigoCABYS")
                    If nodeCodigoCABYS.Count > 0 Then
                        CodigoCABYS = nodeCodigoCABYS(0).InnerText.Trim
                    End If

                    Dim nodeCodigo As XmlNodeList = lineaDetalle.GetElementsByTagName("CodigoComercial")

                    If nodeCodigo.Count > 0 Then
                        Dim nodeCodigoItems As XmlNodeList = lineaDetalle.GetElementsByTagName("Codigo")

                        If nodeCodigoItems.Count > 0 Then
                            codigoArticulo = nodeCodigoItems(0).InnerText.Trim
                        End If

                    End If

                    Call Conectar()
                    Dim Comand As MySqlCommand
                    Dim lector As MySqlDataReader

                    Consulta = "SELECT CodigoProveedor.CodigoAlmacen, CodigoProveedor.IdProveedor, CodigoProveedor.CodigoProveedor, Productos.Detalle, Productos.Cabys
                                 FROM CodigoProveedor INNER JOIN Productos ON CodigoProveedor.CodigoAlmacen = Productos.Codigo
                                 WHERE CodigoProveedor.CodigoProveedor=@codigo AND CodigoProveedor.IdProveedor = @proveedor"

                    Comand = New MySqlCommand(Consulta, Conexion)
                    Comand.CommandType = CommandType.Text
                    Comand.Parameters.AddWithValue("@codigo", codigoArticulo)
                    Comand.Parameters.AddWithValue("@proveedor", rCedulaProveedor)
                    lector = Comand.ExecuteReader
                    Respuesta = False
                    While lector.Read
                        Respuesta = True
                        nombreDocumento = lector("CodigoProveedor").ToString
                        CodigoSistema = lector("CodigoAlmacen").ToString
                        codigoComercial = lector("Detalle").ToString
                        cCabysProveedor = lector("Cabys").ToString
                    End While
                    lector.Close()
                    Call Desconectar()

                    ' An unmatched line gets the "No tiene registro" marker that cmdActualizar
                    ' checks for in column 4.
                    If Not Respuesta Then
                        CodigoSistema = "No tiene registro"
                        codigoComercial = "No tiene registro"
                        nombreDocumento = "No tiene registro"
                        cCabysProveedor = "No tiene registro"
                    End If

                    Dim newRow As DataRow = dataTableXML.NewRow()
                    newRow("Codigo Sistema") = CodigoSistema
                    newRow("Cabys Proveedor") = CodigoCABYS
                    newRow("Detalle") = codigoComercial
                    newRow("Cabys Sistema") = cCabysProveedor
                    newRow("Codigo Asignado") = nombreDocumento
                    dataTableXML.Rows.Add(newRow)
                Next

                dvgLista.DataSource = dataTableXML
                FormatoDelGrid()
            End If

            ColorearLinea()

        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!!", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Widths are set by index and follow the DataTable column order, with the wide column for
    ''' Detalle. This must run after DataSource is set, when the columns exist.
    ''' </summary>
    Private Sub FormatoDelGrid()
        With dvgLista
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).Width = 125
            .Columns(1).Width = 125
            .Columns(2).Width = 375
            .Columns(3).Width = 125
            .Columns(4).Width = 125
        End With
    End Sub

    ''' <summary>
    ''' Copies the supplier's CABYS into Productos.Cabys for each grid row that has a matched
    ''' product and whose two CABYS columns differ.
    ''' </summary>
    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click
        Dim lineas As Integer = 0

        If dvgLista.RowCount > 0 Then
            For Each row As DataGridViewRow In dvgLista.Rows
                ' Column 4 is Codigo Asignado and holds the marker for unmatched lines. Columns 1
                ' and 3 are the XML CABYS and the stored CABYS.
                If row.Cells(4).Value <> "No tiene registro" Then
                    If row.Cells(1).Value <> row.Cells(3).Value Then
                        ' The row is counted before its update is attempted.
                        lineas += 1

                        ' Si por algún motivo la consulta update genera un error "Error de sintaxis..." usar esta conexión que no se caiga
                        Dim dt As New DataTable
                        Call Conectar()
                        ' The UPDATE is run as the adapter's select command, so Fill executes it.
                        ' It returns no rows and dt stays empty. Column 0, the product's
                        ' CodigoAlmacen, is matched against Productos.Codigo.
                        Dim da As New MySqlDataAdapter("Update productos set Cabys=@cabys where Codigo=@codigo", Conexion)
                        da.SelectCommand.Parameters.AddWithValue("@cabys", row.Cells(1).Value.ToString)
                        da.SelectCommand.Parameters.AddWithValue("@codigo", row.Cells(0).Value.ToString)
                        Dim cb As New MySqlCommandBuilder(da)

                        Try
                            da.Fill(dt)
                            Call Desconectar()
                        Catch ex As MySqlException
                            MessageBox.Show("Error de Conexión a la Base de Datos: " & ex.Message)
                        Finally
                            Call Desconectar()
                        End Try
                    End If
                End If
            Next
        End If
        If lineas > 0 Then
            MessageBox.Show("Datos editados con exito", "Aviso")
        End If
        ' The label shows the count even when it is zero. The grid itself is not reloaded here.
        lblLineas.Text = "Lineas Editadas : " & Convert.ToString(lineas)
    End Sub

    ''' <summary>
    ''' Sets red text on rows whose XML CABYS (column 1) differs from the stored one (column 3). For
    ''' example, "123" against "No tiene registro" turns red, while equal codes keep the default
    ''' colour.
    ''' </summary>
    Private Sub ColorearLinea()
        For j = 0 To dvgLista.RowCount - 1
            If dvgLista.Rows(j).Cells(1).Value <> dvgLista.Rows(j).Cells(3).Value Then
                dvgLista.Rows(j).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' On each formatting call, paints every cell's background red when the row's CABYS columns
    ''' differ, looking the columns up by name. Rows that match are not reset here.
    ''' </summary>
    Private Sub dvgLista_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dvgLista.CellFormatting
        If dvgLista.Rows(e.RowIndex).Cells("Cabys Proveedor").Value <> dvgLista.Rows(e.RowIndex).Cells("Cabys Sistema").Value Then
            For Each celda As DataGridViewCell In dvgLista.Rows(e.RowIndex).Cells
                If celda.ColumnIndex >= 0 Then
                    celda.Style.BackColor = Color.Red
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Closes the form. Load removed the Close item from the system menu.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
