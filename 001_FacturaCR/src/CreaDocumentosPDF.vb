' Turns a signed electronic invoice XML into a PDF with PdfSharp drawing calls. CreaDocumentoPDF
' maps Variables.TipoDocumento to a display title and an element name and stores them in
' NombreDocumento and Parametro. It then runs CrearArchivoFacturaPDF, which reads
' <name>_02_Firmado.xml from the Respaldos folder, draws the header, the parties, a paginated line
' table, a QR image of the Clave and the summary totals, and saves <name>.pdf beside it. The other
' builders draw a fixed-grid single-page layout through XTextFormatter rectangles, and they read
' Parametro to find the element that encloses the line items, so Parametro must be set before they
' run. CrearArchivoCompraPDF applies that grid to a received XML in the Email folder, and failures
' are reported on Form1.lblMsgError or in message boxes, except for loads and lookups outside a
' Try, whose exceptions reach the caller.
Imports System.Xml
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout

Module CreaDocumentosPDF
    ' Declaración de variables a nivel de módulo
    Dim Clave As String
    Dim NumeroConsecutivo As String
    Dim FechaEmision As String
    ''' <summary>
    ''' Display title set by CreaDocumentoPDF and drawn as the heading by all five builders.
    ''' CrearArchivoFacturaPDF also compares it with the exact text "Tiquete Electronico" to decide
    ''' whether to read and draw the receiver, so changing the wording in CreaDocumentoPDF changes
    ''' that behaviour too.
    ''' </summary>
    Public NombreDocumento As String
    ''' <summary>
    ''' Tag name of the element whose LineaDetalle descendants the grid-layout builders list, for
    ''' example FacturaElectronica for type "1". CrearArchivoFacturaPDF does not read it. If it is
    ''' unset or names a tag absent from the file, the first match is Nothing and the LineaDetalle
    ''' lookup on it raises.
    ''' </summary>
    Public Parametro As String
    ''' <summary>
    ''' Text encoded into the QR image. CrearArchivoFacturaPDF clears it on entry and then sets it
    ''' to the Clave, so a run that fails before the Clave is read leaves it empty.
    ''' </summary>
    Dim textoQR As String
    ''' <summary>
    ''' File name handed to QRGenerator.GenerarQR. The drawing step tests and loads the literal path
    ''' StartupPath\miqr.png rather than this field, so the two must be changed together for the
    ''' image to keep appearing.
    ''' </summary>
    Dim nombreArchivoQR As String = "miqr.png"

    ' Variables de Nivel de Módulo para el emisor
    Dim EmisorNombre As String
    Dim EmisorIdentificacion As String
    Dim EmisorNombreComercial As String
    Dim EmisorOtrasSenas As String
    Dim EmisorNombreNumTelefono As String
    Dim EmisorCorreoElectronico As String

    ' Variables de Nivel de Módulo para el Receptor
    Dim ReceptorNombre As String
    Dim ReceptorIdentificacion As String
    Dim ReceptorNombreComercial As String
    Dim ReceptorOtrasSenas As String
    Dim ReceptorNombreNumTelefono As String
    Dim ReceptorCorreoElectronico As String

    ' Variables de Nivel de Módulo para otros campos de Encabezado
    Dim CondicionVenta As String
    Dim MedioPago As String

    ' Variables de Nivel de Módulo para Linea
    Dim NumeroLinea As String
    Dim Codigo As String
    Dim Cantidad As String
    Dim UnidadMedida As String
    Dim Detalle As String
    Dim PrecioUnitario As String
    Dim MontoTotal As String
    Dim MontoDescuento As String
    Dim NaturalezaDescuento As String
    Dim SubTotal As String
    Dim CodigoIva As String
    Dim Tarifa As String
    Dim MontoIva As String
    Dim ImpuestoNeto As String
    Dim MontoTotalLinea As String

    ' Variables para el resumen de las factura
    Dim CodigoMoneda As String
    Dim TipoCambio As String
    Dim TotalMercanciasGravadas As String
    Dim TotalMercanciasExentas As String
    Dim TotalGravado As String
    Dim TotalExento As String
    Dim TotalVenta As String
    Dim TotalDescuentos As String
    Dim TotalVentaNeta As String
    Dim TotalImpuesto As String
    Dim TotalComprobante As String

    ' Variables de Nivel de Módulo para la conversión de comas a puntos
    Dim DatoNumericoSinConvertir As String
    Dim DatoNumericoCovertido As Decimal
    Dim TieneIva As Boolean
    Dim TieneDescuento As Boolean

    ''' <summary>
    ''' Maps the codes "1" to "4" onto the title and element name, then builds the PDF. Any other
    ''' value, including empty text or Nothing (which VB compares as empty), returns before drawing
    ''' and leaves NombreDocumento and Parametro holding whatever the previous call stored.
    ''' </summary>
    Public Sub CreaDocumentoPDF()
        Select Case Variables.TipoDocumento
            Case "1"
                Parametro = "FacturaElectronica"
                NombreDocumento = "Factura Electronica"
            Case "2"
                Parametro = "NotaDebitoElectronica"
                NombreDocumento = "Nota Debito Electronica"
            Case "3"
                Parametro = "NotaCreditoElectronica"
                NombreDocumento = "Nota Credito Electronica"
            Case "4"
                Parametro = "TiqueteElectronico"
                NombreDocumento = "Tiquete Electronico"
            Case Else
                ' Returning here skips PDF creation entirely, and no message is set for an unknown
                ' type.
                Return
        End Select
        ' Only CrearArchivoFacturaPDF is reached from here. It uses NombreDocumento for the title
        ' and the ticket test but never reads Parametro.
        CrearArchivoFacturaPDF()
    End Sub

    ''' <summary>
    ''' Works in three stages inside one Try: it reads every needed value from the signed XML first,
    ''' then draws top to bottom with a running y cursor in points from the top edge, and saves
    ''' last. Because the save is the final statement, any exception before it leaves no new PDF and
    ''' ends in the Catch. Such exceptions include a malformed file, an absent tag or a total that
    ''' does not parse.
    ''' </summary>
    Public Sub CrearArchivoFacturaPDF()
        ' Reset before the Try so that a value left from the previous document cannot reach this
        ' run's QR if reading stops early.
        textoQR = ""

        Try
            ' Verificar si el archivo existe
            If Not System.IO.File.Exists(Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo.Trim & "_02_Firmado.xml") Then
                Form1.lblMsgError.Text = "El archivo no existe : " & Variables.xmlArchivo & " Seccion Crear PDF"
                Return
            End If

            ' Cargar el documento XML
            Dim xmlPath As String = System.IO.Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(xmlPath)

            ' Variables para emisor
            Dim emisorNombre As String = xmlDoc.GetElementsByTagName("Nombre")(0).InnerText
            Dim emisorCedula As String = xmlDoc.GetElementsByTagName("Numero")(0).InnerText
            Dim emisorCorreo As String = xmlDoc.GetElementsByTagName("CorreoElectronico")(0).InnerText
            Dim emisorTelefono As String = xmlDoc.GetElementsByTagName("NumTelefono")(0).InnerText
            Dim emisorDireccion As String = xmlDoc.GetElementsByTagName("OtrasSenas")(0).InnerText

            ' Verificación de existencia de la etiqueta 'TipoDocumento' en 'InformacionReferencia'
            ' Si el nodo no existe, se deja una cadena vacía
            Dim tipoDocIR As String = String.Empty
            ' TipoDocIR is read only when an InformacionReferencia element exists, and then the
            ' first one in the file is used. A reference block without any TipoDocIR makes this
            ' lookup raise. With no reference block the value stays empty, which never equals
            ' "04", so only the ticket test can then hide the receiver.
            If xmlDoc.GetElementsByTagName("InformacionReferencia").Count > 0 Then
                tipoDocIR = xmlDoc.GetElementsByTagName("TipoDocIR")(0).InnerText
            End If

            ' Variables para receptor
            Dim receptorNombre As String = ""
            Dim receptorCedula As String = ""
            Dim receptorCorreo As String = ""
            Dim receptorTelefono As String = ""

            ' Si no es un Tiquete electrónico y no es nota de crédito 04
            If NombreDocumento <> "Tiquete Electronico" And tipoDocIR <> "04" Then
                ' The receiver is read only for non-ticket documents whose reference type is not
                ' "04". The drawing section repeats the same test, so the two conditions must stay
                ' identical, or the PDF shows empty receiver lines or skips values read here.
                ' Index 1 takes the second occurrence of each tag, so Nombre, Numero and
                ' NumTelefono must each occur at least twice or the read raises.
                receptorNombre = xmlDoc.GetElementsByTagName("Nombre")(1).InnerText
                receptorCedula = xmlDoc.GetElementsByTagName("Numero")(1).InnerText
                ' Only the e-mail lookup is guarded by a count. With a single CorreoElectronico in
                ' the file, the receiver's e-mail prints as empty text instead of raising.
                Dim correos As XmlNodeList = xmlDoc.GetElementsByTagName("CorreoElectronico")
                receptorCorreo = If(correos.Count > 1, correos(1).InnerText, "")
                receptorTelefono = xmlDoc.GetElementsByTagName("NumTelefono")(1).InnerText
            End If

            ' Variables generales
            Dim clave As String = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
            Dim numeroConsecutivo As String = xmlDoc.GetElementsByTagName("NumeroConsecutivo")(0).InnerText
            ' The emission timestamp is kept as raw text and printed unchanged, so no date parsing
            ' or time-zone conversion happens in this method.
            Dim fechaEmision As String = xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText

            ' Variables para encabezado
            Dim condicionVenta As String = xmlDoc.GetElementsByTagName("CondicionVenta")(0).InnerText
            Dim codigoMoneda As String = xmlDoc.GetElementsByTagName("CodigoMoneda")(0).InnerText
            ' Currency, exchange rate and payment code are printed as the text found, with no
            ' numeric conversion. Each of the four header tags must exist, or its lookup raises
            ' before anything is drawn.
            Dim tipoCambio As String = xmlDoc.GetElementsByTagName("TipoCambio")(0).InnerText
            Dim tipoMedioPago As String = xmlDoc.GetElementsByTagName("TipoMedioPago")(0).InnerText

            'Variable para QR
            textoQR = clave

            ' Variables para líneas de detalle
            Dim lineas As XmlNodeList = xmlDoc.GetElementsByTagName("LineaDetalle")

            ' Variables para el resumen de la factura
            Dim totalServGravados As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalServGravados")(0).InnerText)
            Dim totalServExentos As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalServExentos")(0).InnerText)
            Dim totalMercanciasGravadas As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalMercanciasGravadas")(0).InnerText)
            Dim totalMercanciasExentas As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalMercanciasExentas")(0).InnerText)
            Dim totalGravado As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalGravado")(0).InnerText)
            Dim totalExento As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalExento")(0).InnerText)
            Dim totalVenta As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalVenta")(0).InnerText)
            Dim totalDescuentos As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalDescuentos")(0).InnerText)
            Dim totalVentaNeta As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalVentaNeta")(0).InnerText)
            Dim totalImpuesto As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalImpuesto")(0).InnerText)
            Dim totalComprobante As Double = Convert.ToDouble(xmlDoc.GetElementsByTagName("TotalComprobante")(0).InnerText)

            ' Crear el documento PDF
            Dim document As New PdfDocument()
            ' The title becomes the PDF's document-information title as well as the first line
            ' drawn on the page.
            document.Info.Title = NombreDocumento

            ' Crear página del PDF
            Dim page As PdfPage = document.AddPage()

            ' Objeto XGraphics para dibujar
            Dim gfx As XGraphics = XGraphics.FromPdfPage(page)

            ' Definir fuentes
            Dim font As New XFont("Verdana", 10, XFontStyle.Regular)
            Dim fontBold As New XFont("Verdana", 10, XFontStyle.Bold)

            ' Cargar el logotipo si existe
            If System.IO.File.Exists(Application.StartupPath & "\Logo\Logo.JPG") Then
                Dim logoImage As XImage = XImage.FromFile(Application.StartupPath & "\Logo\Logo.JPG")
                Dim logoWidth As Double = 100  ' Ajusta el ancho del logo
                Dim logoHeight As Double = 50 ' Ajusta la altura del logo
                gfx.DrawImage(logoImage, New XRect(450, 50, logoWidth, logoHeight))
            End If

            ' Variables de posición
            Dim x As Integer = 50
            Dim y As Integer = 50

            ' Dibujar el nombre del documento
            gfx.DrawString(NombreDocumento, fontBold, XBrushes.Black, New XPoint(x, y))
            y += 20

            ' Dibujar el número consecutivo
            font = New XFont("Verdana", 8, XFontStyle.Regular)
            gfx.DrawString("Número Consecutivo: " & numeroConsecutivo, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar la clave
            gfx.DrawString("Clave: " & clave, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar la fecha de emisión
            gfx.DrawString("Fecha Emisión: " & fechaEmision, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar una línea separadora
            gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar la información del emisor
            gfx.DrawString("Emisor: " & emisorNombre, font, XBrushes.Black, New XPoint(x, y))
            y += 15
            gfx.DrawString("Identificación: " & emisorCedula, font, XBrushes.Black, New XPoint(x, y))
            y += 15
            gfx.DrawString("Correo: " & emisorCorreo, font, XBrushes.Black, New XPoint(x, y))
            y += 15
            gfx.DrawString("Teléfono: " & emisorTelefono, font, XBrushes.Black, New XPoint(x, y))
            y += 15
            gfx.DrawString("Direccion: " & emisorDireccion, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar una línea separadora
            gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar la información del receptor
            If NombreDocumento <> "Tiquete Electronico" And tipoDocIR <> "04" Then

                ' This is the same condition used when reading the receiver. For tickets and
                ' reference type "04", the four receiver lines and their separator are omitted, so
                ' everything below moves up by 5 × 15 = 75 points.
                gfx.DrawString("Receptor: " & receptorNombre, font, XBrushes.Black, New XPoint(x, y))
                y += 15
                gfx.DrawString("Identificación: " & receptorCedula, font, XBrushes.Black, New XPoint(x, y))
                y += 15
                gfx.DrawString("Correo: " & receptorCorreo, font, XBrushes.Black, New XPoint(x, y))
                y += 15
                gfx.DrawString("Teléfono: " & receptorTelefono, font, XBrushes.Black, New XPoint(x, y))
                y += 15

                ' Dibujar una línea separadora
                gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
                y += 15
            End If

            ' Dibujar las condiciones de venta
            Dim condVenta As String
            ' Codes "01" and "02" map to their labels. Any other code, including an empty element,
            ' prints "Desconocido". The comparison is exact, so spaces around the code in the XML
            ' also fall to the default case.
            Select Case condicionVenta
                Case "01"
                    condVenta = "Contado"
                Case "02"
                    condVenta = "Crédito"
                Case Else
                    condVenta = "Desconocido"
            End Select
            gfx.DrawString("Condición de Venta: " & condVenta, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            'Dibujar el código de moneda
            gfx.DrawString("Código Moneda: " & codigoMoneda, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar el tipo de cambio
            gfx.DrawString("Tipo de Cambio: " & tipoCambio, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar el tipo de medio de pago
            Dim medioPago As String
            ' Seven payment codes map to labels, and anything else prints the fallback text. Only
            ' the first TipoMedioPago in the file was read, so a document listing several payment
            ' methods shows just the first.
            Select Case tipoMedioPago
                Case "01"
                    medioPago = "Efectivo"
                Case "02"
                    medioPago = "Tarjeta"
                Case "03"
                    medioPago = "Cheque"
                Case "04"
                    medioPago = "Transferencia – depósito bancario"
                Case "05"
                    medioPago = "Recaudado por terceros"
                Case "06"
                    medioPago = "SINPE MOVIL"
                Case "07"
                    medioPago = "Plataforma Digital"
                Case Else
                    medioPago = "Tipo de pago desconocido"
            End Select
            gfx.DrawString("Medio de Pago: " & medioPago, font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Dibujar una línea separadora
            gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
            y += 15

            'Dibujar las líneas de detalle

            ' Definir las posiciones originales de las columnas
            Dim xInicialCantidad As Integer = x
            Dim xInicialDetalle As Integer = x + 75
            Dim xInicialPreciou As Integer = x + 230
            Dim xInicialImp As Integer = x + 290
            Dim xInicialDesc As Integer = x + 350
            Dim xInicialSubTot As Integer = x + 400
            Dim xInicialTotal As Integer = x + 450

            ' Dibujar los encabezados de la tabla en las posiciones originales
            font = New XFont("Verdana", 10, XFontStyle.Regular)
            fontBold = New XFont("Verdana", 9, XFontStyle.Bold)

            gfx.DrawString("Código", fontBold, XBrushes.Black, New XPoint(xInicialCantidad, y))
            gfx.DrawString("Detalle", fontBold, XBrushes.Black, New XPoint(xInicialDetalle, y))
            gfx.DrawString("Cantidad", fontBold, XBrushes.Black, New XPoint(xInicialPreciou, y))
            gfx.DrawString("Precio/U", fontBold, XBrushes.Black, New XPoint(xInicialImp, y))
            gfx.DrawString("Imp.", fontBold, XBrushes.Black, New XPoint(xInicialDesc, y))
            gfx.DrawString("Desc.", fontBold, XBrushes.Black, New XPoint(xInicialSubTot, y))
            gfx.DrawString("Sub-Total", fontBold, XBrushes.Black, New XPoint(xInicialTotal, y))
            y += 15


            ' Dibujar una línea separadora
            font = New XFont("Verdana", 8, XFontStyle.Regular)
            gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Definir el margen inferior antes de agregar nuevas líneas y cambiar de página
            Dim margenInferior As Integer = 729

            ' Bucle para procesar las líneas de detalle
            For Each linea As XmlNode In lineas

                ' Verificar si al añadir nuevas líneas se excede el margen inferior
                If (y + 15) > margenInferior Then
                    ' Agregar una nueva página si el contenido se excede del margen inferior
                    page = document.AddPage()
                    ' The test runs before each row, so a row is never split across pages, and
                    ' headings are repeated only when another row actually follows. The previous
                    ' XGraphics is replaced, and the new page restarts at y = 50 with only the
                    ' table headings and separator, not the document header. Those headings use
                    ' the fonts set before the loop: 9-point bold and 8-point regular.
                    gfx = XGraphics.FromPdfPage(page)
                    ' Reiniciar la posición y y redibujar los encabezados de la tabla
                    y = 50
                    gfx.DrawString("Código", fontBold, XBrushes.Black, New XPoint(xInicialCantidad, y))
                    gfx.DrawString("Detalle", fontBold, XBrushes.Black, New XPoint(xInicialDetalle, y))
                    gfx.DrawString("Cantidad", fontBold, XBrushes.Black, New XPoint(xInicialPreciou, y))
                    gfx.DrawString("Precio/U", fontBold, XBrushes.Black, New XPoint(xInicialImp, y))
                    gfx.DrawString("Imp.", fontBold, XBrushes.Black, New XPoint(xInicialDesc, y))
                    gfx.DrawString("Desc.", fontBold, XBrushes.Black, New XPoint(xInicialSubTot, y))
                    gfx.DrawString("Sub-Total", fontBold, XBrushes.Black, New XPoint(xInicialTotal, y))
                    y += 15
                    ' Dibujar una línea separadora
                    gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
                    y += 15
                End If

                ' Obtener los valores de la línea de detalle
                Dim codigoLinea As String = If(linea("CodigoComercial") IsNot Nothing AndAlso linea("CodigoComercial")("Codigo") IsNot Nothing, linea("CodigoComercial")("Codigo").InnerText, String.Empty)
                Dim detalleLinea As String = If(linea("Detalle") IsNot Nothing, linea("Detalle").InnerText, String.Empty)
                ' Cantidad, PrecioUnitario, Tarifa, MontoDescuento and MontoTotal are parsed with
                ' Double.TryParse under the current culture. Text that fails to parse yields 0.0,
                ' which TryParse already assigns on failure; the explicit reset makes the outcome
                ' visible. For example, "3.5" parses as 3.5 where the culture's decimal mark is a
                ' period.
                Dim cantidadLinea As Double = 0.0
                If linea("Cantidad") IsNot Nothing Then
                    If Not Double.TryParse(linea("Cantidad").InnerText, cantidadLinea) Then
                        cantidadLinea = 0.0
                    End If
                End If
                Dim precioLinea As Double = 0.0
                If linea("PrecioUnitario") IsNot Nothing Then
                    If Not Double.TryParse(linea("PrecioUnitario").InnerText, precioLinea) Then
                        precioLinea = 0.0
                    End If
                End If
                ' Only the Tarifa under the line's first Impuesto child is shown, so a line
                ' carrying several taxes displays one rate.
                Dim impuestoLinea As Double = 0.0
                If linea("Impuesto") IsNot Nothing AndAlso linea("Impuesto")("Tarifa") IsNot Nothing Then
                    If Not Double.TryParse(linea("Impuesto")("Tarifa").InnerText, impuestoLinea) Then
                        impuestoLinea = 0.0
                    End If
                End If
                ' Only the first Descuento child's MontoDescuento is read, and further discounts
                ' on the same line are not included in this column.
                Dim descuentoLinea As Double = 0.0
                If linea("Descuento") IsNot Nothing AndAlso linea("Descuento")("MontoDescuento") IsNot Nothing Then
                    If Not Double.TryParse(linea("Descuento")("MontoDescuento").InnerText, descuentoLinea) Then
                        descuentoLinea = 0.0
                    End If
                End If
                ' The last column shows the line's MontoTotal element, not MontoTotalLinea.
                Dim totalLinea As Double = 0.0
                If linea("MontoTotal") IsNot Nothing Then
                    If Not Double.TryParse(linea("MontoTotal").InnerText, totalLinea) Then
                        totalLinea = 0.0
                    End If
                End If

                ' Dibujar los valores de la línea de detalle en las posiciones originales

                gfx.DrawString(codigoLinea, font, XBrushes.Black, New XPoint(xInicialCantidad, y))
                ' Mid keeps at most the first 30 characters so the description does not run into
                ' the next column. Shorter or empty text is returned as is.
                gfx.DrawString(Mid(detalleLinea, 1, 30), font, XBrushes.Black, New XPoint(xInicialDetalle, y))
                ' Numeric columns are right-aligned by hand: each text starts at column start +
                ' width − measured width, which fixes its right edge. For the quantity column the
                ' edge is 280 + 30 = 310, so if "12.50" measures 20 points it starts at 290. The
                ' other right edges are 385, 425, 475 and 555, and the code and description
                ' columns are left-aligned.
                gfx.DrawString(cantidadLinea.ToString("0.00"), font, XBrushes.Black, New XPoint(xInicialPreciou + 30 - gfx.MeasureString(cantidadLinea.ToString("0.00"), font).Width, y))
                gfx.DrawString(precioLinea.ToString("0.00"), font, XBrushes.Black, New XPoint(xInicialImp + 45 - gfx.MeasureString(precioLinea.ToString("0.00"), font).Width, y))
                gfx.DrawString(impuestoLinea.ToString("0.00"), font, XBrushes.Black, New XPoint(xInicialDesc + 25 - gfx.MeasureString(impuestoLinea.ToString("0.00"), font).Width, y))
                gfx.DrawString(descuentoLinea.ToString("0.00"), font, XBrushes.Black, New XPoint(xInicialSubTot + 25 - gfx.MeasureString(descuentoLinea.ToString("0.00"), font).Width, y))
                gfx.DrawString(totalLinea.ToString("0.00"), font, XBrushes.Black, New XPoint(xInicialTotal + 55 - gfx.MeasureString(totalLinea.ToString("0.00"), font).Width, y))
                y += 15
            Next

            ' Dibujar una línea separadora
            gfx.DrawString("=============================================================================", font, XBrushes.Black, New XPoint(x, y))
            y += 15

            ' Pasar a una nueva página si los totales y el pie no caben sobre el margen inferior
            If (y + 12 * 15) > margenInferior Then
                ' Reserves room for twelve 15-point rows: the eleven totals plus the first footer
                ' line. With y = 560, the need is 560 + 180 = 740, which exceeds 729, so the
                ' totals start on a fresh page at y = 50 without table headings. The 80-point QR
                ' image fits inside the reserved height.
                page = document.AddPage()
                gfx = XGraphics.FromPdfPage(page)
                y = 50
            End If

            ' Crear el QRcode
            QRGenerator.GenerarQR(textoQR, nombreArchivoQR, 80)
            ' Cargar el código QR si existe
            If System.IO.File.Exists(Application.StartupPath & "\miqr.png") Then
                ' GenerarQR runs on each call with this document's Clave. Drawing then depends
                ' only on the file being present. The QR sits at the left margin, level with the
                ' first total, while the totals start 250 points to the right, so the two blocks
                ' share the same rows. If the file is absent, the totals still print.
                Dim qrImage As XImage = XImage.FromFile(Application.StartupPath & "\miqr.png")
                gfx.DrawImage(qrImage, New XRect(50, y, 80, 80))
            End If


            ' Summary rows use 9-point fonts. Labels start at x + 250 = 300, and amounts are
            ' right-aligned to x + 505 = 555, the same right edge as the line-total column.
            font = New XFont("Verdana", 9, XFontStyle.Regular)
            fontBold = New XFont("Verdana", 9, XFontStyle.Bold)

            ' Each amount is measured and placed so that it ends at 555. For 1500 the text
            ' "1500.00" is drawn, with no thousands separator, because "0.00" has no grouping.
            gfx.DrawString("Total Serv.Gravados", fontBold, XBrushes.Black, New XPoint(x + 250, y))
            gfx.DrawString(totalServGravados.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalServGravados.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Serv.Exentos", fontBold, XBrushes.Black, New XPoint(x + 250, y))
            gfx.DrawString(totalServExentos.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalServExentos.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Mercancias Gravadas", fontBold, XBrushes.Black, New XPoint(x + 250, y))
            gfx.DrawString(totalMercanciasGravadas.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalMercanciasGravadas.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Mercancias Exentas", fontBold, XBrushes.Black, New XPoint(x + 250, y))
            gfx.DrawString(totalMercanciasExentas.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalMercanciasExentas.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Gravado", fontBold, XBrushes.Black, New XPoint(x + 250, y))  'Sumatoria de los totales Servicios/Bienes gravados
            gfx.DrawString(totalGravado.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalGravado.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Exento", fontBold, XBrushes.Black, New XPoint(x + 250, y)) 'Sumatoria de los totales Servicios/Bienes exentos
            gfx.DrawString(totalExento.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalExento.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Venta", fontBold, XBrushes.Black, New XPoint(x + 250, y)) 'Total Gravado + Total Exento
            gfx.DrawString(totalVenta.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalVenta.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Descuentos", fontBold, XBrushes.Black, New XPoint(x + 250, y)) ' Sumatoria de los descuentos asociados a las líneas de factura según el detalle
            gfx.DrawString(totalDescuentos.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalDescuentos.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Venta Neta", fontBold, XBrushes.Black, New XPoint(x + 250, y)) 'Total Ventas - Total de descuentos
            gfx.DrawString(totalVentaNeta.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalVentaNeta.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Impuesto", fontBold, XBrushes.Black, New XPoint(x + 250, y)) 'Sumatoria de impuestos trasladados, desglosados y agrupados por tipo de impuesto es decir IVA/Impuesto Selectivo de Consumo
            gfx.DrawString(totalImpuesto.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalImpuesto.ToString("0.00"), font).Width, y))
            y += 15
            gfx.DrawString("Total Comprobante", fontBold, XBrushes.Black, New XPoint(x + 250, y)) ' Total Venta Neta + Total Impuestos
            gfx.DrawString(totalComprobante.ToString("0.00"), font, XBrushes.Black, New XPoint(x + 505 - gfx.MeasureString(totalComprobante.ToString("0.00"), font).Width, y))
            y += 15

            ' Dibujar el texto del footer
            font = New XFont("Verdana", 7, XFontStyle.Regular)
            ' The footer uses 7-point regular, and both footer lines are fixed text rather than
            ' values read from the XML. The second line is drawn 15 points below the first,
            ' without another room check.
            fontBold = New XFont("Verdana", 7, XFontStyle.Regular)
            gfx.DrawString("Autorizada mediante resolucion No.", font, XBrushes.Black, New XPoint(x, y))
            y += 15
            gfx.DrawString("MH-DGT-RES-0027-2024 Del 13-11-2024 Version 4.4", font, XBrushes.Black, New XPoint(x, y))


            ' Guardar el documento PDF 
            Dim pdfPath As String = Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo & ".pdf"
            document.Save(pdfPath)

        Catch ex As Exception
            ' Every failure in the method ends here, with the exception's message on the form
            ' label. Nothing is rethrown, so the caller gets no signal that the PDF was not
            ' written.
            Form1.lblMsgError.Text = "Error en la generación del PDF: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Draws the same signed XML in a single-page grid: issuer fields in a left column, receiver,
    ''' sale and currency fields in a right column, then a fixed table and totals. Fields are read
    ''' by path under Emisor, Receptor and ResumenFactura. Line items are scoped to the element
    ''' named by Parametro. There are no page breaks, so rows keep going down the same page. Only
    ''' the load and the save are guarded; other lookup failures propagate to the caller.
    ''' </summary>
    Public Sub CrearArchivoFacturaPDF_old()

        ' Revisar que exista el archivo 
        If Not System.IO.File.Exists(Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo.Trim.ToString & "_02_Firmado.xml") Then
            Form1.lblMsgError.Text = "El archivo no existe : " & Variables.xmlArchivo.ToString & " Seccion Crear PDF"
            Return
        End If

        ' Both descriptions start empty. The If chains below assign them on every path, so the PDF
        ' always shows some text for the sale condition and the payment method.
        Dim MedioPagoDescripcion As String = ""
        Dim MedioPagoCodigo As String = ""
        Dim CondicionVentaDescripcion As String = ""
        Dim CondicionVentaCodigo As String = ""

        ' Crear el XmlDocument
        Dim xmlDoc As New XmlDocument()
        ' Cargar el XML en el XmlDocument
        Try
            ' The path matches the existence check above. A malformed file raises here and is
            ' reported with the same "does not exist" text as an absent file, and the method then
            ' returns.
            Dim xmlPath As String = System.IO.Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")
            xmlDoc.Load(xmlPath)
        Catch ex As Exception
            Form1.lblMsgError.Text = "El archivo no existe : " & Variables.xmlArchivo.ToString & " Seccion Crear PDF"
            Return
        End Try

        Dim document As New PdfSharp.Pdf.PdfDocument()
        Dim page As PdfSharp.Pdf.PdfPage = document.AddPage()
        ' All text in this layout is drawn in 7-point Arial.
        Dim font As New PdfSharp.Drawing.XFont("Arial", 7, PdfSharp.Drawing.XFontStyle.Regular)
        Dim fontm As New PdfSharp.Drawing.XFont("Arial", 15, PdfSharp.Drawing.XFontStyle.Bold)
        ' Letter size, portrait. Every coordinate below is absolute on this single page.
        page.Size = PdfSharp.PageSize.Letter
        page.Orientation = PdfSharp.PageOrientation.Portrait

        ' Crear un objeto XGraphics para dibujar sobre la página
        Dim gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' Crear un objeto XStringFormat para alinear el texto
        Dim formato As New PdfSharp.Drawing.XStringFormat()

        ' Especificar la ruta del archivo PDF
        Dim filePath As String = Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo & ".pdf"

        ' Especificar el rectángulo en el que se dibujará el texto
        Dim rectangulo As New PdfSharp.Drawing.XRect(30, 40, 100, 20) '(x,y,ancho,alto)
        ' Each field block below creates a fresh XTextFormatter with Justify alignment. It draws a
        ' label at x = 10 (or 400) and the value 85 (or 60) points further right. The formatter
        ' wraps text to the rectangle's width, so the 200-point value boxes in the left column
        ' limit how wide issuer fields can run.
        Dim textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)

        ' The title is drawn at (250, 40) in the same 7-point font as every other field.
        rectangulo = New PdfSharp.Drawing.XRect(250, 40, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(NombreDocumento, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)


        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify



        'NOMBRE
        rectangulo = New PdfSharp.Drawing.XRect(10, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 60, 200, 20) '(x,y,ancho,alto)
        ' Path lookups take the first Emisor element's direct child Nombre. Item returns Nothing
        ' for an absent child, and .InnerText then raises, which this method does not catch.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 70, 200, 20) '(x,y,ancho,alto)
        ' The issuer's number is read from Emisor/Identificacion/Numero, so both levels must
        ' exist.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'DIRECCION
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("DIRECCION  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Ubicacion").Item("OtrasSenas").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        'ACTIVIDAD
        rectangulo = New PdfSharp.Drawing.XRect(10, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("ACTIVIDAD  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 100, 200, 20) '(x,y,ancho,alto)
        ' Reads CodigoActividadEmisor. The purchase layout reads a tag named CodigoActividad
        ' instead.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("CodigoActividadEmisor")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONSECUTIVO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONSECUTIVO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString((xmlDoc.GetElementsByTagName("NumeroConsecutivo")(0).InnerText), font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLAVE
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        ' The Clave boxes are 900 points wide, wider than the page, so the key is not wrapped onto
        ' a second line.
        rectangulo = New PdfSharp.Drawing.XRect(10, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CLAVE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString((xmlDoc.GetElementsByTagName("Clave")(0).InnerText), font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 50, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("FECHA  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        rectangulo = New PdfSharp.Drawing.XRect(460, 50, 700, 20) '(x,y,ancho,alto)
        Dim textElement As String = xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText
        ' DateTime.Parse uses the current culture. For text carrying a UTC offset, it converts to
        ' local time, so the printed day follows the machine's time zone. Text that cannot be
        ' parsed raises, and this method does not catch it.
        Dim dateValue As DateTime = DateTime.Parse(textElement)
        Dim formattedDate As String = dateValue.ToString("dd/MM/yyyy")
        textFormatter.DrawString(formattedDate, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLIENTE Comercial
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 60, 700, 20) '(x,y,ancho,alto)
        'CLIENTE
        If xmlDoc.GetElementsByTagName("Receptor").Count > 0 Then
            ' The receiver fields are drawn only when a Receptor element exists. Under it,
            ' NombreComercial, Nombre, Identificacion/Numero and CorreoElectronico are then all
            ' required, and any absent one raises.
            textFormatter.DrawString("CLIENTE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 60, 700, 20) '(x,y,ancho,alto) 
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("NombreComercial").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CLIENTE (Campo adicional del cliente)
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 70, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString("NOMBRE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 70, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CLIENTE (Campo adicional del cliente)
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 80, 700, 20) '(x,y,ancho,alto)
            'CED
            textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 80, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CORREO
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 90, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 90, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CONDICION DE VENTA 
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        End If
        ' Runs whether or not a receiver exists, setting alignment on whichever formatter was
        ' created last, so the sale-condition label is placed the same way in both cases.
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONDICION VENTA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Buscar el nodo CondicionVenta
        Dim xmlCondicionVenta As XmlNodeList = xmlDoc.GetElementsByTagName("CondicionVenta")
        ' The code is trimmed before matching. An empty element prints "Valor vacío o nulo", an
        ' unrecognised code prints "Desconocido", and an absent element prints a not-found note,
        ' so this field is never blank.
        If xmlCondicionVenta.Count > 0 Then
            CondicionVentaCodigo = xmlCondicionVenta(0).InnerText.Trim()

            ' Verificar si el valor está vacío o es nulo
            If String.IsNullOrEmpty(CondicionVentaCodigo) Then
                CondicionVentaDescripcion = "Valor vacío o nulo"
            Else
                ' Evaluar el valor de condiciones de venta
                Select Case CondicionVentaCodigo
                    Case "01"
                        CondicionVentaDescripcion = "Contado"
                    Case "02"
                        CondicionVentaDescripcion = "Crédito"
                    Case Else
                        CondicionVentaDescripcion = "Desconocido"
                End Select
            End If
        Else
            CondicionVentaDescripcion = "Nodo 'CondicionVenta' no encontrado"
        End If

        ' Mostrar la descripción de la condición de venta
        rectangulo = New PdfSharp.Drawing.XRect(510, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(CondicionVentaDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MEDIO DE PAGO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MEDIO DE PAGO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Buscar el nodo TipoMedioPago
        Dim xmlMedioPago As XmlNodeList = xmlDoc.GetElementsByTagName("TipoMedioPago")
        ' Same three-way handling as the sale condition: an empty, unrecognised or absent payment
        ' code each print their own text. Only the first TipoMedioPago is considered.
        If xmlMedioPago.Count > 0 Then
            MedioPagoCodigo = xmlMedioPago(0).InnerText.Trim()

            ' Verificar si el valor está vacío o es nulo
            If String.IsNullOrEmpty(MedioPagoCodigo) Then
                MedioPagoDescripcion = "Valor vacío o nulo"
            Else
                ' Evaluar el valor de medio de pago
                Select Case MedioPagoCodigo
                    Case "01"
                        MedioPagoDescripcion = "Efectivo"
                    Case "02"
                        MedioPagoDescripcion = "Tarjeta"
                    Case "03"
                        MedioPagoDescripcion = "Cheque"
                    Case "04"
                        MedioPagoDescripcion = "Transferencia – depósito bancario"
                    Case "05"
                        MedioPagoDescripcion = "Recaudado por terceros"
                    Case "06"
                        MedioPagoDescripcion = "SINPE MOVIL"
                    Case "07"
                        MedioPagoDescripcion = "Plataforma Digital"
                    Case Else
                        MedioPagoDescripcion = "Tipo de pago desconocido"
                End Select
            End If
        Else
            MedioPagoDescripcion = "Tipo de pago no encontrado"
        End If

        ' Mostrar la descripción del medio de pago
        rectangulo = New PdfSharp.Drawing.XRect(510, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(MedioPagoDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MONEDA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MONEDA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 120, 300, 20) '(x,y,ancho,alto)
        ' Currency and exchange rate must be found under ResumenFactura/CodigoTipoMoneda, and an
        ' absent element at either level raises. The exchange-rate label follows at x = 480 on the
        ' same row.
        textFormatter.DrawString((xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("CodigoMoneda").InnerText), font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'TIPO CAMBIO  
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(480, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("TIPO CAMBIO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(560, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString((xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("TipoCambio").InnerText), font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'lineas
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 140)
        ' The fixed table heading sits at y = 150, between separators at 140 and 160. Each heading
        ' is left-aligned at its x.
        gfx.DrawString("LINEA", font, PdfSharp.Drawing.XBrushes.Black, 10, 150)
        gfx.DrawString("CODIGO", font, PdfSharp.Drawing.XBrushes.Black, 50, 150)
        gfx.DrawString("DETALLE", font, PdfSharp.Drawing.XBrushes.Black, 150, 150)
        gfx.DrawString("CANT.", font, PdfSharp.Drawing.XBrushes.Black, 350, 150)
        gfx.DrawString("P/UNIT", font, PdfSharp.Drawing.XBrushes.Black, 400, 150)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, 150)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 475, 150)
        gfx.DrawString("TOTAL.", font, PdfSharp.Drawing.XBrushes.Black, 560, 150)
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 160)

        'linea detalle
        Dim linea As Integer = 155

        ' linea is the row position. It starts at 155, and each row adds 10 before drawing, so the
        ' first row lands at 165, just below the separator. With n rows the last is at 155 + 10n,
        ' so 60 rows end at 755, followed by 100 more points of totals.
        Dim xmlDetServGravado As XmlNodeList = xmlDoc.GetElementsByTagName(Parametro)
        ' The first element named by Parametro is cast to XmlElement so the LineaDetalle search
        ' covers only its descendants. If no element carries that name, the cast yields Nothing
        ' and the GetElementsByTagName call raises.
        Dim xmlDetLineaDetalle As XmlNodeList = CType(xmlDetServGravado(0), XmlElement).GetElementsByTagName("LineaDetalle")

        ' Rows are drawn in document order. Each iteration moves down 10 points.
        For Each element As XmlElement In xmlDetLineaDetalle
            linea = linea + 10

            ' Each GetElementsByTagName here searches all descendants of the line, not just its
            ' direct children. Nested elements with the same tag, such as a Codigo under the line
            ' code and another under the tax, therefore appear in one list in document order.
            Dim xmlNumeroLinea As XmlNodeList = element.GetElementsByTagName("NumeroLinea")
            Dim xmlCodigo As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlCantidad As XmlNodeList = element.GetElementsByTagName("Cantidad")
            Dim xmlUnidadMedida As XmlNodeList = element.GetElementsByTagName("UnidadMedida")
            Dim xmlDetalle As XmlNodeList = element.GetElementsByTagName("Detalle")
            Dim xmlPrecioUnitario As XmlNodeList = element.GetElementsByTagName("PrecioUnitario")
            Dim xmlMontoTotal As XmlNodeList = element.GetElementsByTagName("MontoTotal")
            Dim xmlMontoDescuento As XmlNodeList = element.GetElementsByTagName("MontoDescuento")
            Dim xmlNaturalezaDescuento As XmlNodeList = element.GetElementsByTagName("NaturalezaDescuento")
            Dim xmlSubTotal As XmlNodeList = element.GetElementsByTagName("SubTotal")
            Dim xmlCodigoIva As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlTarifa As XmlNodeList = element.GetElementsByTagName("Tarifa")
            Dim xmlMontoIVA As XmlNodeList = element.GetElementsByTagName("Monto")
            Dim xmlImpuestoNeto As XmlNodeList = element.GetElementsByTagName("ImpuestoNeto")
            Dim xmlMontoTotalLinea As XmlNodeList = element.GetElementsByTagName("MontoTotalLinea")

            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            gfx.DrawString(xmlNumeroLinea(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 10, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' Index 0 is the first Codigo anywhere inside the line, in document order.
            gfx.DrawString(xmlCodigo(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 50, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' The description is cut to its first 28 characters to stay inside its column.
            gfx.DrawString(Mid(xmlDetalle(0).InnerText, 1, 28), font, PdfSharp.Drawing.XBrushes.Black, 150, linea, formato)

            'datos numericos
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' Substring(0, Length − 1) drops the last character, so "2.000" prints as "2.00". A
            ' one-character value prints empty, and an empty value raises
            ' ArgumentOutOfRangeException.
            Dim CantidadlinVal As String = xmlCantidad(0).InnerText
            Dim Cantidadlin = CantidadlinVal.Substring(0, CantidadlinVal.Length - 1)
            gfx.DrawString(Cantidadlin, font, PdfSharp.Drawing.XBrushes.Black, 375, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' Substring(0, Length − 3) drops the last three characters, so "1500.00000" prints as
            ' "1500.00". A value shorter than three characters raises ArgumentOutOfRangeException.
            Dim PrecioUlinVal As String = xmlPrecioUnitario(0).InnerText
            Dim PrecioUlin = PrecioUlinVal.Substring(0, PrecioUlinVal.Length - 3)
            gfx.DrawString(PrecioUlin, font, PdfSharp.Drawing.XBrushes.Black, 435, linea, formato)

            ' Obtener y formatear la tarifa de impuesto
            Dim Tarifalin As Double
            Dim TarifalinForm As String

            ' Validar si el nodo "Tarifa" existe
            If element.GetElementsByTagName("Tarifa").Count > 0 Then
                ' Assigning the tag text to a Double relies on implicit conversion under Option
                ' Strict Off and uses the current culture. Text that cannot be converted raises
                ' InvalidCastException.
                Tarifalin = xmlTarifa(0).InnerText
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            Else
                Tarifalin = 0.0
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            End If

            ' Formatear la tarifa de impuesto y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' Format with "###,##0.00" adds the culture's group separator and two decimals, and
            ' Replace then turns every comma into a period. Under a culture that writes decimals
            ' with a comma, 13 becomes "13,00" and prints as "13.00". The result is right-aligned
            ' at 465, under the IVA heading.
            gfx.DrawString(Replace(TarifalinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 465, linea, formato)

            ' Obtener y formatear el descuento
            Dim DescuentoLin As Double
            Dim DescuentoLinForm As String

            ' Validar si el nodo "MontoDescuento" existe
            If element.GetElementsByTagName("MontoDescuento").Count > 0 Then
                ' Same conversion as the tax rate, without group separators, using the first MontoDescuento
                ' under the line. A line without one prints 0.00.
                DescuentoLin = xmlMontoDescuento(0).InnerText
                DescuentoLinForm = Format(DescuentoLin, "0.00")
            Else
                DescuentoLin = 0.0
                DescuentoLinForm = Format(DescuentoLin, "###,##0.00")
            End If

            ' Formatear el descuento y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            gfx.DrawString(Replace(DescuentoLinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 500, linea, formato)


            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' SubTotal loses its last three characters, like the unit price, and is right-aligned
            ' at 585, beneath the TOTAL. heading.
            Dim SubTotalLinVal As String = xmlSubTotal(0).InnerText
            Dim SubTotalT = SubTotalLinVal.Substring(0, SubTotalLinVal.Length - 3)
            gfx.DrawString(SubTotalT, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        Next

        ' The totals start 20 points below the last row. Every label is left-aligned at 450, and
        ' every amount is right-aligned at 585.
        linea = linea + 20
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, linea)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("SUB-TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        ' The SUB-TOTAL row shows TotalVentaNeta with the same three-character cut as the line
        ' values, so "25000.00000" prints as "25000.00".
        Dim SubTotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalVentaNeta").InnerText
        Dim TotSubtotal = SubTotalVal.Substring(0, SubTotalVal.Length - 3)
        gfx.DrawString(TotSubtotal, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim DescuentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalDescuentos").InnerText
        Dim DecuentoTot = DescuentoVal.Substring(0, DescuentoVal.Length - 3)
        gfx.DrawString(DecuentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("EXENTO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ExentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalExento").InnerText
        Dim ExentoTot = ExentoVal.Substring(0, ExentoVal.Length - 3)
        gfx.DrawString(ExentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("GRAVADO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim GravadoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalGravado").InnerText
        Dim GravadoTot = GravadoVal.Substring(0, GravadoVal.Length - 3)
        gfx.DrawString(GravadoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ImpuestoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalImpuesto").InnerText
        Dim ImpuestoTot = ImpuestoVal.Substring(0, ImpuestoVal.Length - 3)
        gfx.DrawString(ImpuestoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 20
        gfx.DrawString("=================================", font, PdfSharp.Drawing.XBrushes.Black, 450, linea)
        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        ' TOTAL shows TotalComprobante, after an extra 20-point gap and a short separator at x =
        ' 450.
        Dim TotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalComprobante").InnerText
        Dim TotVenta = TotalVal.Substring(0, TotalVal.Length - 3)
        gfx.DrawString(TotVenta, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        ' Guardar el documento PDF 
        Try
            ' Both branches dispose the graphics and close the document. A save failure only sets
            ' the form label, and nothing is rethrown.
            document.Save(filePath)
            gfx.Dispose()
            document.Close()
        Catch ex As Exception
            gfx.Dispose()
            document.Close()
            Form1.lblMsgError.Text = "Error al crear pdf : " & Variables.xmlArchivo.ToString & " Seccion Crear PDF"
        End Try

    End Sub


    ''' <summary>
    ''' Draws the same grid layout as CrearArchivoFacturaPDF_old with fewer checks. It loads
    ''' &lt;Email.xmlFirmadoEnviar&gt;.xml from Respaldos with no existence test or handler, always
    ''' reads the receiver, and names the output after Variables.ConsecutivoHacienda. It also prints
    ''' the issuer's NombreComercial centred in a 100-point box at the top left in 15-point bold.
    ''' Any absent tag or unconvertible number raises to the caller, and only the save is guarded.
    ''' </summary>
    Public Sub CrearArchivoFacturaPDF_OLD_1()
        Dim MedioPagoDescripcion As String = ""
        Dim MedioPagoCodigo As String = ""
        Dim CondicionVentaDescripcion As String = ""
        Dim CondicionVentaCodigo As String = ""

        ' Crear el XmlDocument
        Dim xmlDoc As New XmlDocument()
        ' Cargar el XML en el XmlDocument
        xmlDoc.Load(Application.StartupPath & "\Respaldos\" & VariablesClases.Email.xmlFirmadoEnviar.Trim.ToString & ".xml")

        Dim document As New PdfSharp.Pdf.PdfDocument()
        Dim page As PdfSharp.Pdf.PdfPage = document.AddPage()
        Dim font As New PdfSharp.Drawing.XFont("Arial", 7, PdfSharp.Drawing.XFontStyle.Regular)
        Dim fontm As New PdfSharp.Drawing.XFont("Arial", 15, PdfSharp.Drawing.XFontStyle.Bold)
        page.Size = PdfSharp.PageSize.Letter
        page.Orientation = PdfSharp.PageOrientation.Portrait

        ' Crear un objeto XGraphics para dibujar sobre la página
        Dim gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' Crear un objeto XStringFormat para alinear el texto
        Dim formato As New PdfSharp.Drawing.XStringFormat()

        ' Especificar la ruta del archivo PDF
        Dim filePath As String = Application.StartupPath & "\Respaldos\" & Variables.ConsecutivoHacienda & ".pdf"

        ' Especificar el rectángulo en el que se dibujará el texto
        Dim rectangulo As New PdfSharp.Drawing.XRect(30, 40, 100, 20) '(x,y,ancho,alto)
        ' Dibujar el texto en el rectángulo
        gfx.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("NombreComercial").InnerText, fontm, PdfSharp.Drawing.XBrushes.Black, rectangulo, PdfSharp.Drawing.XStringFormat.Center)
        Dim textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        rectangulo = New PdfSharp.Drawing.XRect(250, 40, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(NombreDocumento, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify


        'NOMBRE
        rectangulo = New PdfSharp.Drawing.XRect(10, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        rectangulo = New PdfSharp.Drawing.XRect(95, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'DIRECCION
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("DIRECCION  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Ubicacion").Item("OtrasSenas").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        'ACTIVIDAD
        rectangulo = New PdfSharp.Drawing.XRect(10, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("ACTIVIDAD  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("CodigoActividadEmisor")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONSECUTIVO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONSECUTIVO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("NumeroConsecutivo")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLAVE
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CLAVE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Clave")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 50, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("FECHA  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        rectangulo = New PdfSharp.Drawing.XRect(460, 50, 700, 20) '(x,y,ancho,alto)
        Dim textElement As String = xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText
        Dim dateValue As DateTime = DateTime.Parse(textElement)
        Dim formattedDate As String = dateValue.ToString("dd/MM/yyyy")
        textFormatter.DrawString(formattedDate, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)


        'CLIENTE Comercial
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 60, 700, 20) '(x,y,ancho,alto)
        'CLIENTE
        textFormatter.DrawString("CLIENTE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        rectangulo = New PdfSharp.Drawing.XRect(460, 60, 700, 20) '(x,y,ancho,alto) 
        ' Receptor is read without first checking that it exists, so a document without a receiver
        ' raises here.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("NombreComercial").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLIENTE (Campo adicional del cliente)
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 70, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 70, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLIENTE (Campo adicional del cliente)
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 80, 700, 20) '(x,y,ancho,alto)
        'CED
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 80, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 90, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 90, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONDICION DE VENTA 
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONDICION VENTA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Only "01" and "02" get a description. Any other code leaves the field empty, and an
        ' absent CondicionVenta raises on the lookup.
        CondicionVentaCodigo = xmlDoc.GetElementsByTagName("CondicionVenta")(0).InnerText
        'Determina la descripcion de la condicion de venta
        If CondicionVentaCodigo = "01" Then
            CondicionVentaDescripcion = "CONTADO"
        ElseIf CondicionVentaCodigo = "02" Then
            CondicionVentaDescripcion = "CREDITO"
        End If

        rectangulo = New PdfSharp.Drawing.XRect(510, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(CondicionVentaDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MEDIO DE PAGO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MEDIO DE PAGO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Reads the first TipoMedioPago element, or the first MedioPago when there is none. Only
        ' "01" and "02" get a description; anything else prints nothing.
        MedioPagoCodigo = If(xmlDoc.GetElementsByTagName("TipoMedioPago").Count > 0, xmlDoc.GetElementsByTagName("TipoMedioPago")(0).InnerText, xmlDoc.GetElementsByTagName("MedioPago")(0).InnerText)
        'Determina la descripcion del metodo de pago
        If MedioPagoCodigo = "01" Then
            MedioPagoDescripcion = "EFECTIVO"
        ElseIf MedioPagoCodigo = "02" Then
            MedioPagoDescripcion = "TARJETA"

        End If

        rectangulo = New PdfSharp.Drawing.XRect(510, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(MedioPagoDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MONEDA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MONEDA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("CodigoMoneda").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'TIPO CAMBIO  
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        ' In this layout the exchange-rate label sits at 500 and its value at 580, further right
        ' than in CrearArchivoFacturaPDF_old.
        rectangulo = New PdfSharp.Drawing.XRect(500, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("TIPO CAMBIO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(580, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("TipoCambio").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'lineas
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 140)
        gfx.DrawString("LINEA", font, PdfSharp.Drawing.XBrushes.Black, 10, 150)
        gfx.DrawString("CODIGO", font, PdfSharp.Drawing.XBrushes.Black, 50, 150)
        gfx.DrawString("DETALLE", font, PdfSharp.Drawing.XBrushes.Black, 150, 150)
        gfx.DrawString("CANT.", font, PdfSharp.Drawing.XBrushes.Black, 350, 150)
        gfx.DrawString("P/UNIT", font, PdfSharp.Drawing.XBrushes.Black, 400, 150)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, 150)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 475, 150)
        gfx.DrawString("TOTAL.", font, PdfSharp.Drawing.XBrushes.Black, 560, 150)
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 160)

        'linea detalle
        Dim linea As Integer = 155

        Dim xmlDetServGravado As XmlNodeList = xmlDoc.GetElementsByTagName(Parametro)
        Dim xmlDetLineaDetalle As XmlNodeList = CType(xmlDetServGravado(0), XmlElement).GetElementsByTagName("LineaDetalle")

        For Each element As XmlElement In xmlDetLineaDetalle
            linea = linea + 10

            Dim xmlNumeroLinea As XmlNodeList = element.GetElementsByTagName("NumeroLinea")
            Dim xmlCodigo As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlCantidad As XmlNodeList = element.GetElementsByTagName("Cantidad")
            Dim xmlUnidadMedida As XmlNodeList = element.GetElementsByTagName("UnidadMedida")
            Dim xmlDetalle As XmlNodeList = element.GetElementsByTagName("Detalle")
            Dim xmlPrecioUnitario As XmlNodeList = element.GetElementsByTagName("PrecioUnitario")
            Dim xmlMontoTotal As XmlNodeList = element.GetElementsByTagName("MontoTotal")
            Dim xmlMontoDescuento As XmlNodeList = element.GetElementsByTagName("MontoDescuento")
            Dim xmlNaturalezaDescuento As XmlNodeList = element.GetElementsByTagName("NaturalezaDescuento")
            Dim xmlSubTotal As XmlNodeList = element.GetElementsByTagName("SubTotal")
            Dim xmlCodigoIva As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlTarifa As XmlNodeList = element.GetElementsByTagName("Tarifa")
            Dim xmlMontoIVA As XmlNodeList = element.GetElementsByTagName("Monto")
            Dim xmlImpuestoNeto As XmlNodeList = element.GetElementsByTagName("ImpuestoNeto")
            Dim xmlMontoTotalLinea As XmlNodeList = element.GetElementsByTagName("MontoTotalLinea")

            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            gfx.DrawString(xmlNumeroLinea(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 10, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' Index 1 takes the second Codigo found inside the line, not the first. A line holding
            ' only one Codigo raises here.
            gfx.DrawString(xmlCodigo(1).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 50, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            gfx.DrawString(Mid(xmlDetalle(0).InnerText, 1, 28), font, PdfSharp.Drawing.XBrushes.Black, 150, linea, formato)

            'datos numericos
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim CantidadlinVal As String = xmlCantidad(0).InnerText
            ' Same character cuts as the other grid layout: one character off the quantity, three
            ' off the unit price and the subtotal.
            Dim Cantidadlin = CantidadlinVal.Substring(0, CantidadlinVal.Length - 1)
            gfx.DrawString(Cantidadlin, font, PdfSharp.Drawing.XBrushes.Black, 375, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim PrecioUlinVal As String = xmlPrecioUnitario(0).InnerText
            Dim PrecioUlin = PrecioUlinVal.Substring(0, PrecioUlinVal.Length - 3)
            gfx.DrawString(PrecioUlin, font, PdfSharp.Drawing.XBrushes.Black, 435, linea, formato)

            ' Obtener y formatear la tarifa de impuesto
            Dim Tarifalin As Double
            Dim TarifalinForm As String

            ' Validar si el nodo "Tarifa" existe
            If element.GetElementsByTagName("Tarifa").Count > 0 Then
                Tarifalin = xmlTarifa(0).InnerText
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            Else
                Tarifalin = 0.0
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            End If

            ' Formatear la tarifa de impuesto y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            gfx.DrawString(Replace(TarifalinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 465, linea, formato)

            ' Obtener y formatear el descuento
            Dim DescuentoLin As Double
            Dim DescuentoLinForm As String

            ' Validar si el nodo "MontoDescuento" existe
            If element.GetElementsByTagName("MontoDescuento").Count > 0 Then
                ' The discount is converted the same way as the tax rate. A line without
                ' MontoDescuento shows 0.00.
                DescuentoLin = xmlMontoDescuento(0).InnerText
                DescuentoLinForm = Format(DescuentoLin, "0.00")
            Else
                DescuentoLin = 0.0
                DescuentoLinForm = Format(DescuentoLin, "###,##0.00")
            End If

            ' Formatear el descuento y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            gfx.DrawString(Replace(DescuentoLinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 500, linea, formato)


            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim SubTotalLinVal As String = xmlSubTotal(0).InnerText
            Dim SubTotalT = SubTotalLinVal.Substring(0, SubTotalLinVal.Length - 3)
            gfx.DrawString(SubTotalT, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        Next

        linea = linea + 20
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, linea)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("SUB-TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim SubTotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalVentaNeta").InnerText
        Dim TotSubtotal = SubTotalVal.Substring(0, SubTotalVal.Length - 3)
        gfx.DrawString(TotSubtotal, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim DescuentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalDescuentos").InnerText
        Dim DecuentoTot = DescuentoVal.Substring(0, DescuentoVal.Length - 3)
        gfx.DrawString(DecuentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("EXENTO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ExentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalExento").InnerText
        Dim ExentoTot = ExentoVal.Substring(0, ExentoVal.Length - 3)
        gfx.DrawString(ExentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("GRAVADO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim GravadoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalGravado").InnerText
        Dim GravadoTot = GravadoVal.Substring(0, GravadoVal.Length - 3)
        gfx.DrawString(GravadoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ImpuestoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalImpuesto").InnerText
        Dim ImpuestoTot = ImpuestoVal.Substring(0, ImpuestoVal.Length - 3)
        gfx.DrawString(ImpuestoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 20
        gfx.DrawString("=================================", font, PdfSharp.Drawing.XBrushes.Black, 450, linea)
        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim TotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalComprobante").InnerText
        Dim TotVenta = TotalVal.Substring(0, TotalVal.Length - 3)
        gfx.DrawString(TotVenta, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        ' Guardar el documento PDF 
        Try
            ' A save failure is shown in a message box rather than on the form label.
            document.Save(filePath)
            gfx.Dispose()
            document.Close()
        Catch ex As Exception
            gfx.Dispose()
            document.Close()
            MsgBox("Error al crear pdf")
        End Try

    End Sub

    ''' <summary>
    ''' Draws the grid layout while tolerating missing line fields. Each line value is drawn only
    ''' when its tag exists, rates and discounts go through Double.TryParse, and an absent sale or
    ''' payment tag shows a message box while drawing continues. An absent source file returns
    ''' silently, and a load error is shown in a message box. Header and summary lookups remain
    ''' unchecked and raise when their tags are absent.
    ''' </summary>
    Public Sub CrearArchivoFacturaPDF_OLD_2()

        ' Revisar que exista el archivo 
        If Not System.IO.File.Exists(Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo.Trim.ToString & "_02_Firmado.xml") Then
            ' Returns without any message when the signed XML does not exist.
            Return
        End If

        Dim MedioPagoDescripcion As String = ""
        Dim MedioPagoCodigo As String = ""
        Dim CondicionVentaDescripcion As String = ""
        Dim CondicionVentaCodigo As String = ""

        ' Crear el XmlDocument
        Dim xmlDoc As New XmlDocument()
        ' Cargar el XML en el XmlDocument
        Try
            Dim xmlPath As String = System.IO.Path.Combine(Application.StartupPath, "Respaldos", Variables.xmlArchivo.Trim & "_02_Firmado.xml")
            xmlDoc.Load(xmlPath)
        Catch ex As Exception
            MessageBox.Show("Error al cargar el archivo XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        Dim document As New PdfSharp.Pdf.PdfDocument()
        Dim page As PdfSharp.Pdf.PdfPage = document.AddPage()
        Dim font As New PdfSharp.Drawing.XFont("Arial", 7, PdfSharp.Drawing.XFontStyle.Regular)
        Dim fontm As New PdfSharp.Drawing.XFont("Arial", 15, PdfSharp.Drawing.XFontStyle.Bold)
        page.Size = PdfSharp.PageSize.Letter
        page.Orientation = PdfSharp.PageOrientation.Portrait

        ' Crear un objeto XGraphics para dibujar sobre la página
        Dim gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' Crear un objeto XStringFormat para alinear el texto
        Dim formato As New PdfSharp.Drawing.XStringFormat()

        ' Especificar la ruta del archivo PDF
        Dim filePath As String = Application.StartupPath & "\Respaldos\" & Variables.xmlArchivo & ".pdf"

        ' Especificar el rectángulo en el que se dibujará el texto
        Dim rectangulo As New PdfSharp.Drawing.XRect(30, 40, 100, 20) '(x,y,ancho,alto)
        Dim textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)

        rectangulo = New PdfSharp.Drawing.XRect(250, 40, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(NombreDocumento, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify

        'NOMBRE
        rectangulo = New PdfSharp.Drawing.XRect(10, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'DIRECCION
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("DIRECCION  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Ubicacion").Item("OtrasSenas").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        'ACTIVIDAD
        rectangulo = New PdfSharp.Drawing.XRect(10, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("ACTIVIDAD  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("CodigoActividadEmisor")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONSECUTIVO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONSECUTIVO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("NumeroConsecutivo")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLAVE
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CLAVE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Clave")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 50, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("FECHA  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        rectangulo = New PdfSharp.Drawing.XRect(460, 50, 700, 20) '(x,y,ancho,alto)
        Dim textElement As String = xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText
        Dim dateValue As DateTime = DateTime.Parse(textElement)
        Dim formattedDate As String = dateValue.ToString("dd/MM/yyyy")
        textFormatter.DrawString(formattedDate, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLIENTE Comercial
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 60, 700, 20) '(x,y,ancho,alto)
        'CLIENTE
        If xmlDoc.GetElementsByTagName("Receptor").Count > 0 Then
            textFormatter.DrawString("CLIENTE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 60, 700, 20) '(x,y,ancho,alto) 
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("NombreComercial").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CLIENTE (Campo adicional del cliente)
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 70, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString("NOMBRE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 70, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CLIENTE (Campo adicional del cliente)
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 80, 700, 20) '(x,y,ancho,alto)
            'CED
            textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 80, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CORREO
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 90, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
            rectangulo = New PdfSharp.Drawing.XRect(460, 90, 700, 20) '(x,y,ancho,alto)
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

            'CONDICION DE VENTA 
            textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
            rectangulo = New PdfSharp.Drawing.XRect(400, 100, 700, 20) '(x,y,ancho,alto)
        End If
        ' Set unconditionally, so the sale-condition label lands at the same spot whether or not
        ' the receiver block was drawn.
        rectangulo = New PdfSharp.Drawing.XRect(400, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONDICION VENTA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Buscar el nodo CondicionVenta
        Dim xmlCondicionVenta As XmlNodeList = xmlDoc.GetElementsByTagName("CondicionVenta")
        If xmlCondicionVenta.Count > 0 Then
            CondicionVentaCodigo = xmlCondicionVenta(0).InnerText.Trim()
            If CondicionVentaCodigo = "01" Then
                CondicionVentaDescripcion = "Contado"
            ElseIf CondicionVentaCodigo = "02" Then
                CondicionVentaDescripcion = "Crédito"
            Else
                CondicionVentaDescripcion = "Desconocido"
            End If
        Else
            ' The message box blocks until it is dismissed. The description stays empty, and the
            ' PDF is still produced.
            MessageBox.Show("El nodo 'CondicionVenta' no se encuentra en el archivo XML.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Mostrar la descripción de la condición de venta
        rectangulo = New PdfSharp.Drawing.XRect(510, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(CondicionVentaDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MEDIO DE PAGO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MEDIO DE PAGO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Buscar el nodo TipoMedioPago
        Dim xmlMedioPago As XmlNodeList = xmlDoc.GetElementsByTagName("TipoMedioPago")
        If xmlMedioPago.Count > 0 Then
            ' The payment code is not trimmed, unlike the sale condition, so whitespace around it
            ' matches none of the cases below. There is no final Else, so an unknown or absent
            ' code leaves the payment field empty.
            MedioPagoCodigo = xmlMedioPago(0).InnerText
        Else
            MessageBox.Show("El nodo 'TipoMedioPago' no se encuentra en el archivo XML.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Evaluar el valor de medio de pago
        If MedioPagoCodigo = "01" Then
            MedioPagoDescripcion = "Efectivo"
        ElseIf MedioPagoCodigo = "02" Then
            MedioPagoDescripcion = "Tarjeta"
        ElseIf MedioPagoCodigo = "03" Then
            MedioPagoDescripcion = "Cheque"
        ElseIf MedioPagoCodigo = "04" Then
            MedioPagoDescripcion = "Transferencia – depósito bancario"
        ElseIf MedioPagoCodigo = "05" Then
            MedioPagoDescripcion = "Recaudado por terceros"
        ElseIf MedioPagoCodigo = "06" Then
            MedioPagoDescripcion = "SINPE MOVIL"
        ElseIf MedioPagoCodigo = "07" Then
            MedioPagoDescripcion = "Plataforma Digital"
        End If

        ' Mostrar la descripción del medio de pago
        rectangulo = New PdfSharp.Drawing.XRect(510, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(MedioPagoDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MONEDA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MONEDA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("CodigoMoneda").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'TIPO CAMBIO  
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(500, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("TIPO CAMBIO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(580, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("TipoCambio").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'lineas
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 140)
        gfx.DrawString("LINEA", font, PdfSharp.Drawing.XBrushes.Black, 10, 150)
        gfx.DrawString("CODIGO", font, PdfSharp.Drawing.XBrushes.Black, 50, 150)
        gfx.DrawString("DETALLE", font, PdfSharp.Drawing.XBrushes.Black, 150, 150)
        gfx.DrawString("CANT.", font, PdfSharp.Drawing.XBrushes.Black, 350, 150)
        gfx.DrawString("P/UNIT", font, PdfSharp.Drawing.XBrushes.Black, 400, 150)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, 150)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 475, 150)
        gfx.DrawString("TOTAL.", font, PdfSharp.Drawing.XBrushes.Black, 560, 150)
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 160)

        'linea detalle
        Dim linea As Integer = 155

        Dim xmlDetServGravado As XmlNodeList = xmlDoc.GetElementsByTagName(Parametro)
        Dim xmlDetLineaDetalle As XmlNodeList = CType(xmlDetServGravado(0), XmlElement).GetElementsByTagName("LineaDetalle")

        For Each element As XmlElement In xmlDetLineaDetalle
            linea = linea + 10

            Dim xmlNumeroLinea As XmlNodeList = element.GetElementsByTagName("NumeroLinea")
            Dim xmlCodigo As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlCantidad As XmlNodeList = element.GetElementsByTagName("Cantidad")
            Dim xmlUnidadMedida As XmlNodeList = element.GetElementsByTagName("UnidadMedida")
            Dim xmlDetalle As XmlNodeList = element.GetElementsByTagName("Detalle")
            Dim xmlPrecioUnitario As XmlNodeList = element.GetElementsByTagName("PrecioUnitario")
            Dim xmlMontoTotal As XmlNodeList = element.GetElementsByTagName("MontoTotal")
            Dim xmlMontoDescuento As XmlNodeList = element.GetElementsByTagName("MontoDescuento")
            Dim xmlNaturalezaDescuento As XmlNodeList = element.GetElementsByTagName("NaturalezaDescuento")
            Dim xmlSubTotal As XmlNodeList = element.GetElementsByTagName("SubTotal")
            Dim xmlTarifa As XmlNodeList = element.GetElementsByTagName("Tarifa")
            Dim xmlMontoIVA As XmlNodeList = element.GetElementsByTagName("Monto")
            Dim xmlImpuestoNeto As XmlNodeList = element.GetElementsByTagName("ImpuestoNeto")
            Dim xmlMontoTotalLinea As XmlNodeList = element.GetElementsByTagName("MontoTotalLinea")

            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' Each column is drawn only when its tag exists, so an absent field leaves a blank
            ' cell instead of raising.
            If xmlNumeroLinea.Count > 0 Then
                gfx.DrawString(xmlNumeroLinea(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 10, linea, formato)
            End If
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' Codigo is drawn only when the line contains at least two, and the second one is
            ' used.
            If xmlCodigo.Count > 1 Then
                gfx.DrawString(xmlCodigo(1).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 50, linea, formato)
            End If
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            If xmlDetalle.Count > 0 Then
                gfx.DrawString(Mid(xmlDetalle(0).InnerText, 1, 28), font, PdfSharp.Drawing.XBrushes.Black, 150, linea, formato)
            End If

            'datos numericos
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim Tarifalin As Double
            Dim TarifalinForm As String
            Dim DescuentoLin As Double
            Dim DescuentoLinForm As String
            ' The character cut remains: a one-character Cantidad prints empty, and an empty but
            ' present Cantidad still raises on Substring.
            If xmlCantidad.Count > 0 Then
                Dim CantidadlinVal As String = xmlCantidad(0).InnerText
                gfx.DrawString(CantidadlinVal.Substring(0, CantidadlinVal.Length - 1), font, PdfSharp.Drawing.XBrushes.Black, 375, linea, formato)
            End If
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            If xmlPrecioUnitario.Count > 0 Then
                Dim PrecioUlinVal As String = xmlPrecioUnitario(0).InnerText
                gfx.DrawString(PrecioUlinVal.Substring(0, PrecioUlinVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 435, linea, formato)
            End If

            ' Obtener y formatear la tarifa de impuesto
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' Starting at 0.0 and "0.00" makes an absent Tarifa print 0.00. If TryParse fails, it
            ' sets Tarifalin to 0, and the formatted text is 0.00 as well.
            Tarifalin = 0.0
            TarifalinForm = "0.00"
            If xmlTarifa.Count > 0 Then
                Double.TryParse(xmlTarifa(0).InnerText, Tarifalin)
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            End If
            gfx.DrawString(Replace(TarifalinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 465, linea, formato)

            ' Obtener y formatear el descuento
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            ' The discount follows the same pattern, formatted with "0.00", so no group separator
            ' is inserted before the comma replacement.
            DescuentoLin = 0.0
            DescuentoLinForm = "0.00"
            If xmlMontoDescuento.Count > 0 Then
                Double.TryParse(xmlMontoDescuento(0).InnerText, DescuentoLin)
                DescuentoLinForm = Format(DescuentoLin, "0.00")
            End If
            gfx.DrawString(Replace(DescuentoLinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 500, linea, formato)

            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            If xmlSubTotal.Count > 0 Then
                Dim SubTotalVal As String = xmlSubTotal(0).InnerText
                gfx.DrawString(SubTotalVal.Substring(0, SubTotalVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)
            End If

        Next

        linea = linea + 20
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, linea)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("SUB-TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        ' The summary lookups are not guarded: ResumenFactura and each total must exist, and
        ' values shorter than three characters raise on the cut.
        Dim TotalSubTotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalVentaNeta").InnerText
        gfx.DrawString(TotalSubTotalVal.Substring(0, TotalSubTotalVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim DescuentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalDescuentos").InnerText
        gfx.DrawString(DescuentoVal.Substring(0, DescuentoVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("EXENTO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ExentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalExento").InnerText
        gfx.DrawString(ExentoVal.Substring(0, ExentoVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("GRAVADO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim GravadoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalGravado").InnerText
        gfx.DrawString(GravadoVal.Substring(0, GravadoVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ImpuestoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalImpuesto").InnerText
        gfx.DrawString(ImpuestoVal.Substring(0, ImpuestoVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 20
        gfx.DrawString("=================================", font, PdfSharp.Drawing.XBrushes.Black, 450, linea)
        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim TotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalComprobante").InnerText
        gfx.DrawString(TotalVal.Substring(0, TotalVal.Length - 3), font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        ' Guardar el documento PDF 
        Try
            document.Save(filePath)
            gfx.Dispose()
            document.Close()
        Catch ex As Exception
            gfx.Dispose()
            document.Close()
            MsgBox("Error al crear pdf")
        End Try

    End Sub

    ''' <summary>
    ''' Draws a received document in the grid layout. It loads &lt;Variables.xmlCompra&gt;.xml from
    ''' the Email folder and writes the PDF with the same base name beside it. Values print exactly
    ''' as written in the file, with no character cuts and no date reformatting. NombreDocumento and
    ''' Parametro are used as last set, so Parametro must already name an element present in this
    ''' file for the line lookup to work. The load is unguarded, and only the save reports failure,
    ''' through a message box.
    ''' </summary>
    Public Sub CrearArchivoCompraPDF()
        Dim MedioPagoDescripcion As String = ""
        Dim MedioPagoCodigo As String = ""
        Dim CondicionVentaDescripcion As String = ""
        Dim CondicionVentaCodigo As String = ""

        ' Crear el XmlDocument
        Dim xmlDoc As New XmlDocument()
        ' Cargar el XML en el XmlDocument
        xmlDoc.Load(Application.StartupPath & "\Email\" & Variables.xmlCompra.Trim & ".xml")

        Dim document As New PdfSharp.Pdf.PdfDocument()
        Dim page As PdfSharp.Pdf.PdfPage = document.AddPage()
        Dim font As New PdfSharp.Drawing.XFont("Arial", 7, PdfSharp.Drawing.XFontStyle.Regular)
        Dim fontm As New PdfSharp.Drawing.XFont("Arial", 15, PdfSharp.Drawing.XFontStyle.Bold)
        page.Size = PdfSharp.PageSize.Letter
        page.Orientation = PdfSharp.PageOrientation.Portrait

        ' Crear un objeto XGraphics para dibujar sobre la página
        Dim gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' Crear un objeto XStringFormat para alinear el texto
        Dim formato As New PdfSharp.Drawing.XStringFormat()

        ' Especificar la ruta del archivo PDF
        Dim filePath As String = Application.StartupPath & "\Email\" & Variables.xmlCompra.Trim & ".pdf"

        ' Especificar el rectángulo en el que se dibujará el texto
        Dim rectangulo As New PdfSharp.Drawing.XRect(30, 40, 100, 20) '(x,y,ancho,alto)
        ' Verificar si el tag "NombreComercial" existe antes de acceder a su valor
        Dim nombreComercialNode As XmlNode
        ' rootElement is used only for the local-name XPath tests that decide whether a
        ' NombreComercial element exists before its value is read.
        Dim rootElement As XmlElement = xmlDoc.DocumentElement
        ' An XPath name with no prefix only matches elements that are in no namespace.
        ' GetElementsByTagName matches the element's qualified name whatever its namespace. This
        ' test compares local names, so it also finds the node when the file puts its elements in
        ' a default namespace.
        nombreComercialNode = rootElement.SelectSingleNode("//*[local-name()='Emisor']/*[local-name()='NombreComercial']")
        ' When the issuer has no NombreComercial, empty text is drawn, so the top-left heading box
        ' stays blank instead of raising.
        If nombreComercialNode Is Nothing Then
            gfx.DrawString("", fontm, PdfSharp.Drawing.XBrushes.Black, rectangulo, PdfSharp.Drawing.XStringFormat.Center) ' Si el tag no existe, dibuja una cadena vacía
        Else
            gfx.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("NombreComercial").InnerText, fontm, PdfSharp.Drawing.XBrushes.Black, rectangulo, PdfSharp.Drawing.XStringFormat.Center)
        End If
        Dim textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        rectangulo = New PdfSharp.Drawing.XRect(250, 40, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(NombreDocumento, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify

        'NOMBRE
        rectangulo = New PdfSharp.Drawing.XRect(10, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 60, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' CED
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 70, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 70, 200, 20) '(x,y,ancho,alto)

        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'DIRECCION
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("DIRECCION  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 80, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Ubicacion").Item("OtrasSenas").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 90, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Emisor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        'ACTIVIDAD
        rectangulo = New PdfSharp.Drawing.XRect(10, 100, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("ACTIVIDAD  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 100, 200, 20) '(x,y,ancho,alto)
        ' Reads CodigoActividad, not CodigoActividadEmisor as the invoice layouts do, and raises
        ' if the file has none.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("CodigoActividad")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONSECUTIVO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONSECUTIVO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 110, 200, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("NumeroConsecutivo")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLAVE
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(10, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CLAVE  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(95, 120, 900, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Clave")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 50, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("FECHA  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'FECHA
        rectangulo = New PdfSharp.Drawing.XRect(460, 50, 700, 20) '(x,y,ancho,alto)
        ' FechaEmision is printed exactly as found in the file, without parsing or reformatting.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)


        'CLIENTE Comercial
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 60, 700, 20) '(x,y,ancho,alto)
        'CLIENTE
        textFormatter.DrawString("CLIENTE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 60, 700, 20) '(x,y,ancho,alto)
        ' Verificar si el tag "NombreComercial" existe antes de acceder a su valor
        nombreComercialNode = rootElement.SelectSingleNode("//*[local-name()='Receptor']/*[local-name()='NombreComercial']")
        ' Same existence test for the receiver's NombreComercial. An absent one draws empty text
        ' in the CLIENTE slot.
        If nombreComercialNode Is Nothing Then
            textFormatter.DrawString("", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        Else
            textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("NombreComercial").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        End If
        'CLIENTE (Campo adicional del cliente)
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 70, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("NOMBRE  :", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 70, 700, 20) '(x,y,ancho,alto)
        ' Nombre, Identificacion/Numero and CorreoElectronico under Receptor are read without
        ' checks, and any absent one raises.
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Nombre").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CLIENTE (Campo adicional del cliente)
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 80, 700, 20) '(x,y,ancho,alto)
        'CED
        textFormatter.DrawString("CED  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 80, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Numero").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CORREO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 90, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CORREO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 90, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("Receptor")(0).Item("CorreoElectronico").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'CONDICION DE VENTA 
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("CONDICION VENTA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Only "01" and "02" are described. Other codes print an empty field, and an absent
        ' CondicionVenta raises.
        CondicionVentaCodigo = xmlDoc.GetElementsByTagName("CondicionVenta")(0).InnerText
        'Determina la descripcion de la condicion de venta
        If CondicionVentaCodigo = "01" Then
            CondicionVentaDescripcion = "CONTADO"
        ElseIf CondicionVentaCodigo = "02" Then
            CondicionVentaDescripcion = "CREDITO"
        End If

        rectangulo = New PdfSharp.Drawing.XRect(510, 100, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(CondicionVentaDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MEDIO DE PAGO
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MEDIO DE PAGO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        ' Reads the first TipoMedioPago element, or the first MedioPago when there is none. Only
        ' "01" and "02" are described, and a missing element raises.
        MedioPagoCodigo = If(xmlDoc.GetElementsByTagName("TipoMedioPago").Count > 0, xmlDoc.GetElementsByTagName("TipoMedioPago")(0).InnerText, xmlDoc.GetElementsByTagName("MedioPago")(0).InnerText)
        'Determina la descripcion del metodo de pago
        If MedioPagoCodigo = "01" Then
            MedioPagoDescripcion = "EFECTIVO"
        ElseIf MedioPagoCodigo = "02" Then
            MedioPagoDescripcion = "TARJETA"

        End If

        rectangulo = New PdfSharp.Drawing.XRect(510, 110, 700, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(MedioPagoDescripcion, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'MONEDA
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(400, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("MONEDA  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(460, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("CodigoMoneda").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'TIPO CAMBIO  
        textFormatter = New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
        textFormatter.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Justify
        rectangulo = New PdfSharp.Drawing.XRect(500, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString("TIPO CAMBIO  : ", font, PdfSharp.Drawing.XBrushes.Black, rectangulo)
        rectangulo = New PdfSharp.Drawing.XRect(580, 120, 300, 20) '(x,y,ancho,alto)
        textFormatter.DrawString(xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("CodigoTipoMoneda").Item("TipoCambio").InnerText, font, PdfSharp.Drawing.XBrushes.Black, rectangulo)

        'lineas
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 140)
        gfx.DrawString("LINEA", font, PdfSharp.Drawing.XBrushes.Black, 10, 150)
        gfx.DrawString("CODIGO", font, PdfSharp.Drawing.XBrushes.Black, 50, 150)
        gfx.DrawString("DETALLE", font, PdfSharp.Drawing.XBrushes.Black, 150, 150)
        gfx.DrawString("CANT.", font, PdfSharp.Drawing.XBrushes.Black, 350, 150)
        gfx.DrawString("P/UNIT", font, PdfSharp.Drawing.XBrushes.Black, 400, 150)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, 150)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 475, 150)
        gfx.DrawString("TOTAL.", font, PdfSharp.Drawing.XBrushes.Black, 560, 150)
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, 160)

        'linea detalle
        Dim linea As Integer = 155

        Dim xmlDetSeviciosGravado As XmlNodeList = xmlDoc.GetElementsByTagName(Parametro)
        ' Parametro must name an element in this received file. Otherwise the first match is
        ' Nothing and this call raises.
        Dim xmlDetLineaDetalle As XmlNodeList = CType(xmlDetSeviciosGravado(0), XmlElement).GetElementsByTagName("LineaDetalle")

        For Each element As XmlElement In xmlDetLineaDetalle
            linea = linea + 10

            Dim xmlNumeroLinea As XmlNodeList = element.GetElementsByTagName("NumeroLinea")
            Dim xmlCodigo As XmlNodeList = element.GetElementsByTagName("Codigo")
            Dim xmlCantidad As XmlNodeList = element.GetElementsByTagName("Cantidad")
            Dim xmlDetalle As XmlNodeList = element.GetElementsByTagName("Detalle")
            Dim xmlPrecioUnitario As XmlNodeList = element.GetElementsByTagName("PrecioUnitario")
            Dim xmlMontoDescuento As XmlNodeList = element.GetElementsByTagName("MontoDescuento")
            Dim xmlSubTotal As XmlNodeList = element.GetElementsByTagName("SubTotal")
            Dim xmlTarifa As XmlNodeList = element.GetElementsByTagName("Tarifa")

            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            gfx.DrawString(xmlNumeroLinea(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 10, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            ' Index 0 is the first Codigo anywhere inside the line, in document order.
            gfx.DrawString(xmlCodigo(0).InnerText, font, PdfSharp.Drawing.XBrushes.Black, 50, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
            gfx.DrawString(Mid(xmlDetalle(0).InnerText, 1, 28), font, PdfSharp.Drawing.XBrushes.Black, 150, linea, formato)

            'datos numericos
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim CantidadlinVal As String = xmlCantidad(0).InnerText
            ' Substring(0, Length) returns the whole text, so quantities, prices, subtotals and
            ' totals print exactly as written in the XML.
            Dim Cantidadlin = CantidadlinVal.Substring(0, CantidadlinVal.Length)
            gfx.DrawString(Cantidadlin, font, PdfSharp.Drawing.XBrushes.Black, 375, linea, formato)
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim PrecioUlinVal As String = xmlPrecioUnitario(0).InnerText
            Dim PrecioUlin = PrecioUlinVal.Substring(0, PrecioUlinVal.Length)
            gfx.DrawString(PrecioUlin, font, PdfSharp.Drawing.XBrushes.Black, 435, linea, formato)
            ' Obtener y formatear la tarifa de impuesto
            Dim Tarifalin As Double
            Dim TarifalinForm As String

            ' Validar si el nodo "Tarifa" existe
            If element.GetElementsByTagName("Tarifa").Count > 0 Then
                ' The rate text is converted by implicit conversion under the current culture.
                ' Text that cannot be converted raises InvalidCastException.
                Tarifalin = xmlTarifa(0).InnerText
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            Else
                Tarifalin = 0.0
                TarifalinForm = Format(Tarifalin, "###,##0.00")
            End If

            ' Formatear la tarifa de impuesto y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            gfx.DrawString(Replace(TarifalinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 465, linea, formato)

            ' Obtener y formatear el descuento
            Dim DescuentoLin As Double
            Dim DescuentoLinForm As String

            ' Validar si el nodo "MontoDescuento" existe
            If element.GetElementsByTagName("MontoDescuento").Count > 0 Then
                DescuentoLin = xmlMontoDescuento(0).InnerText
                DescuentoLinForm = Format(DescuentoLin, "0.00")
            Else
                DescuentoLin = 0.0
                DescuentoLinForm = Format(DescuentoLin, "###,##0.00")
            End If

            ' Formatear el descuento y dibujar en el PDF
            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            gfx.DrawString(Replace(DescuentoLinForm, ",", "."), font, PdfSharp.Drawing.XBrushes.Black, 500, linea, formato)


            formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
            Dim SubTotalLinVal As String = xmlSubTotal(0).InnerText
            Dim SubTotalT = SubTotalLinVal.Substring(0, SubTotalLinVal.Length)
            gfx.DrawString(SubTotalT, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        Next

        linea = linea + 20
        gfx.DrawString("=============================================================================================================================================", font, PdfSharp.Drawing.XBrushes.Black, 10, linea)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("SUB-TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim SubTotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalVentaNeta").InnerText
        Dim TotSubtotal = SubTotalVal.Substring(0, SubTotalVal.Length)
        gfx.DrawString(TotSubtotal, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("DESC.", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim DescuentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalDescuentos").InnerText
        Dim DecuentoTot = DescuentoVal.Substring(0, DescuentoVal.Length)
        gfx.DrawString(DecuentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("EXENTO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ExentoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalExento").InnerText
        Dim ExentoTot = ExentoVal.Substring(0, ExentoVal.Length)
        gfx.DrawString(ExentoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("GRAVADO", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim GravadoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalGravado").InnerText
        Dim GravadoTot = GravadoVal.Substring(0, GravadoVal.Length)
        gfx.DrawString(GravadoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("IVA", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim ImpuestoVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalImpuesto").InnerText
        Dim ImpuestoTot = ImpuestoVal.Substring(0, ImpuestoVal.Length)
        gfx.DrawString(ImpuestoTot, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        linea = linea + 20
        gfx.DrawString("=================================", font, PdfSharp.Drawing.XBrushes.Black, 450, linea)
        linea = linea + 10
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Near '(Left)
        gfx.DrawString("TOTAL", font, PdfSharp.Drawing.XBrushes.Black, 450, linea, formato)
        formato.Alignment = PdfSharp.Drawing.XStringAlignment.Far '(Right)
        Dim TotalVal As String = xmlDoc.GetElementsByTagName("ResumenFactura")(0).Item("TotalComprobante").InnerText
        Dim TotVenta = TotalVal.Substring(0, TotalVal.Length)
        gfx.DrawString(TotVenta, font, PdfSharp.Drawing.XBrushes.Black, 585, linea, formato)

        ' Guardar el documento PDF 
        Try
            ' Both branches dispose the graphics and close the document. A save failure shows a
            ' message box and is not rethrown.
            document.Save(filePath)
            gfx.Dispose()
            document.Close()
        Catch ex As Exception
            gfx.Dispose()
            document.Close()
            MsgBox("Error al crear pdf")
        End Try
    End Sub


End Module
