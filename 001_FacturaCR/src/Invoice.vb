' Builds the XML for one electronic document (invoice, credit note or ticket) from MySQL rows and
' writes it to a file named by its consecutive number. CargarGenerarXML_44 drives the run:
' CargarDatosFactura fills the shared Fact bill and the module-level dtDetalle table, a
' consecutive number and 50-character key are created and saved to facturaelectronica if the
' record has none, then one of two writers runs. GenerarDocumentoXml_44 handles customers without
' an exoneration, and GenerarDocumentoXmlExonerado_44 handles those with one. Each writer first
' runs VerificarEstado and the Asignar helpers to turn stored text into codes, then streams
' header, lines, summary and reference nodes while it adds up the totals. The writers depend on a
' fresh bill from CargarDatosFactura because they add to its totals and append a time-zone offset
' to its dates.
Imports System.Text
Imports System.Xml

Imports MySql.Data.MySqlClient

''' <summary>
''' Holds state shared across its methods: the loaded detail rows, the schema namespace chosen for
''' the root element and the flag recording whether the header query found a row.
''' </summary>
Module Invoice
    ''' <summary>
    ''' Detail rows filled by CargarDatosFactura and read row by row by both XML writers. It is
    ''' cleared before each fill, so it holds the lines of the most recently loaded document.
    ''' </summary>
    Private dtDetalle As New DataTable
    ''' <summary>
    ''' Default namespace written on the root element. AsignarCDN sets it from NombreDocumento, so
    ''' it stays empty for a document name it does not match.
    ''' </summary>
    Private cdn_comprobante As String
    ''' <summary>
    ''' Reused by several methods for their queries; each use assigns a new command before executing
    ''' it.
    ''' </summary>
    Private cmd As MySqlCommand
    ''' <summary>
    ''' Set True by CargarDatosFactura when at least one header row was read; CargarGenerarXML_44
    ''' stops when it is False.
    ''' </summary>
    Dim Respuesta As Boolean
    ''' <summary>
    ''' Entry point for one document. It loads the data, makes sure the record has a consecutive
    ''' number and key, then picks a writer. The caller must set TipoDocumento and
    ''' ConsecutivoInterno first, since the loading step reads both.
    ''' </summary>
    Public Sub CargarGenerarXML_44()
        ' Replaces Fact with a new bill, so any totals from an earlier run are discarded before
        ' the writers add to them.
        CargarDatosFactura()

        ' When the document was not found, the error label has already been set by
        ' CargarDatosFactura, so the method only returns and writes no file.
        If Respuesta = False Then

            Exit Sub
        End If

        ' CrearNumeroConsecutivo appends its pieces to the current value of NumeroConsecutivo.
        ' Clearing it here keeps the result at 20 characters and not 40 on a second run.
        NumeroConsecutivo = ""
        ' An empty ConsecutivoHacienda means this record has never been numbered. A record that
        ' already has one keeps its saved number and key, so a rerun writes the same file name and
        ' the same Clave.
        If VariablesClases.Fact.ConsecutivoHacienda = "" Then
            ' Builds the consecutive number, a random security code and the key, and stores them
            ' on Fact. Validation failures inside throw and are not caught here.
            CrearClaveNumeroCosecutivo()
            ConexionBD.Conectar()
            ' Saves the new number and key on the facturaelectronica row whose Id was read by
            ' CargarDatosFactura. If this row were not saved, the next run would create a
            ' different key with a new random security code for the same document.
            Dim cmdTest As New MySqlCommand("UPDATE FacturaElectronica SET ConsecutivoHacienda=@ConsecutivoHacienda,ClaveHacienda=@ClaveHacienda WHERE Id = @Id", ConexionBD.oConexion)
            cmdTest.Parameters.AddWithValue("@ConsecutivoHacienda", VariablesClases.Fact.ConsecutivoHacienda)
            cmdTest.Parameters.AddWithValue("@ClaveHacienda", VariablesClases.Fact.ClaveHacienda)
            cmdTest.Parameters.AddWithValue("@Id", VariablesClases.Fact.IdFacturaElectronica)
            ' The Finally closes the connection even when the update fails; the exception still
            ' reaches the caller and no XML is written.
            Try
                cmdTest.ExecuteNonQuery()
            Finally
                ConexionBD.Desconectar()
            End Try

        End If

        ' Exoneracion comes from the customer row read in CargarDatosFactura; it alone decides
        ' which writer produces the file.
        If VariablesClases.Fact.Exoneracion = False Then
            GenerarDocumentoXml_44()
        Else
            GenerarDocumentoXmlExonerado_44()
        End If

    End Sub
    ''' <summary>
    ''' Reads the header row and the detail rows of one document into Fact and dtDetalle.
    ''' TipoDocumento chooses the source tables, and ConsecutivoInterno (trimmed) is both the
    ''' document Id and the facturaelectronica ConsecutivoInterno. It sets Respuesta and, on a
    ''' missing document or a MySQL error, writes a message to the form's error label.
    ''' </summary>
    Public Sub CargarDatosFactura()

        VariablesClases.Fact = New Bill
        VariablesClases.Fact.TipoDoc = TipoDocumento

        Dim sSql As String = ""
        Dim sSqlDetalle As String = ""

        ' Each branch queries a different pair of tables but aliases the columns to the same names
        ' (for example the document Id AS IdFactura), so the reading code below works for all of
        ' them.
        If VariablesClases.Fact.TipoDoc = "1" Then
            ' The parameter @ConsecutivoInterno appears twice and is bound once below. It must
            ' match both the document Id and the facturaelectronica ConsecutivoInterno, and
            ' TipoDocumento=1 limits the electronic record to invoices.
            sSql = "SELECT factura.Id AS IdFactura, factura.IdCliente, factura.MedioPago, factura.Fecha, factura.Condicion, factura.Estado, factura.SubTotal, factura.DescTotal, factura.Exento, factura.Gravado, factura.ImpVenta, factura.Total, factura.CodigoReferencia, factura.ClaveReferencia, factura.CodigoMoneda, factura.CodigoPago, factura.Plazo, factura.ActividadEmisor, factura.ActividadReceptor,  clientes.NombreComercial, clientes.Representante, clientes.Cedula, clientes.TipoCedula, clientes.Telefono, clientes.CorreoElectronico, clientes.Direccion, clientes.Exoneracion, clientes.TipoDocumentoEX, clientes.NumeroDocumentoEX, clientes.Articulo, clientes.Inciso, clientes.CodigoInstitucion, clientes.FechaEmisionEX, clientes.TarifaExonerada, clientes.CodigoActividad, facturaelectronica.Id, facturaelectronica.ConsecutivoInterno, facturaelectronica.TipoDocumento, facturaelectronica.ConsecutivoHacienda, facturaelectronica.ClaveHacienda
                                       FROM clientes INNER JOIN factura ON clientes.Id = factura.IdCliente INNER JOIN facturaelectronica ON clientes.Id = facturaelectronica.IdCliente
                                       WHERE factura.Id=@ConsecutivoInterno AND facturaelectronica.ConsecutivoInterno=@ConsecutivoInterno AND facturaelectronica.TipoDocumento=1"

            ' Detail rows are joined to productos by product code, which supplies the CABYS code,
            ' unit, tax codes and the optional medicine fields the writers read per line.
            sSqlDetalle = "SELECT facturadetalle.IdFactura, facturadetalle.IdProducto, facturadetalle.Cantidad, facturadetalle.Precio, facturadetalle.Impuesto, facturadetalle.Descuento, facturadetalle.MontoDescuento, facturadetalle.TotalLinea, productos.Detalle, productos.Cabys, productos.UnidadMedida, productos.CodigoTarifa, productos.CodigoImpuesto, productos.CodigoPs, productos.RegistroMedicamento, productos.FormaFarmaceutica
                                       FROM productos INNER JOIN facturadetalle ON productos.Codigo = facturadetalle.IdProducto
                                       WHERE facturadetalle.IdFactura=@ConsecutivoInterno"
        ElseIf VariablesClases.Fact.TipoDoc = "2" Then
        ElseIf VariablesClases.Fact.TipoDoc = "3" Then
            sSql = "SELECT notacredito.Id AS IdFactura, notacredito.IdCliente, notacredito.MedioPago, notacredito.Fecha, notacredito.Condicion, notacredito.Estado, notacredito.SubTotal, notacredito.DescTotal, notacredito.Exento, notacredito.Gravado, notacredito.ImpVenta, notacredito.Total, notacredito.CodigoReferencia, notacredito.ClaveReferencia, notacredito.CodigoMoneda, notacredito.CodigoPago, notacredito.Plazo, notacredito.ActividadEmisor, notacredito.ActividadReceptor, clientes.NombreComercial, clientes.Representante, clientes.Cedula, clientes.TipoCedula, clientes.Telefono, clientes.CorreoElectronico, clientes.Direccion, clientes.Exoneracion, clientes.TipoDocumentoEX, clientes.NumeroDocumentoEX, clientes.Articulo, clientes.Inciso, clientes.CodigoInstitucion, clientes.FechaEmisionEX, clientes.TarifaExonerada, clientes.CodigoActividad, facturaelectronica.Id, facturaelectronica.ConsecutivoInterno, facturaelectronica.TipoDocumento, facturaelectronica.ConsecutivoHacienda, facturaelectronica.ClaveHacienda
                                       FROM clientes INNER JOIN notacredito ON clientes.Id = notacredito.IdCliente INNER JOIN facturaelectronica ON clientes.Id = facturaelectronica.IdCliente
                                       WHERE notacredito.Id=@ConsecutivoInterno AND facturaelectronica.ConsecutivoInterno=@ConsecutivoInterno AND facturaelectronica.TipoDocumento=3"

            sSqlDetalle = "SELECT notacreditodetalle.IdNotaCredito, notacreditodetalle.IdProducto, notacreditodetalle.Cantidad, notacreditodetalle.Precio, notacreditodetalle.Impuesto, notacreditodetalle.Descuento, notacreditodetalle.MontoDescuento, notacreditodetalle.TotalLinea, productos.Detalle, productos.Cabys, productos.UnidadMedida, productos.CodigoTarifa, productos.CodigoImpuesto, productos.CodigoPs, productos.RegistroMedicamento, productos.FormaFarmaceutica
                                       FROM productos INNER JOIN notacreditodetalle ON productos.Codigo = notacreditodetalle.IdProducto
                                       WHERE notacreditodetalle.IdNotaCredito=@ConsecutivoInterno"

        ElseIf VariablesClases.Fact.TipoDoc = "4" Then
            sSql = "SELECT tiquete.Id AS IdFactura, tiquete.IdCliente, tiquete.MedioPago, tiquete.Fecha, tiquete.Condicion, tiquete.Estado, tiquete.SubTotal, tiquete.DescTotal, tiquete.Exento, tiquete.Gravado, tiquete.ImpVenta, tiquete.Total, tiquete.CodigoReferencia, tiquete.ClaveReferencia, tiquete.CodigoMoneda, tiquete.CodigoPago, tiquete.Plazo, tiquete.ActividadEmisor, tiquete.ActividadReceptor, clientes.NombreComercial, clientes.Representante, clientes.Cedula, clientes.TipoCedula, clientes.Telefono, clientes.CorreoElectronico, clientes.Direccion, clientes.Exoneracion, clientes.TipoDocumentoEX, clientes.NumeroDocumentoEX, clientes.Articulo, clientes.Inciso, clientes.CodigoInstitucion, clientes.FechaEmisionEX, clientes.TarifaExonerada, clientes.CodigoActividad, facturaelectronica.Id, facturaelectronica.ConsecutivoInterno, facturaelectronica.TipoDocumento, facturaelectronica.ConsecutivoHacienda, facturaelectronica.ClaveHacienda
                                       FROM clientes INNER JOIN tiquete ON clientes.Id = tiquete.IdCliente INNER JOIN facturaelectronica ON clientes.Id = facturaelectronica.IdCliente
                                       WHERE tiquete.Id=@ConsecutivoInterno AND facturaelectronica.ConsecutivoInterno=@ConsecutivoInterno AND facturaelectronica.TipoDocumento=4;"

            sSqlDetalle = "SELECT tiquetedetalle.IdTiquete, tiquetedetalle.IdProducto, tiquetedetalle.Cantidad, tiquetedetalle.Precio, tiquetedetalle.Impuesto, tiquetedetalle.Descuento, tiquetedetalle.MontoDescuento, tiquetedetalle.TotalLinea, productos.Detalle, productos.Cabys, productos.UnidadMedida, productos.CodigoTarifa, productos.CodigoImpuesto, productos.CodigoPs, productos.RegistroMedicamento, productos.FormaFarmaceutica
                                       FROM productos INNER JOIN tiquetedetalle ON productos.Codigo = tiquetedetalle.IdProducto
                                       WHERE tiquetedetalle.IdTiquete=@ConsecutivoInterno;"

        End If


        ' Cleared before the query so that a failure or an empty result leaves it False and the
        ' caller stops.
        Respuesta = False
        Dim oLeer As MySqlDataReader = Nothing
        Try
            ConexionBD.Conectar()
            cmd = New MySqlCommand(sSql, ConexionBD.oConexion)
            cmd.Parameters.AddWithValue("@ConsecutivoInterno", ConsecutivoInterno.Trim)
            oLeer = cmd.ExecuteReader
            ' Every returned row overwrites the same Fact fields, so when the join returns more
            ' than one row the last one read wins.
            While oLeer.Read
                Respuesta = True
                ' NumeroFactura receives the document's own Id through the IdFactura alias.
                VariablesClases.Fact.NumeroFactura = oLeer("IdFactura").ToString().Trim()
                VariablesClases.Fact.ConsecutivoHacienda = oLeer("ConsecutivoHacienda").ToString.Trim()
                VariablesClases.Fact.ClaveHacienda = oLeer("ClaveHacienda").ToString.Trim()

                VariablesClases.Fact.NombreComercialReceptor = oLeer("NombreComercial").ToString.Trim()
                VariablesClases.Fact.NombreReceptor = oLeer("Representante").ToString.Trim()

                VariablesClases.Fact.CodigoActividadEmisor = oLeer("ActividadEmisor").ToString.Trim()
                VariablesClases.Fact.CodigoActividadReceptor = oLeer("ActividadReceptor").ToString.Trim()

                VariablesClases.Fact.TipoVenta = oLeer("MedioPago").ToString.Trim
                ' Id is the facturaelectronica row key, used by the UPDATE in CargarGenerarXML_44
                ' to save the new consecutive number and key.
                VariablesClases.Fact.IdFacturaElectronica = oLeer("Id").ToString.Trim

                ' FechaReferencia is formatted from this value and is written as FechaEmisionIR
                ' when the document carries reference information.
                VariablesClases.Fact.Fecha = CDate(oLeer("Fecha"))
                VariablesClases.Fact.FechaReferencia = VariablesClases.Fact.Fecha.ToString("yyyy-MM-ddTHH:mm:ssK")
                VariablesClases.Fact.Estado = oLeer("Estado").ToString.Trim
                VariablesClases.Fact.Condicion = oLeer("Condicion").ToString.Trim
                VariablesClases.Fact.Plazo = oLeer("Plazo").ToString.Trim
                VariablesClases.Fact.NumeroIdentReceptor = oLeer("Cedula").ToString.Trim
                VariablesClases.Fact.TelefonoReceptor = oLeer("Telefono").ToString.Trim
                VariablesClases.Fact.CorreoElectronicoReceptor = oLeer("CorreoElectronico").ToString.Trim
                VariablesClases.Fact.TipoIdentReceptor = oLeer("TipoCedula").ToString.Trim
                ' Fecha is parsed again from the column's text. A DateTime parsed from text
                ' without an offset has an unspecified kind, and for such a value the K specifier
                ' writes nothing, so FechaXML carries no offset until the writers append one.
                VariablesClases.Fact.Fecha = CDate(oLeer("Fecha").ToString)
                VariablesClases.Fact.FechaXML = VariablesClases.Fact.Fecha.ToString("yyyy-MM-ddTHH:mm:ssK")
                VariablesClases.Fact.CodigoReferencia = oLeer("CodigoReferencia").ToString.Trim
                VariablesClases.Fact.ClaveReferencia = oLeer("ClaveReferencia").ToString.Trim
                VariablesClases.Fact.CodigoMoneda = oLeer("CodigoMoneda").ToString.Trim

                ' The exoneration columns are read only when this flag is True; otherwise those
                ' Fact fields keep the values of the new bill.
                VariablesClases.Fact.Exoneracion = CBool(oLeer("Exoneracion").ToString.Trim)
                If VariablesClases.Fact.Exoneracion = True Then
                    VariablesClases.Fact.TipoDocumentoEX = oLeer("TipoDocumentoEX").ToString.Trim
                    VariablesClases.Fact.NumeroDocumentoEX = oLeer("NumeroDocumentoEX").ToString.Trim
                    VariablesClases.Fact.Articulo = oLeer("Articulo").ToString.Trim
                    VariablesClases.Fact.Inciso = oLeer("Inciso").ToString.Trim
                    VariablesClases.Fact.CodigoInstitucion = oLeer("CodigoInstitucion").ToString.Trim
                    ' The issue date of the exoneration document goes through the same
                    ' text-to-date step and the same format; GenerarDocumentoXmlExonerado_44 later
                    ' appends the offset.
                    Dim fechaEX As DateTime = CDate(oLeer("FechaEmisionEX").ToString.Trim)
                    VariablesClases.Fact.FechaEmisionEX = fechaEX.ToString("yyyy-MM-ddTHH:mm:ssK")
                    ' TarifaExonerada selects the branch used per line in
                    ' GenerarDocumentoXmlExonerado_44: 0, 13, or any other value.
                    VariablesClases.Fact.TarifaExonerada = Convert.ToDouble(oLeer("TarifaExonerada"))
                End If
            End While
            ' The reader is closed before the detail query runs, because the MySQL connector
            ' permits only one open reader per connection and the adapter below uses the same
            ' connection.
            oLeer.Close()

            ' Clear removes the earlier document's rows and keeps the table's columns, so Fill
            ' adds only the lines of this document.
            dtDetalle.Clear()
            cmd = New MySqlCommand(sSqlDetalle, ConexionBD.oConexion)
            cmd.Parameters.AddWithValue("@ConsecutivoInterno", ConsecutivoInterno.Trim)
            Dim da As MySqlDataAdapter = New MySqlDataAdapter(cmd)
            ' The adapter runs the detail query on the already open connection and leaves it open;
            ' the Finally closes it.
            da.Fill(dtDetalle)

            ' The detail query still runs when no header was found, so in that case dtDetalle can
            ' hold lines while Respuesta is False.
            If Respuesta = False Then
                Form1.lblMsgError.Text = "Numero de factura no existe....!!!!"

            End If

        Catch ex As MySqlException
            ' Only MySQL errors are caught and shown; a conversion error such as a bad date goes
            ' to the caller after the Finally has closed the reader and the connection.
            Form1.lblMsgError.Text = ex.Message
        Finally
            ' Closes the reader when an exception happened while it was still open.
            If oLeer IsNot Nothing Then oLeer.Close()
            ConexionBD.Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the status stored for the document whose key equals Fact.ClaveReferencia and puts it
    ''' in RespuestaH. With no reference key it returns at once with RespuestaH empty, and the
    ''' writers treat an empty status as having no referenced document.
    ''' </summary>
    Public Sub VerificarEstado()
        If String.IsNullOrEmpty(VariablesClases.Fact.ClaveReferencia) Then
            RespuestaH = String.Empty
            Exit Sub
        End If

        Dim sql As String = "SELECT TipoDocumento, RespuestaHacienda, ClaveHacienda FROM facturaelectronica WHERE ClaveHacienda = @ClaveHacienda"
        RespuestaH = String.Empty

        ' The connection is opened outside the Try, so a failure to connect goes to the caller
        ' without the message on the label.
        ConexionBD.Conectar()
        Try
            cmd = New MySqlCommand(sql, ConexionBD.oConexion)
            ' The lookup matches the referenced key against ClaveHacienda, the key saved by
            ' CargarGenerarXML_44 for each document it numbered.
            cmd.Parameters.AddWithValue("@ClaveHacienda", VariablesClases.Fact.ClaveReferencia)
            Dim oLeer As MySqlDataReader = cmd.ExecuteReader()

            ' RespuestaH is assigned only when a row matches. With no match it stays empty.
            While oLeer.Read()
                RespuestaH = oLeer("RespuestaHacienda").ToString().Trim()
            End While

            oLeer.Close()
        Catch ex As Exception
            ' On any error the message goes to the label and RespuestaH keeps the empty value set
            ' above, which the writers treat as having no referenced document.
            Form1.lblMsgError.Text = "Error al verificar estado de factura: " & ex.Message
        Finally
            ConexionBD.Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the XML for a document without exoneration. The helper calls must run before any
    ''' writing. AsignarTipoDocumento sets NombreDocumento, which AsignarCDN reads to choose the
    ''' namespace and which the status checks below read to choose the reference rules.
    ''' </summary>
    Public Sub GenerarDocumentoXml_44()

        VerificarEstado()
        AsignarTipoCedula()
        AsignarMedioPago()
        AsignarCondicionVenta()
        AsignarTipoDocumento()
        AsignarTipoCambio()
        AsignarCDN()

        ' PlazoCredito is written only when CondicionVenta is "02", the code AsignarCondicionVenta
        ' gives to "Crédito".
        VariablesClases.Fact.PlazoCredito = VariablesClases.Fact.Plazo
        ' A referenced document whose status is "Rechazado" gets fixed reference codes "10" and
        ' "07", written in InformacionReferencia below.
        If RespuestaH = "Rechazado" Then
            VariablesClases.Fact.TipoDocIR = "10"
            VariablesClases.Fact.CodigoReferencia = "07"
        End If
        If RespuestaH = "Aceptado" Then
            If Not String.IsNullOrEmpty(VariablesClases.Fact.ClaveReferencia) AndAlso VariablesClases.Fact.ClaveReferencia.Length >= 32 Then

                ' Mid is 1-based. The key is 3 country + 2 day + 2 month + 2 year + 12 id
                ' characters, so the consecutive starts at position 22, and after its 3 + 5
                ' characters the 2-character document type sits at positions 30 and 31. The length
                ' check makes sure those characters exist.
                VariablesClases.Fact.TipoDocIR = Mid(VariablesClases.Fact.ClaveReferencia.Trim, 30, 2)
            End If
        End If

        ' With no status found, the reference key is dropped except for credit notes, so the
        ' InformacionReferencia block below, which needs a non-empty key, is left out for the
        ' other document types.
        If String.IsNullOrEmpty(RespuestaH) Then
            If VariablesClases.Fact.NombreDocumento <> "NotaCreditoElectronica" Then
                VariablesClases.Fact.ClaveReferencia = String.Empty
            End If
        End If


        ' The same discount code and text are written on every line that has a discount.
        VariablesClases.Fact.CodigoDescuento = "07"
        VariablesClases.Fact.NaturalezaDescuento = "Descuento Comercial"

        ' Appends the offset that the K specifier did not supply. The string is built once per
        ' load, so running a writer twice without reloading would append it twice.
        VariablesClases.Fact.FechaXML = VariablesClases.Fact.FechaXML & "-06:00"
        Dim xmls As XmlTextWriter = Nothing
        ' Running discount total for the whole document; it is copied to Fact.TotalDescuentos
        ' after each line.
        Dim TotalDescuentos As Double = 0
        Dim Impuesto1 As Double = 0

        Try
            ' The file goes in the DocXmls folder under the application's directory and is named
            ' by the consecutive number. The writer replaces a file with the same name, so a rerun
            ' for the same document overwrites its earlier XML.
            Fact.file_path = My.Application.Info.DirectoryPath & "\DocXmls\" & Fact.ConsecutivoHacienda.Trim & ".xml"
            xmls = New XmlTextWriter(Fact.file_path, System.Text.Encoding.UTF8)

            xmls.Formatting = Formatting.Indented

            xmls.WriteStartDocument()

            ' The root element's name is the document name set by AsignarTipoDocumento, and its
            ' default namespace is the value chosen by AsignarCDN.
            xmls.WriteStartElement(Fact.NombreDocumento)
            xmls.WriteStartAttribute("xmlns:xsd")
            xmls.WriteValue("http://www.w3.org/2001/XMLSchema")
            xmls.WriteEndAttribute()
            xmls.WriteStartAttribute("xmlns:xsi")
            xmls.WriteValue("http://www.w3.org/2001/XMLSchema-instance")
            xmls.WriteEndAttribute()
            xmls.WriteStartAttribute("xmlns")
            xmls.WriteValue(cdn_comprobante)
            xmls.WriteEndAttribute()

            ' Clave is the 50-character key created by CrearClaveNumerica or read back from the
            ' database.
            xmls.WriteElementString("Clave", Fact.ClaveHacienda)
            xmls.WriteElementString("ProveedorSistemas", Emp.ProveedorSistemas.Trim)
            xmls.WriteElementString("CodigoActividadEmisor", Fact.CodigoActividadEmisor.Trim)
            ' CodigoActividadReceptor is written only for the three listed document names and only
            ' when the customer row has one, so it is never written for a ticket.
            If Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                If Fact.CodigoActividadReceptor.Length > 0 Then
                    xmls.WriteElementString("CodigoActividadReceptor", Fact.CodigoActividadReceptor)
                End If
            End If
            xmls.WriteElementString("NumeroConsecutivo", Fact.ConsecutivoHacienda.Trim)
            xmls.WriteElementString("FechaEmision", Fact.FechaXML)

            ' Emisor data comes from Emp and not from the document row, so every document carries
            ' the same emitter details.
            xmls.WriteStartElement("Emisor")
            xmls.WriteElementString("Nombre", Emp.Representante.Trim)
            xmls.WriteStartElement("Identificacion")
            xmls.WriteElementString("Tipo", Emp.TipoCedula.Trim)
            xmls.WriteElementString("Numero", Emp.Cedula.Trim)
            xmls.WriteEndElement()
            xmls.WriteElementString("NombreComercial", Emp.NombreComercial.Trim)
            xmls.WriteStartElement("Ubicacion")
            xmls.WriteElementString("Provincia", Emp.CodigoProvincia.Trim)
            xmls.WriteElementString("Canton", Emp.CodigoCanton.Trim)
            xmls.WriteElementString("Distrito", Emp.CodigoDistrito.Trim)
            xmls.WriteElementString("Barrio", Emp.Barrio.Trim)
            xmls.WriteElementString("OtrasSenas", Emp.Direccion1.Trim)
            xmls.WriteEndElement()  'ubicacion

            xmls.WriteStartElement("Telefono")
            xmls.WriteElementString("CodigoPais", Emp.CodigoPais.Trim)
            xmls.WriteElementString("NumTelefono", Emp.Telefono.Trim)
            xmls.WriteEndElement() 'telefono

            xmls.WriteElementString("CorreoElectronico", Emp.CorreoElectronico)
            xmls.WriteEndElement()  'Emisor

            If Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                ' The receptor block is left out when the document itself is a ticket ("04") or
                ' when the referenced document type taken from the key is "04".
                If Fact.TipoDocumento.Trim <> "04" AndAlso Fact.TipoDocIR <> "04" Then
                    xmls.WriteStartElement("Receptor")
                    xmls.WriteElementString("Nombre", Fact.NombreReceptor)
                    xmls.WriteStartElement("Identificacion")
                    ' TipoCedula holds the code that AsignarTipoCedula mapped from the customer's
                    ' identification text; unknown text leaves it at its earlier value.
                    xmls.WriteElementString("Tipo", Fact.TipoCedula.Trim)
                    xmls.WriteElementString("Numero", Fact.NumeroIdentReceptor.Trim)
                    xmls.WriteEndElement()
                    xmls.WriteElementString("NombreComercial", Fact.NombreComercialReceptor.Trim)

                    xmls.WriteStartElement("Telefono")
                    ' The receptor's country code is taken from Emp, not from the customer.
                    xmls.WriteElementString("CodigoPais", Emp.CodigoPais.Trim)
                    xmls.WriteElementString("NumTelefono", Fact.TelefonoReceptor.Trim)
                    xmls.WriteEndElement()
                    xmls.WriteElementString("CorreoElectronico", Fact.CorreoElectronicoReceptor)
                    xmls.WriteEndElement()
                End If
            End If
            xmls.WriteElementString("CondicionVenta", Fact.CondicionVenta.Trim)
            If Fact.CondicionVenta = "02" Then
                xmls.WriteElementString("PlazoCredito", Fact.PlazoCredito)
            End If

            ' Local running sums for the summary; the loop copies them into Fact after each line,
            ' so Fact holds the totals so far at any point.
            xmls.WriteStartElement("DetalleServicio")
            Dim ServGravados As Double = 0
            Dim ServExentos As Double = 0
            Dim MercanciasGravadas As Double = 0
            Dim MercanciasExentas As Double = 0
            Dim Impuesto_1 As Double = 0
            Dim Impuesto_2 As Double = 0
            Dim Impuesto_3 As Double = 0
            Dim Impuesto_8 As Double = 0
            Dim Impuesto_10 As Double = 0
            Dim Conta_i As Integer = 0
            ' With no detail rows the loop body never runs and the summary is written from
            ' whatever the new bill holds.
            For Each DataRow As DataRow In dtDetalle.Rows
                Conta_i += 1
                ' These values are converted straight from the row, and a DBNull in any of them
                ' fails the conversion; only the two medicine columns below are checked for
                ' DBNull.
                Dim Cabys As String = DataRow("Cabys")
                Dim Codigo As String = DataRow("IdProducto")
                Dim Codigops As String = DataRow("CodigoPs")
                Dim Detalle As String = DataRow("Detalle")
                Dim UndMedida As String = DataRow("UnidadMedida")
                Dim Cantidad As Double = DataRow("Cantidad")
                Dim Precio As Double = DataRow("Precio")
                Dim PorcDescuento As Double = DataRow("Descuento")
                Dim MontoDescuento As Double = DataRow("MontoDescuento")
                Dim CodigoImpuesto As String = DataRow("CodigoImpuesto")
                Dim CodigoTarifa As String = DataRow("CodigoTarifa")
                Dim Impuesto As Double = DataRow("Impuesto")
                Dim MontoTotalLinea As Double = DataRow("TotalLinea")
                Dim RegistroMedicamento As String = ""
                If IsDBNull(DataRow("RegistroMedicamento")) Then
                    RegistroMedicamento = ""
                Else
                    RegistroMedicamento = DataRow("RegistroMedicamento")
                End If

                Dim FormaFarmaceutica As String = ""
                If IsDBNull(DataRow("FormaFarmaceutica")) Then
                    FormaFarmaceutica = ""
                Else
                    FormaFarmaceutica = DataRow("FormaFarmaceutica")
                End If

                ' The gross amount is recalculated from quantity and price, replacing the
                ' TotalLinea value read from the row. Example: 2 × 1000 = 2000, less a discount of
                ' 100 gives SubTotal 1900; at 13% the tax is 247 and MontoTotalLinea is 2147.
                MontoTotalLinea = Cantidad * Precio

                Fact.SubTotal = MontoTotalLinea - MontoDescuento


                Fact.MontoImpuesto = Fact.SubTotal * Impuesto / 100

                Impuesto1 = Fact.MontoImpuesto

                Fact.ImpuestoNeto = Fact.MontoImpuesto
                Fact.MontoTotalLinea = Val(Fact.SubTotal) + Val(Fact.ImpuestoNeto)
                ' The gross amount (before discount) is placed in one of four buckets: a zero rate
                ' makes it exempt and a positive one makes it taxed, and units "Sp", "Spe" and
                ' "St" count as services while every other unit counts as merchandise.
                If Impuesto = 0 Then
                    If UndMedida = "Sp" Or UndMedida = "Spe" Or UndMedida = "St" Then
                        ServExentos += MontoTotalLinea
                    Else
                        MercanciasExentas += MontoTotalLinea
                    End If
                ElseIf Impuesto > 0 Then
                    If UndMedida = "Sp" Or UndMedida = "Spe" Or UndMedida = "St" Then
                        ServGravados += MontoTotalLinea
                    Else
                        MercanciasGravadas += MontoTotalLinea
                    End If
                End If
                ' Discount and tax are added per line, so the whole-document totals are the sum of
                ' the line values.
                TotalDescuentos += MontoDescuento
                Fact.TotalImpuesto += Impuesto1

                Fact.TotalDescuentos = TotalDescuentos

                Fact.TotalServGravados = ServGravados
                Fact.TotalServExentos = ServExentos
                Fact.TotalMercanciasGravadas = MercanciasGravadas
                Fact.TotalMercanciasExentas = MercanciasExentas
                ' Continuing the single-line example: TotalGravado 2000, TotalExento 0, TotalVenta
                ' 2000, TotalVentaNeta 2000 − 100 = 1900.
                Fact.TotalGravado = Val(Fact.TotalServGravados) + Val(Fact.TotalMercanciasGravadas)
                Fact.TotalExento = Val(Fact.TotalServExentos) + Val(Fact.TotalMercanciasExentas)

                Fact.TotalVenta = Val(Fact.TotalGravado) + Val(Fact.TotalExento) + Val(Fact.TotalNoSujeto)

                Fact.TotalVentaNeta = Fact.TotalVenta - Fact.TotalDescuentos

                ' Line tax is split by the product's CodigoTarifa for the five breakdown nodes; a
                ' code other than these five adds to TotalImpuesto but to none of the breakdown
                ' sums.
                If CodigoTarifa = "01" Then
                    Impuesto_1 += Fact.MontoImpuesto
                End If
                If CodigoTarifa = "02" Then
                    Impuesto_2 += Fact.MontoImpuesto
                End If
                If CodigoTarifa = "03" Then
                    Impuesto_3 += Fact.MontoImpuesto
                End If
                If CodigoTarifa = "08" Then
                    Impuesto_8 += Fact.MontoImpuesto
                End If
                If CodigoTarifa = "10" Then
                    Impuesto_10 += Fact.MontoImpuesto
                End If

                Fact.Impuesto1 = Impuesto_1
                Fact.Impuesto2 = Impuesto_2
                Fact.Impuesto3 = Impuesto_3
                Fact.Impuesto8 = Impuesto_8
                Fact.Impuesto10 = Impuesto_10

                ' TotalComprobante is net sales plus total tax; for the single-line example 1900 +
                ' 247 = 2147, which is also written as the payment total.
                Fact.TotalComprobante = Val(Fact.TotalVentaNeta) + Val(Fact.TotalImpuesto)

                xmls.WriteStartElement("LineaDetalle")
                xmls.WriteElementString("NumeroLinea", Conta_i.ToString)
                xmls.WriteElementString("CodigoCABYS", Cabys.Trim)
                xmls.WriteStartElement("CodigoComercial")
                xmls.WriteElementString("Tipo", Codigops.Trim)
                xmls.WriteElementString("Codigo", Codigo.Trim)
                xmls.WriteEndElement()
                ' Quantity uses three decimals, and the amounts five; a Tarifa uses two.
                xmls.WriteElementString("Cantidad", Cantidad.ToString("0.000"))
                xmls.WriteElementString("UnidadMedida", UndMedida.Trim)

                xmls.WriteElementString("Detalle", Detalle.Trim)

                ' The medicine fields are written together or not at all; a line that has only one
                ' of them gets neither.
                If RegistroMedicamento <> "" And FormaFarmaceutica <> "" Then
                    xmls.WriteElementString("RegistroMedicamento", RegistroMedicamento.Trim)
                    xmls.WriteElementString("FormaFarmaceutica", FormaFarmaceutica.Trim)
                End If

                xmls.WriteElementString("PrecioUnitario", Precio.ToString("0.00000"))

                ' MontoTotal is the gross quantity times price, and SubTotal below is the same
                ' amount after the line discount.
                xmls.WriteElementString("MontoTotal", MontoTotalLinea.ToString("0.00000"))

                ' The Descuento node appears only for lines with a positive discount amount.
                If MontoDescuento > 0 Then
                    xmls.WriteStartElement("Descuento")
                    xmls.WriteElementString("MontoDescuento", MontoDescuento.ToString("0.00000"))
                    xmls.WriteElementString("CodigoDescuento", Fact.CodigoDescuento.Trim)
                    xmls.WriteElementString("NaturalezaDescuento", Fact.NaturalezaDescuento.Trim)
                    xmls.WriteEndElement()
                End If

                xmls.WriteElementString("SubTotal", Fact.SubTotal.ToString("0.00000"))

                ' The taxable base equals the discounted subtotal, so the tax below is SubTotal ×
                ' Tarifa / 100.
                Fact.BaseImponible = Fact.SubTotal

                xmls.WriteElementString("BaseImponible", Fact.BaseImponible.ToString("0.00000"))

                xmls.WriteStartElement("Impuesto")
                xmls.WriteElementString("Codigo", CodigoImpuesto.Trim)
                xmls.WriteElementString("CodigoTarifaIVA", CodigoTarifa.Trim)
                xmls.WriteElementString("Tarifa", Impuesto.ToString("0.00"))
                xmls.WriteElementString("Monto", Fact.MontoImpuesto.ToString("0.00000"))

                ' When reached through CargarGenerarXML_44, Exoneracion is False on this path, so
                ' this block is skipped.
                If Fact.NombreDocumento = "FacturaElectronica" And Fact.Exoneracion Then
                    xmls.WriteStartElement("Exoneracion")
                    xmls.WriteElementString("TipoDocumentoEX1", Fact.TipoDocumentoEX)
                    xmls.WriteElementString("NumeroDocumento", Fact.NumeroDocumentoEX)
                    xmls.WriteElementString("Articulo", Fact.Articulo)
                    xmls.WriteElementString("Inciso", Fact.Inciso)
                    xmls.WriteElementString("NombreInstitucion", Fact.CodigoInstitucion)
                    xmls.WriteElementString("FechaEmisionEX", Fact.FechaEmisionEX)
                    xmls.WriteElementString("TarifaExonerada", CStr(Fact.TarifaExonerada))
                    xmls.WriteElementString("MontoExoneracion", Fact.MontoExoneracion.ToString("0.00000"))
                    xmls.WriteEndElement()  'Exoneracion
                End If

                xmls.WriteEndElement()  'Impuesto
                ' The tax absorbed by the emitter is fixed at zero for every line and in the
                ' summary.
                Fact.ImpuestoAsumidoEmisorFabrica = 0
                xmls.WriteElementString("ImpuestoAsumidoEmisorFabrica", Fact.ImpuestoAsumidoEmisorFabrica.ToString("0.00000"))

                xmls.WriteElementString("ImpuestoNeto", Fact.ImpuestoNeto.ToString("0.00000"))

                xmls.WriteElementString("MontoTotalLinea", Fact.MontoTotalLinea.ToString("0.00000"))
                xmls.WriteEndElement()  'LineaDetalle
            Next
            xmls.WriteEndElement()  'DetalleServicio

            ' ResumenFactura repeats the running totals left in Fact by the last line of the loop.
            xmls.WriteStartElement("ResumenFactura")
            xmls.WriteStartElement("CodigoTipoMoneda")
            xmls.WriteElementString("CodigoMoneda", Fact.CodigoMoneda.Trim)
            ' TipoCambio is 1 for CRC, the looked-up rate for USD, and otherwise whatever value
            ' the bill already held.
            xmls.WriteElementString("TipoCambio", Fact.TipoCambio.ToString("0.00000"))
            xmls.WriteEndElement()  'CodigoTipoMoneda

            xmls.WriteElementString("TotalServGravados", Fact.TotalServGravados.ToString("0.00000"))
            xmls.WriteElementString("TotalServExentos", Fact.TotalServExentos.ToString("0.00000"))
            If Fact.NombreDocumento = "FacturaElectronica" And Fact.Exoneracion Then
                xmls.WriteElementString("TotalServExonerado", Fact.TotalServExonerado.ToString("0.00000"))
            End If
            xmls.WriteElementString("TotalMercanciasGravadas", Fact.TotalMercanciasGravadas.ToString("0.00000"))
            xmls.WriteElementString("TotalMercanciasExentas", Fact.TotalMercanciasExentas.ToString("0.00000"))
            If Fact.NombreDocumento = "FacturaElectronica" And Fact.Exoneracion Then
                xmls.WriteElementString("TotalMercExonerada", Fact.TotalMercExonerada.ToString("0.00000"))
            End If
            xmls.WriteElementString("TotalGravado", Fact.TotalGravado.ToString("0.00000"))
            xmls.WriteElementString("TotalExento", Fact.TotalExento.ToString("0.00000"))
            If Fact.NombreDocumento = "FacturaElectronica" And Fact.Exoneracion Then
                xmls.WriteElementString("TotalExonerado", Fact.TotalExonerado.ToString("0.00000"))
            End If
            xmls.WriteElementString("TotalVenta", Fact.TotalVenta.ToString("0.00000"))
            xmls.WriteElementString("TotalDescuentos", Fact.TotalDescuentos.ToString("0.00000"))
            xmls.WriteElementString("TotalVentaNeta", Fact.TotalVentaNeta.ToString("0.00000"))


            ' All five breakdown nodes are written, including those whose total is zero.
            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "01")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto1.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "02")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto2.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "03")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto3.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "08")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto8.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "10")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto10.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteElementString("TotalImpuesto", Fact.TotalImpuesto.ToString("0.00000"))
            xmls.WriteElementString("TotalImpAsumEmisorFabrica", Fact.ImpuestoAsumidoEmisorFabrica.ToString("0.00000"))

            ' A single payment node is written, carrying the whole document total under the code
            ' chosen by AsignarMedioPago.
            xmls.WriteStartElement("MedioPago")
            xmls.WriteElementString("TipoMedioPago", Fact.MedioPago.Trim)
            xmls.WriteElementString("TotalMedioPago", Fact.TotalComprobante.ToString("0.00000"))
            xmls.WriteEndElement()

            xmls.WriteElementString("TotalComprobante", Fact.TotalComprobante.ToString("0.00000"))
            xmls.WriteEndElement()

            ' The block depends on the reference key kept by the status checks at the top; an
            ' empty key leaves it out.
            If Fact.ClaveReferencia.Length > 0 Then
                xmls.WriteStartElement("InformacionReferencia")
                xmls.WriteElementString("TipoDocIR", Fact.TipoDocIR.Trim)
                xmls.WriteElementString("Numero", Fact.ClaveReferencia.Trim)
                xmls.WriteElementString("FechaEmisionIR", Fact.FechaReferencia)
                xmls.WriteElementString("Codigo", Fact.CodigoReferencia.Trim)

                ' The reason text depends only on the document name; credit and debit notes get
                ' one text, and invoices and tickets another.
                If Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                    xmls.WriteElementString("Razon", "Nota de credito o debito en punto de venta")
                ElseIf Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "TiqueteElectronico" Then
                    xmls.WriteElementString("Razon", "Documento rechazado por hacienda")
                End If

                xmls.WriteEndElement()  'InformacionReferencia
            End If

            ' WriteEndDocument closes any elements still open before the file is flushed and
            ' closed.
            xmls.WriteEndDocument()
            xmls.Flush()
            xmls.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The half-written file is closed and removed, so it is not signed and sent.
            If xmls IsNot Nothing Then xmls.Close() : IO.File.Delete(Fact.file_path)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Writes the XML for a customer with an exoneration. The header and summary follow
    ''' GenerarDocumentoXml_44, but the per-line amounts and buckets depend on Fact.TarifaExonerada:
    ''' 0 treats the line as not subject to tax, 13 exonerates the whole tax of the line, and any
    ''' other value exonerates that many percentage points.
    ''' </summary>
    Public Sub GenerarDocumentoXmlExonerado_44()

        VerificarEstado()
        AsignarTipoCedula()
        AsignarMedioPago()
        AsignarCondicionVenta()
        AsignarTipoDocumento()
        AsignarTipoCambio()
        AsignarCDN()
        ' The status checks and reference rules below match those of GenerarDocumentoXml_44.
        VariablesClases.Fact.PlazoCredito = VariablesClases.Fact.Plazo
        If RespuestaH = "Rechazado" Then
            VariablesClases.Fact.TipoDocIR = "10"
            VariablesClases.Fact.CodigoReferencia = "07"
        End If
        If RespuestaH = "Aceptado" Then
            If Not String.IsNullOrEmpty(VariablesClases.Fact.ClaveReferencia) AndAlso VariablesClases.Fact.ClaveReferencia.Length >= 32 Then

                VariablesClases.Fact.TipoDocIR = Mid(VariablesClases.Fact.ClaveReferencia.Trim, 30, 2)
            End If
        End If

        If String.IsNullOrEmpty(RespuestaH) Then
            If VariablesClases.Fact.NombreDocumento <> "NotaCreditoElectronica" Then
                VariablesClases.Fact.ClaveReferencia = String.Empty
            End If

        End If
        VariablesClases.Fact.CodigoDescuento = "07"
        VariablesClases.Fact.NaturalezaDescuento = "Descuento Comercial"

        VariablesClases.Fact.FechaXML = VariablesClases.Fact.FechaXML & "-06:00"
        ' The exoneration issue date gets the same appended offset as FechaEmision; both strings
        ' come fresh from CargarDatosFactura.
        VariablesClases.Fact.FechaEmisionEX = VariablesClases.Fact.FechaEmisionEX & "-06:00"
        Dim xmls As XmlTextWriter = Nothing
        Try
            Fact.file_path = My.Application.Info.DirectoryPath & "\DocXmls\" & Fact.ConsecutivoHacienda.Trim & ".xml"
            xmls = New XmlTextWriter(Fact.file_path, System.Text.Encoding.UTF8)

            xmls.Formatting = Formatting.Indented

            xmls.WriteStartDocument()

            xmls.WriteStartElement(Fact.NombreDocumento)
            xmls.WriteStartAttribute("xmlns:xsd")
            xmls.WriteValue("http://www.w3.org/2001/XMLSchema")
            xmls.WriteEndAttribute()
            xmls.WriteStartAttribute("xmlns:xsi")
            xmls.WriteValue("http://www.w3.org/2001/XMLSchema-instance")
            xmls.WriteEndAttribute()
            xmls.WriteStartAttribute("xmlns")
            xmls.WriteValue(cdn_comprobante)
            xmls.WriteEndAttribute()
            xmls.WriteElementString("Clave", Fact.ClaveHacienda)
            xmls.WriteElementString("ProveedorSistemas", Emp.ProveedorSistemas.Trim)
            xmls.WriteElementString("CodigoActividadEmisor", Fact.CodigoActividadEmisor.Trim)
            If Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                If Fact.CodigoActividadReceptor.Length > 0 Then
                    xmls.WriteElementString("CodigoActividadReceptor", Fact.CodigoActividadReceptor)
                End If
            End If
            xmls.WriteElementString("NumeroConsecutivo", Fact.ConsecutivoHacienda.Trim)

            xmls.WriteElementString("FechaEmision", Fact.FechaXML)

            xmls.WriteStartElement("Emisor")
            xmls.WriteElementString("Nombre", Emp.Representante.Trim)
            xmls.WriteStartElement("Identificacion")
            xmls.WriteElementString("Tipo", Emp.TipoCedula.Trim)
            xmls.WriteElementString("Numero", Emp.Cedula.Trim)
            xmls.WriteEndElement()
            xmls.WriteElementString("NombreComercial", Emp.NombreComercial.Trim)
            xmls.WriteStartElement("Ubicacion")
            xmls.WriteElementString("Provincia", Emp.CodigoProvincia.Trim)
            xmls.WriteElementString("Canton", Emp.CodigoCanton.Trim)
            xmls.WriteElementString("Distrito", Emp.CodigoDistrito.Trim)
            xmls.WriteElementString("Barrio", Emp.Barrio.Trim)
            xmls.WriteElementString("OtrasSenas", Emp.Direccion1.Trim)
            xmls.WriteEndElement()  'ubicacion

            xmls.WriteStartElement("Telefono")
            xmls.WriteElementString("CodigoPais", Emp.CodigoPais.Trim)
            xmls.WriteElementString("NumTelefono", Emp.Telefono.Trim)
            xmls.WriteEndElement() 'telefono

            xmls.WriteElementString("CorreoElectronico", Emp.CorreoElectronico)
            xmls.WriteEndElement()  'Emisor

            If Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                If Fact.TipoDocumento.Trim <> "04" And Fact.TipoDocIR <> "04" Then
                    xmls.WriteStartElement("Receptor")
                    xmls.WriteElementString("Nombre", Fact.NombreReceptor)
                    xmls.WriteStartElement("Identificacion")
                    xmls.WriteElementString("Tipo", Fact.TipoCedula.Trim)
                    xmls.WriteElementString("Numero", Fact.NumeroIdentReceptor.Trim)
                    xmls.WriteEndElement()
                    xmls.WriteElementString("NombreComercial", Fact.NombreComercialReceptor.Trim)

                    xmls.WriteStartElement("Telefono")
                    xmls.WriteElementString("CodigoPais", Emp.CodigoPais.Trim)
                    xmls.WriteElementString("NumTelefono", Fact.TelefonoReceptor.Trim)
                    xmls.WriteEndElement()
                    xmls.WriteElementString("CorreoElectronico", Fact.CorreoElectronicoReceptor)
                    xmls.WriteEndElement()
                End If
            End If

            xmls.WriteElementString("CondicionVenta", Fact.CondicionVenta.Trim)
            If Fact.CondicionVenta = "02" Then
                xmls.WriteElementString("PlazoCredito", Fact.PlazoCredito)
            End If

            xmls.WriteStartElement("DetalleServicio")
            Dim ServGravados As Double = 0
            Dim ServExentos As Double = 0
            Dim MercanciasGravadas As Double = 0
            Dim MercanciasExentas As Double = 0
            Dim Impuesto_1 As Double = 0
            Dim Impuesto_2 As Double = 0
            Dim Impuesto_3 As Double = 0
            Dim Impuesto_8 As Double = 0
            Dim Impuesto_10 As Double = 0

            ' Per-line buckets for exonerated and not-subject amounts, on top of the taxed and
            ' exempt ones declared above.
            Dim ServExonerados As Double = 0
            Dim ServNoSujetos As Double = 0
            Dim MercanciaExonerada As Double = 0
            Dim MercanciaNoSujeta As Double = 0

            ' Unlike GenerarDocumentoXml_44, the tax total here is summed from each line's net tax
            ' after the exoneration.
            Dim TotalDescuentos As Double = 0
            Dim TotalImpuesto As Double = 0

            Dim Conta_i As Integer = 0

            For Each DataRow As DataRow In dtDetalle.Rows
                Conta_i += 1
                ' Each line starts with empty buckets and its amounts are then added into the Fact
                ' totals, so a bucket never carries a value from the line before.
                ServGravados = 0
                ServExentos = 0
                MercanciasGravadas = 0
                MercanciasExentas = 0
                ServExonerados = 0
                ServNoSujetos = 0
                MercanciaExonerada = 0
                MercanciaNoSujeta = 0
                Dim Cabys As String = DataRow("Cabys")
                Dim Codigo As String = DataRow("IdProducto")
                Dim Codigops As String = DataRow("CodigoPs")
                Dim Detalle As String = DataRow("Detalle")
                Dim UndMedida As String = DataRow("UnidadMedida")
                Dim Cantidad As Double = DataRow("Cantidad")
                Dim Precio As Double = DataRow("Precio")
                Dim PorcDescuento As Double = DataRow("Descuento")
                Dim MontoDescuento As Double = DataRow("MontoDescuento")
                Dim CodigoImpuesto As String = DataRow("CodigoImpuesto")
                Dim CodigoTarifa As String = DataRow("CodigoTarifa")
                Dim Impuesto As Double = DataRow("Impuesto")
                Dim MontoTotalLinea As Double = DataRow("TotalLinea")
                Dim RegistroMedicamento As String = ""
                If IsDBNull(DataRow("RegistroMedicamento")) Then
                    RegistroMedicamento = ""
                Else
                    RegistroMedicamento = DataRow("RegistroMedicamento")
                End If

                Dim FormaFarmaceutica As String = ""
                If IsDBNull(DataRow("FormaFarmaceutica")) Then
                    FormaFarmaceutica = ""
                Else
                    FormaFarmaceutica = DataRow("FormaFarmaceutica")
                End If


                ' All line arithmetic sits inside this check; when Exoneracion is False none of
                ' the branches run and the line is written with the row's TotalLinea and whatever
                ' line values Fact still holds.
                If Fact.Exoneracion Then
                    ' This partial branch covers any rate other than 0 and 13. If the exonerated
                    ' rate is above the line's own rate, no exoneration is applied to that line
                    ' (PorcentajeEX 0), so its full tax stays due.
                    If Fact.TarifaExonerada <> 13 AndAlso Fact.TarifaExonerada <> 0 Then
                        If Fact.TarifaExonerada > Impuesto Then
                            Fact.PorcentajeEX = 0

                        Else
                            Fact.PorcentajeEX = Fact.TarifaExonerada

                        End If
                        Fact.ImpuestoNeto = 0

                        MontoTotalLinea = Cantidad * Precio
                        Fact.SubTotal = MontoTotalLinea - MontoDescuento
                        ' Example at rate 13 with TarifaExonerada 4 and SubTotal 1900: the
                        ' exoneration is 76, the tax 247, the net tax 171 and MontoTotalLinea
                        ' 2071.
                        Fact.MontoExoneracion = Fact.SubTotal * (Fact.PorcentajeEX) / 100
                        Fact.MontoImpuesto = Fact.SubTotal * Impuesto / 100
                        Fact.ImpuestoNeto = Fact.MontoImpuesto - Fact.MontoExoneracion
                        Fact.MontoTotalLinea = Fact.SubTotal + Fact.ImpuestoNeto
                        ' A zero-rate line still goes to the exempt buckets; a positive rate
                        ' splits the gross amount between taxed and exonerated as shown below.
                        If Impuesto = 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then
                                ServExentos = MontoTotalLinea
                            Else
                                MercanciasExentas = MontoTotalLinea
                            End If
                        ElseIf Impuesto > 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then

                                ' The exonerated share of the gross amount is PorcentajeEX / Impuesto.
                                ' Example: 2000 × 4 / 13 ≈ 615.38462 exonerated and 1384.61538
                                ' taxed. Impuesto > 0 here, so the division is defined.
                                Dim ServGravadosMonto As Double = MontoTotalLinea * (Fact.PorcentajeEX / Impuesto)
                                Dim ServGravadosFinal As Double = MontoTotalLinea - ServGravadosMonto
                                ServGravados = ServGravadosFinal
                                ServExonerados = ServGravadosMonto

                            Else

                                Dim MercanciasGravadasMonto As Double = MontoTotalLinea * (Fact.PorcentajeEX / Impuesto)
                                Dim MercanciasGravadasFinal As Double = MontoTotalLinea - MercanciasGravadasMonto
                                MercanciasGravadas = MercanciasGravadasFinal
                                MercanciaExonerada = MercanciasGravadasMonto
                            End If
                        End If
                        ' These accumulators add to Fact's totals, so they rely on the new bill's
                        ' starting values from CargarDatosFactura.
                        TotalDescuentos += MontoDescuento
                        TotalImpuesto += Fact.ImpuestoNeto
                        Fact.TotalServGravados += ServGravados
                        Fact.TotalServExentos += ServExentos
                        Fact.TotalServExonerado += ServExonerados
                        Fact.TotalMercanciasGravadas += MercanciasGravadas
                        Fact.TotalMercanciasExentas += MercanciasExentas
                        Fact.TotalMercExonerada += MercanciaExonerada
                        Fact.TotalGravado = Val(Fact.TotalServGravados) + Val(Fact.TotalMercanciasGravadas)
                        Fact.TotalExento = Val(Fact.TotalServExentos) + Val(Fact.TotalMercanciasExentas)
                        Fact.TotalExonerado = Val(Fact.TotalServExonerado) + Val(Fact.TotalMercExonerada)
                        ' TotalVenta adds the exonerated, taxed and exempt totals; TotalVentaNeta
                        ' subtracts the discounts.
                        Fact.TotalVenta = Val(Fact.TotalExonerado) + Val(Fact.TotalGravado) + Val(Fact.TotalExento)
                        Fact.TotalDescuentos = TotalDescuentos
                        Fact.TotalVentaNeta = Fact.TotalVenta - Fact.TotalDescuentos
                        Fact.TotalImpuesto = TotalImpuesto
                        ' The breakdown in this branch uses the net tax after the exoneration, so
                        ' the five rate totals add up to TotalImpuesto when every line has one of
                        ' the listed codes.
                        Dim Impuesto_Neto_L As Double = Fact.ImpuestoNeto
                        Select Case CodigoTarifa
                            Case "01"

                                Impuesto_1 += Impuesto_Neto_L
                            Case "02"

                                Impuesto_2 += Impuesto_Neto_L
                            Case "03"

                                Impuesto_3 += Impuesto_Neto_L
                            Case "08"

                                Impuesto_8 += Impuesto_Neto_L
                            Case "10"

                                Impuesto_10 += Impuesto_Neto_L
                        End Select
                        Fact.Impuesto1 = Impuesto_1
                        Fact.Impuesto2 = Impuesto_2
                        Fact.Impuesto3 = Impuesto_3
                        Fact.Impuesto8 = Impuesto_8
                        Fact.Impuesto10 = Impuesto_10

                        Fact.TotalComprobante = Val(Fact.TotalVentaNeta) + Val(Fact.TotalImpuesto)
                    End If

                    ' With an exonerated rate of 0 the line is reported as not subject to tax: the
                    ' rate code is forced to "01", the tax and exoneration are both zero, and
                    ' Tarifa is written as 0 further down.
                    If Fact.TarifaExonerada = 0 Then
                        Fact.ImpuestoNeto = 0
                        Dim Tarifa As Double = 0
                        Fact.PorcentajeEX = 0
                        CodigoTarifa = "01"


                        ' Example: 2 × 1000 with a discount of 100 gives SubTotal 1900 and a tax
                        ' of 0, so MontoTotalLinea is 1900.
                        MontoTotalLinea = Cantidad * Precio
                        Fact.SubTotal = MontoTotalLinea - MontoDescuento
                        Fact.MontoExoneracion = Fact.SubTotal * (Fact.PorcentajeEX) / 100
                        Fact.MontoImpuesto = Fact.SubTotal * Tarifa / 100
                        Fact.ImpuestoNeto = Fact.MontoImpuesto - Fact.MontoExoneracion
                        Fact.MontoTotalLinea = Val(Fact.SubTotal) + Val(Fact.ImpuestoNeto)
                        ' The line's gross amount is placed in a not-subject bucket; the taxed and
                        ' exempt buckets set here are not added to any total, because the totals
                        ' below are zeroed.
                        If Impuesto = 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then
                                ServExentos = MontoTotalLinea
                                ServNoSujetos = MontoTotalLinea
                            Else
                                MercanciasExentas = MontoTotalLinea
                                MercanciaNoSujeta = MontoTotalLinea
                            End If
                        ElseIf Impuesto > 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then
                                ServGravados = MontoTotalLinea
                                ServNoSujetos = MontoTotalLinea
                            Else
                                MercanciasGravadas = MontoTotalLinea
                                MercanciaNoSujeta = MontoTotalLinea
                            End If

                        End If
                        TotalDescuentos += MontoDescuento
                        TotalImpuesto += Fact.ImpuestoNeto
                        ' In this branch the taxed, exempt and exonerated totals are set to zero
                        ' after each line, and only the not-subject totals accumulate.
                        Fact.TotalServGravados = 0
                        Fact.TotalServExentos = 0
                        Fact.TotalServExonerado = 0

                        Fact.TotalServNoSujeto += ServNoSujetos

                        Fact.TotalMercanciasGravadas = 0
                        Fact.TotalMercanciasExentas = 0
                        Fact.TotalMercExonerada = 0


                        Fact.TotalMercNoSujeta += MercanciaNoSujeta

                        Fact.TotalGravado = 0
                        Fact.TotalExento = 0
                        Fact.TotalExonerado = 0


                        ' TotalVenta equals the not-subject total, so for the example TotalVenta
                        ' is 2000, TotalVentaNeta 1900, TotalImpuesto 0 and TotalComprobante 1900.
                        Fact.TotalNoSujeto = Val(Fact.TotalServNoSujeto) + Val(Fact.TotalMercNoSujeta)

                        Fact.TotalVenta = Fact.TotalNoSujeto
                        Fact.TotalDescuentos = TotalDescuentos
                        Fact.TotalVentaNeta = Fact.TotalVenta - Fact.TotalDescuentos
                        Fact.TotalImpuesto = TotalImpuesto

                        Select Case CodigoTarifa

                            Case "01"

                                Impuesto_1 += Fact.MontoImpuesto
                            Case "02"

                                Impuesto_2 += Fact.MontoImpuesto
                            Case "03"

                                Impuesto_3 += Fact.MontoImpuesto
                            Case "08"

                                Impuesto_8 += Fact.MontoImpuesto
                            Case "10"

                                Impuesto_10 += Fact.MontoImpuesto
                        End Select
                        ' The five breakdown totals are written as zero for this branch.
                        Fact.Impuesto1 = 0
                        Fact.Impuesto2 = 0
                        Fact.Impuesto3 = 0
                        Fact.Impuesto8 = 0
                        Fact.Impuesto10 = 0

                        Fact.TotalComprobante = Val(Fact.TotalVentaNeta) + Val(Fact.TotalImpuesto)
                    End If

                    ' With an exonerated rate of 13 the exoneration percentage is set to the
                    ' line's own rate, so MontoExoneracion equals MontoImpuesto and the net tax is
                    ' zero. Example: SubTotal 1900 at 13% gives 247 tax, 247 exonerated, net 0 and
                    ' MontoTotalLinea 1900.
                    If Fact.TarifaExonerada = 13 Then
                        Fact.ImpuestoNeto = 0

                        Fact.PorcentajeEX = Impuesto
                        MontoTotalLinea = Cantidad * Precio
                        Fact.SubTotal = MontoTotalLinea - MontoDescuento
                        Fact.MontoExoneracion = Fact.SubTotal * (Fact.PorcentajeEX) / 100
                        Fact.MontoImpuesto = Fact.SubTotal * Impuesto / 100
                        Fact.ImpuestoNeto = Fact.MontoImpuesto - Fact.MontoExoneracion
                        Fact.MontoTotalLinea = Val(Fact.SubTotal) + Val(Fact.ImpuestoNeto)

                        ' A zero-rate line goes to the exempt buckets; for a positive rate the
                        ' ratio below is 1, so the whole gross amount becomes exonerated and the
                        ' taxed bucket gets 0.
                        If Impuesto = 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then
                                ServExentos = MontoTotalLinea
                            Else
                                MercanciasExentas = MontoTotalLinea
                            End If
                        ElseIf Impuesto > 0 Then
                            If {"Sp", "Spe", "St"}.Contains(UndMedida) Then
                                ServGravados = (1 - Impuesto / Impuesto) * MontoTotalLinea
                                ServExonerados = (Impuesto / Impuesto) * MontoTotalLinea
                            Else
                                MercanciasGravadas = (1 - Impuesto / Impuesto) * MontoTotalLinea
                                MercanciaExonerada = (Impuesto / Impuesto) * MontoTotalLinea
                            End If

                        End If
                        ' Net tax is zero on every line of this branch, so TotalImpuesto stays 0
                        ' and TotalComprobante equals TotalVentaNeta.
                        TotalDescuentos += MontoDescuento
                        TotalImpuesto += Fact.ImpuestoNeto


                        Fact.TotalServGravados += ServGravados
                        Fact.TotalServExentos += ServExentos
                        Fact.TotalServExonerado += ServExonerados

                        Fact.TotalMercanciasGravadas += MercanciasGravadas
                        Fact.TotalMercanciasExentas += MercanciasExentas
                        Fact.TotalMercExonerada += MercanciaExonerada

                        Fact.TotalGravado = Val(Fact.TotalServGravados) + Val(Fact.TotalMercanciasGravadas)
                        Fact.TotalExento = Val(Fact.TotalServExentos) + Val(Fact.TotalMercanciasExentas)
                        Fact.TotalExonerado = Val(Fact.TotalServExonerado) + Val(Fact.TotalMercExonerada)
                        Fact.TotalVenta = Val(Fact.TotalExonerado) + Val(Fact.TotalGravado) + Val(Fact.TotalExento)
                        Fact.TotalDescuentos = TotalDescuentos
                        Fact.TotalVentaNeta = Fact.TotalVenta - Fact.TotalDescuentos

                        Fact.TotalImpuesto = TotalImpuesto

                        Select Case CodigoTarifa

                            Case "01"

                                Impuesto_1 += Fact.MontoImpuesto
                            Case "02"

                                Impuesto_2 += Fact.MontoImpuesto
                            Case "03"

                                Impuesto_3 += Fact.MontoImpuesto
                            Case "08"

                                Impuesto_8 += Fact.MontoImpuesto
                            Case "10"

                                Impuesto_10 += Fact.MontoImpuesto
                        End Select
                        ' As in the zero-rate branch, the five breakdown totals are written as
                        ' zero.
                        Fact.Impuesto1 = 0
                        Fact.Impuesto2 = 0
                        Fact.Impuesto3 = 0
                        Fact.Impuesto8 = 0
                        Fact.Impuesto10 = 0

                        Fact.TotalComprobante = Val(Fact.TotalVentaNeta) + Val(Fact.TotalImpuesto)

                    End If

                End If

                ' The line nodes follow the same order and formats as in GenerarDocumentoXml_44.
                xmls.WriteStartElement("LineaDetalle")
                xmls.WriteElementString("NumeroLinea", Conta_i.ToString)
                xmls.WriteElementString("CodigoCABYS", Cabys.Trim)
                xmls.WriteStartElement("CodigoComercial")
                xmls.WriteElementString("Tipo", Codigops.Trim)
                xmls.WriteElementString("Codigo", Codigo.Trim)
                xmls.WriteEndElement()
                xmls.WriteElementString("Cantidad", Cantidad.ToString("0.000"))
                xmls.WriteElementString("UnidadMedida", UndMedida.Trim)

                xmls.WriteElementString("Detalle", Detalle.Trim)

                If RegistroMedicamento <> "" And FormaFarmaceutica <> "" Then
                    xmls.WriteElementString("RegistroMedicamento", RegistroMedicamento.Trim)
                    xmls.WriteElementString("FormaFarmaceutica", FormaFarmaceutica.Trim)
                End If
                xmls.WriteElementString("PrecioUnitario", Precio.ToString("0.00000"))

                ' MontoTotal is the gross quantity times price computed in the chosen branch.
                xmls.WriteElementString("MontoTotal", MontoTotalLinea.ToString("0.00000"))
                If MontoDescuento > 0 Then
                    xmls.WriteStartElement("Descuento")
                    xmls.WriteElementString("MontoDescuento", MontoDescuento.ToString("0.00000"))
                    xmls.WriteElementString("CodigoDescuento", Fact.CodigoDescuento.Trim)
                    xmls.WriteElementString("NaturalezaDescuento", Fact.NaturalezaDescuento.Trim)
                    xmls.WriteEndElement()
                End If
                xmls.WriteElementString("SubTotal", Fact.SubTotal.ToString("0.00000"))

                Fact.BaseImponible = Fact.SubTotal
                xmls.WriteElementString("BaseImponible", Fact.BaseImponible.ToString("0.00000"))


                xmls.WriteStartElement("Impuesto")
                xmls.WriteElementString("Codigo", CodigoImpuesto.Trim)
                xmls.WriteElementString("CodigoTarifaIVA", CodigoTarifa.Trim)
                ' Impuesto is zeroed only for the written Tarifa, so a not-subject line shows a
                ' rate of 0 beside its zero tax amount.
                If Fact.TarifaExonerada = 0 Then
                    Impuesto = 0
                End If
                xmls.WriteElementString("Tarifa", Impuesto.ToString("0.00"))

                xmls.WriteElementString("Monto", Fact.MontoImpuesto.ToString("0.00000"))
                ' The Exoneracion node is written for every rate above zero, including lines where
                ' the partial branch set PorcentajeEX to 0.
                If Fact.TarifaExonerada > 0 Then

                    xmls.WriteStartElement("Exoneracion")
                    xmls.WriteElementString("TipoDocumentoEX1", Fact.TipoDocumentoEX)
                    xmls.WriteElementString("NumeroDocumento", Fact.NumeroDocumentoEX)

                    ' Articulo and Inciso are written only for these exoneration document types;
                    ' for any other type both are left out.
                    Dim tiposConArticuloInciso() As String = {"02", "03", "06", "07", "08"}
                    If tiposConArticuloInciso.Contains(Fact.TipoDocumentoEX) Then

                        xmls.WriteElementString("Articulo", Fact.Articulo)
                        xmls.WriteElementString("Inciso", Fact.Inciso)
                    End If

                    xmls.WriteElementString("NombreInstitucion", Fact.CodigoInstitucion)
                    xmls.WriteElementString("FechaEmisionEX", Fact.FechaEmisionEX)
                    ' The written exonerated rate is the percentage applied to this line, not the
                    ' customer's stored rate; in the rate-13 branch it is the line's own rate.
                    xmls.WriteElementString("TarifaExonerada", CStr(Fact.PorcentajeEX))
                    xmls.WriteElementString("MontoExoneracion", Fact.MontoExoneracion.ToString("0.00000"))
                    xmls.WriteEndElement()  'Exoneracion
                End If

                xmls.WriteEndElement()  'Impuesto
                Fact.ImpuestoAsumidoEmisorFabrica = 0
                xmls.WriteElementString("ImpuestoAsumidoEmisorFabrica", Fact.ImpuestoAsumidoEmisorFabrica.ToString("0.00000"))

                xmls.WriteElementString("ImpuestoNeto", Fact.ImpuestoNeto.ToString("0.00000"))


                xmls.WriteElementString("MontoTotalLinea", Fact.MontoTotalLinea.ToString("0.00000"))

                xmls.WriteEndElement()  'LineaDetalle
            Next

            xmls.WriteEndElement()  'DetalleServicio

            xmls.WriteStartElement("ResumenFactura")
            xmls.WriteStartElement("CodigoTipoMoneda")
            xmls.WriteElementString("CodigoMoneda", Fact.CodigoMoneda.Trim)
            xmls.WriteElementString("TipoCambio", Fact.TipoCambio.ToString("0.00000"))
            xmls.WriteEndElement()  'CodigoTipoMoneda

            ' All exoneration and not-subject totals are written here whether or not they are
            ' zero.
            xmls.WriteElementString("TotalServGravados", Fact.TotalServGravados.ToString("0.00000"))
            xmls.WriteElementString("TotalServExentos", Fact.TotalServExentos.ToString("0.00000"))
            xmls.WriteElementString("TotalServExonerado", Fact.TotalServExonerado.ToString("0.00000"))
            xmls.WriteElementString("TotalServNoSujeto", Fact.TotalServNoSujeto.ToString("0.00000"))
            xmls.WriteElementString("TotalMercanciasGravadas", Fact.TotalMercanciasGravadas.ToString("0.00000"))
            xmls.WriteElementString("TotalMercanciasExentas", Fact.TotalMercanciasExentas.ToString("0.00000"))
            xmls.WriteElementString("TotalMercExonerada", Fact.TotalMercExonerada.ToString("0.00000"))
            xmls.WriteElementString("TotalMercNoSujeta", Fact.TotalMercNoSujeta.ToString("0.00000"))
            xmls.WriteElementString("TotalGravado", Fact.TotalGravado.ToString("0.00000"))
            xmls.WriteElementString("TotalExento", Fact.TotalExento.ToString("0.00000"))
            xmls.WriteElementString("TotalExonerado", Fact.TotalExonerado.ToString("0.00000"))
            xmls.WriteElementString("TotalNoSujeto ", Fact.TotalNoSujeto.ToString("0.00000"))
            xmls.WriteElementString("TotalVenta", Fact.TotalVenta.ToString("0.00000"))
            xmls.WriteElementString("TotalDescuentos", Fact.TotalDescuentos.ToString("0.00000"))
            xmls.WriteElementString("TotalVentaNeta", Fact.TotalVentaNeta.ToString("0.00000"))

            xmls.WriteStartElement("TotalDesgloseImpuesto")

            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "01")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto1.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "02")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto2.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "03")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto3.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "08")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto8.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteStartElement("TotalDesgloseImpuesto")
            xmls.WriteElementString("Codigo", "01") 'IVA
            xmls.WriteElementString("CodigoTarifaIVA", "10")
            xmls.WriteElementString("TotalMontoImpuesto", Fact.Impuesto10.ToString("0.00000"))
            xmls.WriteEndElement() 'End node impuesto

            xmls.WriteElementString("TotalImpuesto", Fact.TotalImpuesto.ToString("0.00000"))
            xmls.WriteElementString("TotalImpAsumEmisorFabrica", Fact.ImpuestoAsumidoEmisorFabrica.ToString("0.00000"))

            xmls.WriteStartElement("MedioPago")
            xmls.WriteElementString("TipoMedioPago", Fact.MedioPago.Trim)
            xmls.WriteElementString("TotalMedioPago", Fact.TotalComprobante.ToString("0.00000"))
            xmls.WriteEndElement()

            xmls.WriteElementString("TotalComprobante", Fact.TotalComprobante.ToString("0.00000"))
            xmls.WriteEndElement()

            ' The reference block follows the same rule as in GenerarDocumentoXml_44.
            If Fact.ClaveReferencia.Length > 0 Then
                xmls.WriteStartElement("InformacionReferencia")
                xmls.WriteElementString("TipoDocIR", Fact.TipoDocIR.Trim)
                xmls.WriteElementString("Numero", Fact.ClaveReferencia.Trim)
                xmls.WriteElementString("FechaEmisionIR", Fact.FechaReferencia)
                xmls.WriteElementString("Codigo", Fact.CodigoReferencia.Trim)


                If Fact.NombreDocumento = "NotaCreditoElectronica" Or Fact.NombreDocumento = "NotaDebitoElectronica" Then
                    xmls.WriteElementString("Razon", "Nota de credito o debito en punto de venta")
                ElseIf Fact.NombreDocumento = "FacturaElectronica" Or Fact.NombreDocumento = "TiqueteElectronico" Then
                    xmls.WriteElementString("Razon", "Documento rechazado por hacienda")
                End If

                xmls.WriteEndElement()  'InformacionReferencia
            End If

            xmls.WriteEndDocument()
            xmls.Flush()
            xmls.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The half-written file is closed and removed, so it is not signed and sent.
            If xmls IsNot Nothing Then xmls.Close() : IO.File.Delete(Fact.file_path)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Runs the three steps that make the consecutive number and key in the order they need: the
    ''' key embeds the 20-character consecutive and the 8-digit security code, so both must exist
    ''' first. The results are then copied to Fact and to xmlArchivo.
    ''' </summary>
    Public Sub CrearClaveNumeroCosecutivo()

        CrearNumeroConsecutivo()
        ' Eight digits is the maximum CrearClaveNumerica accepts for the security code.
        CodigoSeguridad = CrearCodigoSeguridad(8)
        CrearClaveNumerica()
        VariablesClases.Fact.ConsecutivoHacienda = NumeroConsecutivo
        VariablesClases.Fact.ClaveHacienda = Clave
        xmlArchivo = NumeroConsecutivo


    End Sub
    ''' <summary>
    ''' Builds the 20-character consecutive number from Emp.CasaMatriz, the terminal, the document
    ''' type and the internal number, each checked against its maximum length and then left-padded
    ''' with zeros. It appends to the current NumeroConsecutivo, which the caller must clear first.
    ''' </summary>
    Public Sub CrearNumeroConsecutivo()

        ' SituacionComprobante is set here and read by CrearClaveNumerica, which requires it to be
        ' one character.
        SituacionComprobante = "3"
        TerminalPos = Emp.Terminal
        Dim TipoDocumento As String = Fact.TipoDoc
        ' The number comes from the global ConsecutivoInterno, the same value used to load the
        ' document.
        NumeroFactura = ConsecutivoInterno
        Try

            ' Each part is checked before padding; a longer value throws and the number is not
            ' built. PadLeft does not cut a longer string, so without these checks the result
            ' could exceed 20 characters.
            If Emp.CasaMatriz.Trim.Length > 3 Then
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

            ' The padded CasaMatriz is written back to Emp, so later calls see the padded value.
            Emp.CasaMatriz = Emp.CasaMatriz.Trim.PadLeft(3, "0"c)
            TerminalPos = TerminalPos.Trim.PadLeft(5, "0"c)
            TipoDocumento = TipoDocumento.Trim.PadLeft(2, "0"c)
            NumeroFactura = NumeroFactura.Trim.PadLeft(10, "0"c)
            ' Example: CasaMatriz "1", terminal "1", TipoDoc "1" and internal number "25" become
            ' "001" + "00001" + "01" + "0000000025", a 3 + 5 + 2 + 10 = 20 character consecutive.
            NumeroConsecutivo = NumeroConsecutivo & Emp.CasaMatriz & TerminalPos & TipoDocumento & NumeroFactura

            ' After the checks and padding each part has exactly its maximum length, so a total
            ' under 20 means NumeroConsecutivo did not start empty.
            If NumeroConsecutivo.Trim.Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns a string of random decimal digits of the requested length.
    ''' </summary>
    Private Function CrearCodigoSeguridad(longitud As Integer) As String
        Dim letras_permitidas As String = "1234567890"
        Dim builder As New StringBuilder
        ' A new Random is created on each call and seeded from the system clock.
        Dim random As New Random
        ' Decrement returns the new value, so with longitud 8 the loop sees 7 down to 0 and
        ' appends 8 digits before -1 ends it.
        While (System.Threading.Interlocked.Decrement(longitud) >= 0)
            builder.Append(letras_permitidas(random.[Next](letras_permitidas.Length)))
        End While
        Return builder.ToString
    End Function
    ''' <summary>
    ''' Builds the 50-character key in Clave from the country code, the current date, the emitter
    ''' id, the consecutive number, the situation digit and the security code. It throws when a part
    ''' has the wrong length, and the exception passes to the caller unchanged.
    ''' </summary>
    Public Sub CrearClaveNumerica()
        Fact.NumeroCedula = Emp.Cedula
        Try
            ' The key's date is the moment the key is made, not the document's Fecha.
            Dim fecha As DateTime = DateTime.Now
            Fact.Dia = CStr(fecha.Day)
            Fact.Mes = CStr(fecha.Month)
            Fact.Anno = CStr(fecha.Year)
            ' A four-digit year keeps its last two digits, which fits the two-character field.
            If Fact.Anno.Trim.Length = 4 Then
                Fact.Anno = Fact.Anno.Substring(2, 2)
            End If
            ' The country code must be exactly three characters, since it is not padded below.
            If Emp.CodigoPais.Trim.Length <> 3 Then
                Throw New Exception("Código país debe tener 3 caracteres")

            End If

            If Fact.Dia.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")

            End If

            If Fact.Mes.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")

            End If

            If Fact.Anno.Trim.Length > 2 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")

            End If

            If Fact.NumeroCedula.Trim.Length > 12 Then
                Throw New Exception("Número Identifiaccion de superar los 12 caracteres")

            End If

            ' The consecutive number must already be exactly 20 characters, so
            ' CrearNumeroConsecutivo has to run first.
            If NumeroConsecutivo.Trim.Length <> 20 Then
                Throw New Exception("Número Consecutivo debe tener 20 caracteres")

            End If

            If SituacionComprobante.Trim.Length > 1 Then
                Throw New Exception("Situacion Comprobante debe tener un caracter")

            End If

            If CodigoSeguridad.Trim.Length > 8 Then
                Throw New Exception("Codigo seguridad no debe de superar los 8 caracteres")

            End If

            ' Day and month are padded to two digits (5 becomes "05") and the id to twelve, giving
            ' fixed-width fields.
            Fact.Dia = Fact.Dia.PadLeft(2, "0"c)
            Fact.Mes = Fact.Mes.PadLeft(2, "0"c)
            Fact.Anno = Fact.Anno.PadLeft(2, "0"c)
            Fact.NumeroCedula = Fact.NumeroCedula.PadLeft(12, "0"c)
            ' Lengths 3 + 2 + 2 + 2 + 12 + 20 + 1 + 8 add up to 50; a shorter situation digit or
            ' security code makes the check below throw.
            Clave = Emp.CodigoPais & Fact.Dia & Fact.Mes & Fact.Anno &
                    Fact.NumeroCedula & NumeroConsecutivo & SituacionComprobante & CodigoSeguridad

            If Clave.Length <> 50 Then
                Throw New Exception("Clave inválida, debe de tener 50 caracteres")

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Maps the customer's identification text to the two-digit type code written in Receptor. Text
    ''' that matches no case leaves TipoCedula unchanged.
    ''' </summary>
    Private Sub AsignarTipoCedula()

        Select Case Fact.TipoIdentReceptor
            Case "Cédula Física"
                Fact.TipoCedula = "01"
            Case "Cédula Jurídica"
                Fact.TipoCedula = "02"
            Case "DIMEX"
                Fact.TipoCedula = "03"
            Case "NITE"
                Fact.TipoCedula = "04"
            Case "Extranjero No Domiciliado"
                Fact.TipoCedula = "05"
            Case "No Contribuyente"
                Fact.TipoCedula = "06"
        End Select
    End Sub
    ''' <summary>
    ''' Maps the stored payment name to the TipoMedioPago code; the match is exact, so different
    ''' case or spacing leaves MedioPago unchanged.
    ''' </summary>
    Private Sub AsignarMedioPago()

        Select Case Fact.TipoVenta

            Case "Efectivo"
                Fact.MedioPago = "01"
            Case "Tarjeta"
                Fact.MedioPago = "02"
            Case "Cheque"
                Fact.MedioPago = "03"
            ' The case text contains an en dash and matches only when the stored value has the
            ' same character.
            Case "Transferencia – depósito bancario"
                Fact.MedioPago = "04"
            Case "Recaudado por terceros"
                Fact.MedioPago = "05"
            Case "SINPE MOVIL"
                Fact.MedioPago = "06"
            Case "Plataforma Digital"
                Fact.MedioPago = "07"
        End Select
    End Sub
    ''' <summary>
    ''' Maps the condition text to the CondicionVenta code and copies the stored term into
    ''' PlazoCredito; unmatched text leaves CondicionVenta unchanged.
    ''' </summary>
    Private Sub AsignarCondicionVenta()

        Select Case Fact.Condicion
            Case "Contado"
                Fact.CondicionVenta = "01"
            Case "Crédito"
                Fact.CondicionVenta = "02"
        End Select
        Fact.PlazoCredito = Fact.Plazo

    End Sub
    ''' <summary>
    ''' Turns the internal document type into the two-digit code and the root element name. The
    ''' writers use the name to pick optional nodes and AsignarCDN uses it to pick the namespace, so
    ''' this must run before both.
    ''' </summary>
    Private Sub AsignarTipoDocumento()
        Select Case Fact.TipoDoc

            Case "1"
                Fact.TipoDocumento = "01"
                Fact.NombreDocumento = "FacturaElectronica"
            Case "2"
                Fact.TipoDocumento = "02"
                Fact.NombreDocumento = "NotaDebitoElectronica"
            Case "3"
                Fact.TipoDocumento = "03"
                Fact.NombreDocumento = "NotaCreditoElectronica"
            Case "4"
                Fact.TipoDocumento = "04"
                Fact.NombreDocumento = "TiqueteElectronico"

        End Select
    End Sub
    ''' <summary>
    ''' Sets TipoCambio: 1 for CRC, the stored rate for USD, and no change for any other currency
    ''' code.
    ''' </summary>
    Private Sub AsignarTipoCambio()

        If Fact.CodigoMoneda = "CRC" Then
            Fact.TipoCambio = 1
        ElseIf Fact.CodigoMoneda = "USD" Then

            ' The rate row is looked up by currency name, here "USD".
            Dim sql As String = "SELECT * FROM CodigoMoneda WHERE Nombre = @Nombre"

            Try
                ConexionBD.Conectar()
                Using cmd As New MySqlCommand(sql, ConexionBD.oConexion)
                    cmd.Parameters.AddWithValue("@Nombre", Fact.CodigoMoneda)
                    Using oLeer As MySqlDataReader = cmd.ExecuteReader()
                        ' When no row exists, PrecioDolar keeps its earlier value and the
                        ' conversion below uses it.
                        If oLeer.HasRows Then
                            oLeer.Read()
                            Fact.PrecioDolar = oLeer("TipoCambio").ToString()
                        Else

                            Form1.lblMsgError.Text = "No se encontraron registros para la moneda especificada."
                        End If
                    End Using
                End Using
                ' A value that cannot be read as a number makes CDbl throw; the Catch shows the
                ' message and TipoCambio keeps its earlier value.
                Fact.TipoCambio = CDbl(Fact.PrecioDolar)
            Catch ex As Exception
                Form1.lblMsgError.Text = "Error al obtener el tipo de cambio: " & ex.Message
            Finally

                ConexionBD.Desconectar()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Chooses the root element's default namespace from NombreDocumento, so AsignarTipoDocumento
    ''' must run first.
    ''' </summary>
    Private Sub AsignarCDN()

        ' Cleared first so that a name matching no case yields an empty namespace rather than the
        ' one from an earlier document.
        cdn_comprobante = String.Empty

        Select Case Fact.NombreDocumento
            Case "FacturaElectronica"

                cdn_comprobante = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/facturaElectronica"
            Case "NotaDebitoElectronica"

                cdn_comprobante = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/notaDebitoElectronica"
            Case "NotaCreditoElectronica"

                cdn_comprobante = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/notaCreditoElectronica"
            Case "TiqueteElectronico"

                cdn_comprobante = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.4/tiqueteElectronico"
        End Select
    End Sub
End Module
