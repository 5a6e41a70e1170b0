' Shows a stored electronic sale. On load, it reads the signed XML backup named by the code in
' lblArchivo and fills the customer, key and summary totals. It also builds a grid with one row
' per detail line. It then reads the matching response XML for the message and status. The checked
' option in Tipos picks the element whose LineaDetalle children become rows. The loaders share the
' folder and rutaArchivo fields and overwrite them, so each one builds its own path before using
' it. Errors are reported on screen and never raised to the caller.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class frmVerXmlVenta


    Private ArchivoXml As String
    ''' <summary>
    ''' Base name of the response file in use: the _07_RespuestaClave name, replaced by the _05_RESP
    ''' name when the first file is missing.
    ''' </summary>
    Private ArchivoRespuesta As String
    Private folder As String
    Private Dni As String
    ''' <summary>
    ''' Full path of the file being read. VerificarVersion, CargarFactura and CargarDocXmlRespuesta
    ''' each reset it for themselves.
    ''' </summary>
    Private rutaArchivo As String
    ''' <summary>
    ''' The Facturas, Nota Credito and Tiquetes options of the list that opens this screen; the
    ''' checked one gives the document type.
    ''' </summary>
    Public Tipos As RadioButton()

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' lblArchivo must be filled before both loaders, because they build their paths from it. Each
    ''' loader catches its own errors, so the response still loads when the invoice fails.
    ''' </summary>
    Private Sub frmVerXmlVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removes Close from the window's system menu. 0 is MF_BYCOMMAND, so &HF060 is the command
        ' id of Close (SC_CLOSE), not a position.
        Dim sysMenu As Integer = GetSystemMenu(Me.Handle.ToInt32, 0)
        Dim cerrarForm As Integer = RemoveMenu(sysMenu, &HF060, 0)
        lblArchivo.Text = PasaCodigo
        CargarFactura()
        CargarDocXmlRespuesta()

    End Sub

    ''' <summary>
    ''' Reads the document's default namespace and keeps the number that follows a "v". For example,
    ''' a namespace containing "/v4.4/" sets versionXML to "4.4". When nothing matches, versionXML
    ''' stays cleared, and a load failure shows a message box.
    ''' </summary>
    Private Sub VerificarVersion()
        rutaArchivo = ""
        rutaArchivo = FolderSalida & "Email\" & lblArchivo.Text.Trim
        Try
            Dim doc As New XmlDocument()
            doc.Load(rutaArchivo)
            Dim root As XmlElement = doc.DocumentElement
            Dim namespaceUri As String = root.GetAttribute("xmlns")
            versionXML = ""
            Dim coincidencia As Match = Regex.Match(namespaceUri, "v(\d+\.\d+)")
            If coincidencia.Success Then
                versionXML = coincidencia.Groups(1).Value
            End If

        Catch ex As Exception
            MessageBox.Show("Error al procesar el XML: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The first checked option wins, in the order Facturas, Nota Credito, Tiquetes. With none
    ''' checked, no root element is found for the detail lines and the Catch reports the failure.
    ''' </summary>
    Private Sub CargarFactura()
        Dim tipoComprobante As String = ""
        If Tipos(0).Checked Then
            tipoComprobante = "FacturaElectronica"
        ElseIf Tipos(1).Checked Then
            tipoComprobante = "NotaCreditoElectronica"
        ElseIf Tipos(2).Checked Then
            tipoComprobante = "TiqueteElectronico"
        End If

        ' Ruta del archivo XML
        folder = System.IO.Path.Combine(FolderSalida, "Respaldos\")
        ' Path.Combine inserts a separator if needed. Elsewhere, paths are built by plain
        ' concatenation, which needs FolderSalida to end with one.
        rutaArchivo = System.IO.Path.Combine(folder, lblArchivo.Text.Trim & "_02_Firmado.xml")

        ' Verificar si el archivo existe antes de intentar cargarlo
        If Not System.IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo XML firmado no existe: " & rutaArchivo, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Si el archivo existe, proceder a cargarlo
        Try
            ' The columns are untyped, so every cell holds the XML text as it was read.
            ' FormatoGrilla addresses these nine columns by position, so their order must stay as
            ' it is.
            Dim tabla2 As New DataTable
            tabla2.Columns.Add("Codigo")
            tabla2.Columns.Add("Cabys")
            tabla2.Columns.Add("Detalle")
            tabla2.Columns.Add("Cantidad")
            tabla2.Columns.Add("Medida")
            tabla2.Columns.Add("PrecioUnitario")
            tabla2.Columns.Add("Descuento")
            tabla2.Columns.Add("Tarifa")
            tabla2.Columns.Add("MontoTotal")

            Dim xDoc As XmlDocument
            xDoc = New XmlDocument
            xDoc.Load(rutaArchivo)

            ' Only tickets skip the Receptor lookup. For other types, a missing Receptor throws
            ' into the Catch, and Nombre is shown when NombreComercial is absent.
            If tipoComprobante <> "TiqueteElectronico" Then
                Dim receptor As XmlNode = xDoc.GetElementsByTagName("Receptor")(0)
                lblNombreCliente.Text = If(receptor("NombreComercial"), receptor("Nombre")).InnerText
            Else
                lblNombreCliente.Text = "Cliente Genérico"
            End If

            ' GetElementsByTagName searches the whole document, so the first Clave found anywhere
            ' is used.
            lblClave.Text = xDoc.GetElementsByTagName("Clave")(0).InnerText
            txtSubTotal.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalVenta").InnerText

            'Descuentos
            Dim xNodeListTotalDescuentos As XmlNodeList = xDoc.GetElementsByTagName("TotalDescuentos")
            ' When the document has no TotalDescuentos, the field shows "0.000" instead of
            ' failing. TotalExento below follows the same rule.
            If xNodeListTotalDescuentos.Count <> 0 Then
                txtTotalDescuento.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalDescuentos").InnerText
            Else
                txtTotalDescuento.Text = "0.000"
            End If

            'Exento
            Dim xNodeListTotalExento As XmlNodeList = xDoc.GetElementsByTagName("TotalExento")
            If xNodeListTotalExento.Count <> 0 Then
                txtExento.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalExento").InnerText
            Else
                txtExento.Text = "0.000"
            End If
            ' TotalGravado, TotalImpuesto and TotalComprobante are required. If one is missing,
            ' the read throws and the grid is never filled.
            txtGravado.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalGravado").InnerText
            txtImpuesto.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalImpuesto").InnerText
            txtTotal.Text = xDoc.GetElementsByTagName("ResumenFactura")(0)("TotalComprobante").InnerText

            ' Obtener el nodo de línea detalle en función del tipo de comprobante
            Dim NodeList As XmlNodeList = xDoc.GetElementsByTagName(tipoComprobante)
            ' Searching only under the type's root keeps the detail lines to that document type.
            Dim ElementosDetalleServicio As XmlNodeList = DirectCast(NodeList(0), XmlElement).GetElementsByTagName("LineaDetalle")

            ' Each tag search also matches nested descendants, and the first match is taken.
            ' Codigo, CodigoCABYS, Detalle, Cantidad, UnidadMedida, PrecioUnitario and MontoTotal
            ' must exist, or the whole load stops in the Catch.
            For Each Elemento As XmlElement In ElementosDetalleServicio
                Dim NodeCodigo As XmlNodeList = Elemento.GetElementsByTagName("Codigo")
                Dim NodeCabys As XmlNodeList = Elemento.GetElementsByTagName("CodigoCABYS")
                Dim NodeDetalle As XmlNodeList = Elemento.GetElementsByTagName("Detalle")
                Dim NodeCantidad As XmlNodeList = Elemento.GetElementsByTagName("Cantidad")
                Dim NodeUnidadMedida As XmlNodeList = Elemento.GetElementsByTagName("UnidadMedida")
                Dim NodePrecioUnitario As XmlNodeList = Elemento.GetElementsByTagName("PrecioUnitario")
                Dim NodeTarifa As XmlNodeList = Elemento.GetElementsByTagName("Tarifa")
                Dim NodeMontoDescuento As XmlNodeList = Elemento.GetElementsByTagName("MontoDescuento")
                Dim NodeMontoTotal As XmlNodeList = Elemento.GetElementsByTagName("MontoTotal")

                Dim row_tabla As DataRow = tabla2.NewRow
                row_tabla("Codigo") = NodeCodigo(0).InnerText
                row_tabla("Cabys") = NodeCabys(0).InnerText
                row_tabla("Detalle") = NodeDetalle(0).InnerText
                row_tabla("Cantidad") = NodeCantidad(0).InnerText
                row_tabla("Medida") = NodeUnidadMedida(0).InnerText
                row_tabla("PrecioUnitario") = NodePrecioUnitario(0).InnerText

                'descuento
                If Elemento.GetElementsByTagName("MontoDescuento").Count > 0 Then
                    row_tabla("Descuento") = NodeMontoDescuento(0).InnerText
                Else
                    row_tabla("Descuento") = "0.00"
                End If

                'tarifa
                If Elemento.GetElementsByTagName("Tarifa").Count > 0 Then
                    If Elemento.GetElementsByTagName("Tarifa").Count = 1 Then
                        row_tabla("Tarifa") = NodeTarifa(0).InnerText
                    End If
                    If Elemento.GetElementsByTagName("Tarifa").Count = 2 Then
                        row_tabla("Tarifa") = NodeTarifa(1).InnerText
                    End If
                Else
                    row_tabla("Tarifa") = "0.00"
                End If

                row_tabla("MontoTotal") = NodeMontoTotal(0).InnerText
                tabla2.Rows.Add(row_tabla)
            Next

            ' The table is bound before formatting, because FormatoGrilla styles the columns that
            ' binding creates.
            dvgLista.DataSource = tabla2
            FormatoGrilla()

        Catch ex As Exception
            MessageBox.Show("Ocurrio un error....!! " & ex.ToString(), "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Prefers the _07_RespuestaClave file and falls back to _05_RESP. If neither exists, it warns
    ''' and stops.
    ''' </summary>
    Public Sub CargarDocXmlRespuesta()
        ArchivoRespuesta = lblArchivo.Text.Trim & "_07_RespuestaClave"
        folder = FolderSalida & "Respaldos\"
        rutaArchivo = folder & ArchivoRespuesta & ".xml"
        ' Verificar si el archivo existe 07 respuesta
        If Not System.IO.File.Exists(rutaArchivo) Then
            ArchivoRespuesta = lblArchivo.Text.Trim & "_05_RESP"
            rutaArchivo = folder & ArchivoRespuesta & ".xml"
        End If
        ' Verificar si el archivo existe 05 respuesta
        If Not System.IO.File.Exists(rutaArchivo) Then
            MessageBox.Show("El archivo de respuesta XML no existe.", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ' Si el archivo existe, proceder a cargarlo
        Try
            Dim xDoc As New XmlDocument
            xDoc.Load(rutaArchivo)

            ' The first Mensaje, DetalleMensaje and EstadoMensaje are shown. Failures go to lblMsg
            ' rather than a dialog.
            txtMensaje.Text = xDoc.GetElementsByTagName("Mensaje")(0).InnerText
            txtDetalleMensaje.Text = xDoc.GetElementsByTagName("DetalleMensaje")(0).InnerText
            txtEstado.Text = xDoc.GetElementsByTagName("EstadoMensaje")(0).InnerText
        Catch ex As Exception
            lblMsg.Text = "Error al cargar el XML: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Indexes follow tabla2's order: 0 Codigo, 1 Cabys, 2 Detalle, 3 Cantidad, 4 Medida, 5
    ''' PrecioUnitario, 6 Descuento, 7 Tarifa, 8 MontoTotal. It needs the grid already bound to that
    ''' table.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dvgLista
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            'alineación y formato de columnas

            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            'ajuste columnas
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 260
            .Columns(3).Width = 60
            .Columns(4).Width = 50
            .Columns(5).Width = 90
            .Columns(6).Width = 90
            .Columns(7).Width = 50
            .Columns(8).Width = 100


            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"

        End With

    End Sub

    ''' <summary>
    ''' Because Load removes Close from the system menu, this button is the way out that the form
    ''' offers.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
