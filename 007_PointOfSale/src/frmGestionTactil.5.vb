' Reloads a stored sales record into this touch screen form, exports it as JSON, renders a QR code
' and prints a ticket. ConsultaFacturaClave picks one of four header tables (factura, notadebito,
' notacredito, tiquete) from lblCodigoReferencia. It fills the shared VariablesClases.Factura and
' VariablesClases.Cliente objects and appends the detail lines to dgvDatos. CrearJson then reads
' those same shared objects and the grid cells by position, so the grid's column order is a
' contract between the two methods. GerarQRCode and PrintTiquete stand alone: one works from
' Variables.Clave and the other from the terminal's configured printer name.
Imports PointOfSale.ConexionDB
Imports MySql.Data.MySqlClient
Imports PointOfSale.FacturacionElectronica
Imports pos_mh_sdk.ResponseMH
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports System.IO
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Drawing.Drawing2D
Imports MessagingToolkit.QRCode.Codec
Imports TimbreFE

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    Public Sub ConsultaFacturaClave()

        ' The flag is set on entry, before any query runs, so it stays True even when loading
        ' fails.
        Variables.Reenviado = True

        Dim Consulta As String = ""

        ' A new clsFactura replaces the shared one so fields from a previously loaded record
        ' cannot leak in; if no row matches, it keeps its default values.
        VariablesClases.Factura = New clsFactura
        Conectar()
        Try
            ' Only the codes "01" to "04" assign a query; any other value leaves Consulta empty,
            ' and the resulting command error is reported by the Catch block.
            Select Case lblCodigoReferencia.Text
                Case "01"
                    Consulta = "SELECT * FROM factura WHERE factura.Id = @PasaCodigo"
                Case "02"
                    Consulta = "SELECT * FROM notadebito WHERE notadebito.Id = @PasaCodigo"
                Case "03"
                    Consulta = "SELECT * FROM notacredito WHERE notacredito.Id = @PasaCodigo"
                Case "04"
                    Consulta = "SELECT * FROM tiquete WHERE tiquete.Id = @PasaCodigo"
            End Select
            'Recuperar Clientes y Clave según el ID de la factura.
            Using CmdFactura As New MySql.Data.MySqlClient.MySqlCommand(Consulta, Conexion)
                ' Variables.PasaCodigo supplies the Id of the header row, passed as a parameter
                ' rather than concatenated into the SQL.
                CmdFactura.Parameters.AddWithValue("@PasaCodigo", Variables.PasaCodigo)
                Using ReaderFactura As MySql.Data.MySqlClient.MySqlDataReader = CmdFactura.ExecuteReader
                    ' Only the first returned row is read. A NULL in any numeric column makes CInt
                    ' or CDbl raise a conversion error, which ends the whole load at the Catch
                    ' block.
                    If ReaderFactura.Read Then
                        VariablesClases.Factura.Id = CInt(ReaderFactura("Id").ToString())
                        VariablesClases.Factura.IdCliente = CInt(ReaderFactura("IdCliente").ToString())
                        VariablesClases.Factura.MedioPago = ReaderFactura("MedioPago").ToString
                        VariablesClases.Factura.Fecha = ReaderFactura("Fecha").ToString
                        VariablesClases.Factura.Hora = ReaderFactura("Hora").ToString
                        VariablesClases.Factura.Condicion = ReaderFactura("Condicion").ToString
                        VariablesClases.Factura.Estado = ReaderFactura("Estado").ToString
                        VariablesClases.Factura.IdCaja = CInt(ReaderFactura("IdCaja").ToString())
                        VariablesClases.Factura.IdCajero = CInt(ReaderFactura("IdCajero").ToString())
                        VariablesClases.Factura.SubTotal = CDbl(ReaderFactura("SubTotal"))
                        VariablesClases.Factura.TotalDescuento = CDbl(ReaderFactura("DescTotal"))
                        VariablesClases.Factura.TotalExento = CDbl(ReaderFactura("Exento"))
                        VariablesClases.Factura.TotalGravado = CDbl(ReaderFactura("Gravado"))
                        VariablesClases.Factura.TotalImpuesto = CDbl(ReaderFactura("ImpVenta"))
                        VariablesClases.Factura.TotalFactura = CDbl(ReaderFactura("Total"))
                        VariablesClases.Factura.CodigoReferencia = ReaderFactura("CodigoReferencia").ToString
                        VariablesClases.Factura.ClaveReferencia = ReaderFactura("ClaveReferencia").ToString
                        VariablesClases.Factura.CodigoMoneda = ReaderFactura("CodigoMoneda").ToString
                        VariablesClases.Factura.CodigoPago = ReaderFactura("CodigoPago").ToString
                        VariablesClases.Factura.Plazo = ReaderFactura("Plazo").ToString
                        VariablesClases.Factura.ImpuestoServicio = CDbl(ReaderFactura("ImpServ").ToString())
                        VariablesClases.Factura.ActividadEmisor = ReaderFactura("ActividadEmisor").ToString()
                        VariablesClases.Factura.ActividadReceptor = ReaderFactura("ActividadReceptor").ToString()
                    End If
                End Using
            End Using

            ' The customer is looked up by the IdCliente just read, so when no header row was
            ' found the lookup uses the default value of a new clsFactura.
            Consulta = "SELECT * FROM clientes WHERE clientes.Id = @IdCliente"
            VariablesClases.Cliente = New clsCliente
            Using CmdCliente As New MySql.Data.MySqlClient.MySqlCommand(Consulta, Conexion)
                CmdCliente.Parameters.AddWithValue("@IdCliente", VariablesClases.Factura.IdCliente)
                Using ReaderCliente As MySql.Data.MySqlClient.MySqlDataReader = CmdCliente.ExecuteReader
                    If ReaderCliente.Read Then

                        VariablesClases.Cliente.Id = CInt(ReaderCliente("Id").ToString())
                        VariablesClases.Cliente.NombreComercial = ReaderCliente("NombreComercial").ToString
                        VariablesClases.Cliente.Representante = ReaderCliente("Representante").ToString
                        VariablesClases.Cliente.Cedula = ReaderCliente("Cedula").ToString
                        VariablesClases.Cliente.TipoCedula = ReaderCliente("TipoCedula").ToString
                        VariablesClases.Cliente.Telefono = ReaderCliente("Telefono").ToString
                        VariablesClases.Cliente.CorreoElectronico = ReaderCliente("CorreoElectronico").ToString
                        VariablesClases.Cliente.MedioPago = ReaderCliente("MedioPago").ToString
                        VariablesClases.Cliente.Condicion = ReaderCliente("Condicion").ToString
                        VariablesClases.Cliente.Precio = ReaderCliente("Precio").ToString
                        VariablesClases.Cliente.Plazo = ReaderCliente("Plazo").ToString
                        VariablesClases.Cliente.CreditoMaximo = CDbl(ReaderCliente("CreditoMaximo"))
                        VariablesClases.Cliente.Direccion = ReaderCliente("Direccion").ToString
                    End If
                End Using
            End Using

            ' If no customer row matched, these controls receive the defaults of the new
            ' clsCliente.
            txtNombreCliente.Text = VariablesClases.Cliente.NombreComercial
            ' An Integer is assigned to Text here through Visual Basic's implicit conversion.
            lblCodigoCliente.Text = VariablesClases.Cliente.Id

            lblActividadEmisor.Text = VariablesClases.Factura.ActividadEmisor
            lblActividadReceptor.Text = VariablesClases.Factura.ActividadReceptor

            ' The same reference code selects the matching detail table. The INNER JOIN on
            ' productos.Codigo means a line whose product no longer exists in productos is left
            ' out.
            Select Case lblCodigoReferencia.Text

                Case "01" 'Recupero el Detalle de las Facturas
                    Consulta = "SELECT facturadetalle.IdFactura, facturadetalle.IdProducto, productos.Detalle, facturadetalle.Cantidad, facturadetalle.Precio, facturadetalle.Impuesto, facturadetalle.Descuento, facturadetalle.MontoDescuento, facturadetalle.TotalLinea FROM productos INNER JOIN facturadetalle ON productos.Codigo = facturadetalle.IdProducto WHERE facturadetalle.IdFactura = @FacturaId"

                Case "02" 'Recupero el Detalle de las Notas de Debito
                    Consulta = "SELECT notadebitodetalle.IdNotaDebito, notadebitodetalle.IdProducto, productos.Detalle, notadebitodetalle.Cantidad, notadebitodetalle.Precio, notadebitodetalle.Impuesto, notadebitodetalle.Descuento, notadebitodetalle.MontoDescuento, notadebitodetalle.TotalLinea FROM productos INNER JOIN notadebitodetalle ON productos.Codigo = notadebitodetalle.IdProducto WHERE notadebitodetalle.IdNotaDebito = @FacturaId"


                Case "03" 'Recupero el Detalle de las Notas de Crédito
                    Consulta = "SELECT notacreditodetalle.IdNotaCredito, notacreditodetalle.IdProducto, productos.Detalle, notacreditodetalle.Cantidad, notacreditodetalle.Precio, notacreditodetalle.Impuesto, notacreditodetalle.Descuento, notacreditodetalle.MontoDescuento, notacreditodetalle.TotalLinea FROM productos INNER JOIN notacreditodetalle ON productos.Codigo = notacreditodetalle.IdProducto WHERE notacreditodetalle.IdNotaCredito = @FacturaId"

                Case "04" 'Recupero el Detalle de los Tiquetes
                    Consulta = "SELECT tiquetedetalle.IdTiquete, tiquetedetalle.IdProducto, productos.Detalle, tiquetedetalle.Cantidad, tiquetedetalle.Precio, tiquetedetalle.Impuesto, tiquetedetalle.Descuento, tiquetedetalle.MontoDescuento, tiquetedetalle.TotalLinea FROM productos INNER JOIN tiquetedetalle ON productos.Codigo = tiquetedetalle.IdProducto WHERE tiquetedetalle.IdTiquete = @FacturaId"

            End Select

            Using CmdDetalle As New MySql.Data.MySqlClient.MySqlCommand(Consulta, Conexion)
                ' The header Id read above is used rather than PasaCodigo; both are equal whenever
                ' the header row was found.
                CmdDetalle.Parameters.AddWithValue("@FacturaId", VariablesClases.Factura.Id)

                Using AdapDetalle As New MySqlDataAdapter(CmdDetalle)
                    Dim TablaDetalle As New DataTable
                    AdapDetalle.Fill(TablaDetalle)

                    ' Values are added as strings in the order product, detail, quantity, price,
                    ' discount, tax, discount amount, line total. CrearJson reads cells 0 to 7 in
                    ' exactly this order. The grid is not cleared here, so rows already present
                    ' stay in front of the loaded ones.
                    For Each RowDet As DataRow In TablaDetalle.Rows
                        dgvDatos.Rows.Add(RowDet("IdProducto").ToString(), RowDet("Detalle").ToString(), RowDet("Cantidad").ToString(), RowDet("Precio").ToString(), RowDet("Descuento").ToString(), RowDet("Impuesto").ToString(), RowDet("MontoDescuento").ToString(), RowDet("TotalLinea").ToString())
                    Next
                End Using
            End Using

            ' Totals are recomputed from the grid lines rather than taken from the stored header
            ' amounts.
            SumarTotales() 'Sumar los totales
            FormatoGrilla() 'Formatear la grilla DGVDatos
        Catch ex As Exception
            ' Any failure in the three queries or in the column conversions is shown here with the
            ' exception's message.
            MsgBox("No se puede abrir la conexión: " & ex.Message)
        Finally
            ' Runs in Finally so the connection is released on both the success and the error
            ' paths.
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Json.Documento from the shared Factura and Cliente objects, the total values and
    ''' every grid line. It serializes the document with Newtonsoft.Json and appends it as one line
    ''' to a file under the application's Json folder.
    ''' </summary>
    Public Sub CrearJson()

        Dim FilePath As String = ""
        Dim Fecha As String = ""
        Dim strJson As String

        Try

            Dim Documento As New Json.Documento

            ' The document Id comes from Factura.Consecutivo, not from the database Id that
            ' ConsultaFacturaClave loads.
            Documento.Id = VariablesClases.Factura.Consecutivo
            Documento.IdCliente = VariablesClases.Factura.IdCliente
            Documento.NombreCliente = VariablesClases.Cliente.NombreComercial
            Documento.Email = VariablesClases.Cliente.CorreoElectronico
            Documento.MedioPago = VariablesClases.Factura.MedioPago
            Documento.Fecha = VariablesClases.Factura.Fecha
            Documento.Hora = VariablesClases.Factura.Hora
            Documento.Condicion = VariablesClases.Factura.Condicion
            Documento.Estado = VariablesClases.Factura.Estado
            Documento.IdCaja = VariablesClases.Factura.IdCaja
            Documento.IdCajero = VariablesClases.Factura.IdCajero
            Documento.SubTotal = txtSubTotal
            Documento.DescTotal = txtDescuento
            Documento.Exento = txtExento
            Documento.Gravado = txtGravado
            Documento.ImpVenta = txtImpuesto
            Documento.Total = txtTotal
            Documento.CodigoReferencia = VariablesClases.Factura.CodigoReferencia
            Documento.ClaveReferencia = VariablesClases.Factura.ClaveReferencia
            Documento.CodigoMoneda = VariablesClases.Factura.CodigoMoneda
            Documento.CodigoPago = VariablesClases.Factura.CodigoPago
            Documento.Plazo = VariablesClases.Factura.Plazo
            ' Taken from the ImpuestoServicio read from the row.
            Documento.ImpServ = VariablesClases.Factura.ImpuestoServicio
            ' Detail lines are keyed by their 1-based position in the grid, so the first row is
            ' key 1, the second key 2, and so on.
            Documento.DetalleServicio = New Dictionary(Of Integer, Json.FacturaDetalle)

            Dim i As New Integer
            i = 1

            For Each dgRow As DataGridViewRow In dgvDatos.Rows
                Dim FacturaDetalle As New Json.FacturaDetalle

                FacturaDetalle.IdProducto = dgRow.Cells(0).Value.ToString()
                FacturaDetalle.Detalle = dgRow.Cells(1).Value.ToString()
                FacturaDetalle.Cantidad = Convert.ToDouble(dgRow.Cells(2).Value)
                FacturaDetalle.Precio = Convert.ToDouble(dgRow.Cells(3).Value)
                FacturaDetalle.Descuento = Convert.ToDouble(dgRow.Cells(4).Value())
                FacturaDetalle.Impuesto = Convert.ToDouble(dgRow.Cells(5).Value())
                FacturaDetalle.MontoDescuento = Convert.ToDouble(dgRow.Cells(6).Value())
                FacturaDetalle.TotalLinea = Convert.ToDouble(dgRow.Cells(7).Value())
                Documento.DetalleServicio.Add(i, FacturaDetalle)
                i += 1
            Next

            Documento.Electronica = New Json.Electronica
            Documento.Electronica.IdInterno = ""
            Documento.Electronica.TipoDoc = VariablesClases.Factura.TipoDocumento


            ' CDate must be able to parse the stored Fecha. The time is formatted with hyphens
            ' instead of colons because the value becomes part of a file name, where Windows does
            ' not allow colons.
            Fecha = Format(CDate(VariablesClases.Factura.Fecha), "yyyy-MM-dd HH-mm-ss")
            strJson = JsonConvert.SerializeObject(Documento)

            ' The file name joins the selected document type, the formatted date and the total.
            ' The Json folder must already exist under the startup path, otherwise the
            ' StreamWriter constructor throws and the Catch block reports it.
            FilePath = Application.StartupPath & "\Json\" & cmbDocumento.Text & " " & Fecha & " Total " & txtTotal & ".json"

            ' The writer opens in append mode, so writing the same document twice with the same
            ' name adds a second JSON line to the existing file instead of replacing it.
            Dim r As StreamWriter = New StreamWriter(FilePath, True)
            r.WriteLine(strJson)
            r.Close()

        Catch exA As Exception
            ' Every failure in this method, including conversion of grid cells and the date, ends
            ' here with the same generic message; the exception text is not shown.
            MsgBox("Error al escribir el Archivo..!", MsgBoxStyle.Critical, "Error")
        End Try


    End Sub

    ''' <summary>
    ''' Encodes Variables.Clave as a QR bitmap and shows it in two picture boxes; empty or
    ''' whitespace-only text is rejected with a notice before encoding.
    ''' </summary>
    Private Sub GerarQRCode()
        If String.IsNullOrWhiteSpace(Variables.Clave) Then
            MessageBox.Show("Introduzca un texto para generar el código QR", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Try
            Dim encoder As New QRCodeEncoder()
            Dim qrCode As Bitmap = encoder.Encode(Variables.Clave)
            picQRCode.Image = qrCode
            ' Clone gives picImagem its own copy of the bitmap, so the two picture boxes do not
            ' share one image object.
            picImagem.Image = qrCode.Clone()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub PrintTiquete()

        ' An empty or missing printer name in the terminal settings stops printing before the
        ' print document is touched.
        If String.IsNullOrEmpty(VariablesClases.Terminal.ImpPtoVenta) Then
            MessageBox.Show("No se ha configurado la impresora de tiquetes.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The printer is taken from the terminal configuration on every call, so a changed setting
        ' applies to the next ticket.
        prinTicket.PrinterSettings.PrinterName = VariablesClases.Terminal.ImpPtoVenta

        Try
            ' An invalid or unavailable printer name makes Print raise an exception, which is
            ' caught and shown with its message.
            prinTicket.Print()

        Catch ex As Exception
            MessageBox.Show("Error al imprimir el tiquete: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

End Class
