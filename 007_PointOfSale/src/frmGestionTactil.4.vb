' Persists a finished sale from the dgvDatos grid and the shared VariablesClases.Factura object.
' It writes the detail lines, a pending electronic-invoice record, an optional zero-balance
' payment record, stock changes and kardex entries. It also builds the 20-character consecutive
' number and the 50-character key in the shared Variables module, and reloads a rejected invoice
' by its key for resending. Every database step opens and closes the shared Conexion through
' Conectar and Desconectar. The electronic-invoice insert reads Variables.NumeroConsecutivo and
' Variables.Clave, so CrearClaveNumeroCosecutivo must run before it.
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    Private Sub GuardarDetallesFactura()
        For Each fila As DataGridViewRow In dgvDatos.Rows
            VariablesClases.Factura.IdProducto = fila.Cells(0).Value.ToString()
            VariablesClases.Factura.Detalle = fila.Cells(1).Value.ToString()
            VariablesClases.Factura.Cantidad = Convert.ToDouble(fila.Cells(2).Value)
            VariablesClases.Factura.Precio = Convert.ToDouble(fila.Cells(3).Value)
            VariablesClases.Factura.Descuento = Convert.ToDouble(fila.Cells(4).Value)
            VariablesClases.Factura.Impuesto = Convert.ToDouble(fila.Cells(5).Value)
            VariablesClases.Factura.MontoDescuento = Convert.ToDouble(fila.Cells(6).Value)
            VariablesClases.Factura.TotalLinea = Convert.ToDouble(fila.Cells(7).Value)

            ' A connection is opened and closed for each row, and Finally closes it even when the
            ' insert throws. The exception is not caught here and goes to the caller, so rows
            ' inserted before the failure stay saved.
            Conectar()
            Try

                Dim CadVentas As String = "INSERT INTO " & Variables.TablaDetalle & " (" & Variables.IdDetalle & ", IdProducto, Cantidad, Precio, Impuesto, Descuento, MontoDescuento, TotalLinea) VALUES (@Consecutivo, @IdProducto, @Cantidad, @Precio, @Impuesto, @Descuento, @MontoDescuento, @TotalLinea)"
                Using cmdGuardarDetalle As New MySqlCommand(CadVentas, Conexion)
                    cmdGuardarDetalle.Parameters.AddWithValue("@Consecutivo", VariablesClases.Factura.Consecutivo)
                    cmdGuardarDetalle.Parameters.AddWithValue("@IdProducto", VariablesClases.Factura.IdProducto)
                    cmdGuardarDetalle.Parameters.AddWithValue("@Cantidad", VariablesClases.Factura.Cantidad)
                    cmdGuardarDetalle.Parameters.AddWithValue("@Precio", VariablesClases.Factura.Precio)
                    cmdGuardarDetalle.Parameters.AddWithValue("@Impuesto", VariablesClases.Factura.Impuesto)
                    cmdGuardarDetalle.Parameters.AddWithValue("@Descuento", VariablesClases.Factura.Descuento)
                    cmdGuardarDetalle.Parameters.AddWithValue("@MontoDescuento", VariablesClases.Factura.MontoDescuento)
                    cmdGuardarDetalle.Parameters.AddWithValue("@TotalLinea", VariablesClases.Factura.TotalLinea)
                    cmdGuardarDetalle.ExecuteNonQuery()
                End Using
            Finally
                Desconectar()
            End Try
        Next
    End Sub


    ''' <summary>
    ''' Registers the document for later submission with the status fields set to "Pendiente" and an
    ''' empty response. The three timestamps are taken at the same moment in MySQL's datetime text
    ''' form.
    ''' </summary>
    Private Sub GuardarFacturaElectronica()
        Dim FechaHaciendaEnvio As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim FechaRegistro As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim FechaRespuesta As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

        Dim EnvioCorreo As String = "0"
        Dim EstadoEnvio As String = "Pendiente"
        Dim EnviadoHacienda As String = "Pendiente"
        Dim RespuestaHacienda As String = ""

        ' Client code "1" never gets mail. Any other client gets "1" only when a non-empty email
        ' address is loaded in VariablesClases.Cliente.
        If lblCodigoCliente.Text.Trim() <> "1" Then
            EnvioCorreo = If(VariablesClases.Cliente.CorreoElectronico.Length = 0, "0", "1")
        End If

        Conectar()
        Dim CadInsertFactElect As String = "INSERT INTO FacturaElectronica (ConsecutivoInterno, TipoDocumento, IdCliente, ConsecutivoHacienda, FechaRegistro, EnviadoHacienda, EstadoEnvio, FechaEnvio, ClaveHacienda, RespuestaHacienda, FechaRespuesta, EnvioCorreo) VALUES (@ConsecutivoInterno, @TipoDocumento, @IdCliente, @ConsecutivoHacienda, @FechaRegistro, @EnviadoHacienda, @EstadoEnvio, @FechaEnvio, @ClaveHacienda, @RespuestaHacienda, @FechaRespuesta, @EnvioCorreo)"

        Using cmd As New MySqlCommand(CadInsertFactElect, Conexion)
            cmd.Parameters.AddWithValue("@ConsecutivoInterno", VariablesClases.Factura.Consecutivo)
            cmd.Parameters.AddWithValue("@TipoDocumento", VariablesClases.Factura.TipoDocumento)
            cmd.Parameters.AddWithValue("@IdCliente", VariablesClases.Factura.IdCliente)
            ' Both the consecutive number and the key come from the Variables module, filled in
            ' earlier by CrearNumeroConsecutivo and CrearClaveNumerica.
            cmd.Parameters.AddWithValue("@ConsecutivoHacienda", Variables.NumeroConsecutivo.Trim())
            cmd.Parameters.AddWithValue("@FechaRegistro", FechaRegistro)
            cmd.Parameters.AddWithValue("@EnviadoHacienda", EnviadoHacienda)
            cmd.Parameters.AddWithValue("@EstadoEnvio", EstadoEnvio)
            cmd.Parameters.AddWithValue("@FechaEnvio", FechaHaciendaEnvio)
            cmd.Parameters.AddWithValue("@ClaveHacienda", Variables.Clave.Trim())
            cmd.Parameters.AddWithValue("@RespuestaHacienda", RespuestaHacienda)
            cmd.Parameters.AddWithValue("@FechaRespuesta", FechaRespuesta)
            cmd.Parameters.AddWithValue("@EnvioCorreo", EnvioCorreo)
            cmd.ExecuteNonQuery()
        End Using
        Desconectar()
    End Sub


    ''' <summary>
    ''' Records an initial payment entry with zero paid and zero balance, only for documents stored
    ''' in the "Factura" table whose state is "Pendiente". The new object also replaces
    ''' VariablesClases.Abono for any later use.
    ''' </summary>
    Private Sub GuardarAbonoFactura()
        If Variables.TablaFactura = "Factura" AndAlso
           VariablesClases.Factura.Estado = "Pendiente" Then
            Try
                VariablesClases.Abono = New clsAbonoFactura() With {
                .IdFactura = CInt(VariablesClases.Factura.Consecutivo),
               .Fecha = VariablesClases.Factura.Fecha,
                        .TipoDocumento = VariablesClases.Factura.TipoDocumento,
                        .IdCliente = VariablesClases.Factura.IdCliente,
                        .IdCaja = VariablesClases.Factura.IdCaja,
                        .IdCajero = VariablesClases.Factura.IdCajero,
                        .Abono = 0.00,
                        .Saldo = 0.00,
                        .MedioPago = VariablesClases.Factura.MedioPago
                    }
                Conectar()
                Dim SqlAbono = "INSERT INTO AbonoVenta (IdFactura, Fecha, TipoDocumento, IdCliente, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdFactura, @Fecha, @TipoDocumento, @IdCliente, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)"
                Dim CmdDocPOS As New MySqlCommand(SqlAbono, Conexion)
                CmdDocPOS.Parameters.AddWithValue("@IdFactura", VariablesClases.Abono.IdFactura)
                CmdDocPOS.Parameters.AddWithValue("@Fecha", VariablesClases.Abono.Fecha)
                CmdDocPOS.Parameters.AddWithValue("@TipoDocumento", VariablesClases.Abono.TipoDocumento)
                CmdDocPOS.Parameters.AddWithValue("@IdCliente", VariablesClases.Abono.IdCliente)
                CmdDocPOS.Parameters.AddWithValue("@IdCaja", VariablesClases.Abono.IdCaja)
                CmdDocPOS.Parameters.AddWithValue("@IdCajero", VariablesClases.Abono.IdCajero)
                CmdDocPOS.Parameters.AddWithValue("@Abono", VariablesClases.Abono.Abono)
                CmdDocPOS.Parameters.AddWithValue("@Saldo", VariablesClases.Abono.Saldo)
                CmdDocPOS.Parameters.AddWithValue("@MedioPago", VariablesClases.Abono.MedioPago)
                CmdDocPOS.ExecuteNonQuery()
                Desconectar()
            Catch ex As MySqlException
                ' A database error is reported and swallowed, so the sale's other saving steps
                ' still run.
                Desconectar()
                MsgBox("Error al guardar el abono de la factura: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Adjusts stock for every grid row, but only while Variables.RespuestaH is empty. All rows
    ''' share one open connection.
    ''' </summary>
    Private Sub ActualizarExistenciaProductos()
        If Variables.RespuestaH = "" Then
            Try
                Conectar()
                For Each fila As DataGridViewRow In dgvDatos.Rows
                    Dim idProducto As String = fila.Cells(0).Value.ToString()
                    Dim cantidadVendida As Double = Convert.ToDouble(fila.Cells(2).Value)
                    ' The operator comes from Factura.Signo and is concatenated into the SQL,
                    ' because a parameter can only carry a value, not an operator. With Signo "-",
                    ' stock 10 and quantity 3 give 7; with "+" the same row gives 13.
                    Dim Sql = "UPDATE Productos SET Existencia = Existencia " & VariablesClases.Factura.Signo & " @CantidadVendida WHERE Codigo = @Codigo"
                    Using CmdPrdExist As New MySqlCommand(Sql, Conexion)
                        CmdPrdExist.Parameters.AddWithValue("@CantidadVendida", cantidadVendida)
                        CmdPrdExist.Parameters.AddWithValue("@Codigo", idProducto)
                        CmdPrdExist.ExecuteNonQuery()
                    End Using
                Next
                Desconectar()
            Catch ex As MySqlException
                Desconectar()
                MsgBox("Error al actualizar la existencia de los productos: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Writes one kardex line per grid row, gated by the same empty Variables.RespuestaH check as
    ''' the stock update. Kardex.TipoDoc and Kardex.IdTransaccion must be set by the caller
    ''' beforehand.
    ''' </summary>
    Private Sub GuardarKardex()
        If Variables.RespuestaH = "" Then
            VariablesClases.Kardex.IdFactura = CInt(VariablesClases.Factura.Consecutivo)
            VariablesClases.Kardex.Fecha = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")

            ' The note text depends on the document type. An unknown type gets a note, but the
            ' check below then skips it, so nothing is written for it.
            Select Case VariablesClases.Kardex.TipoDoc
                Case "Factura"
                    VariablesClases.Kardex.Nota = "Venta por factura"
                Case "Tiquete"
                    VariablesClases.Kardex.Nota = "Venta por tiquete"
                Case "Nota-Credito"
                    VariablesClases.Kardex.Nota = "Nota de credito"
                Case Else
                    VariablesClases.Kardex.Nota = "Documento desconocido"
            End Select

            If VariablesClases.Kardex.TipoDoc = "Factura" Or
               VariablesClases.Kardex.TipoDoc = "Tiquete" Or
               VariablesClases.Kardex.TipoDoc = "Nota-Credito" Then
                Try
                    Conectar()
                    For Each fila As DataGridViewRow In dgvDatos.Rows
                        VariablesClases.Kardex.IdProducto = fila.Cells(0).Value.ToString()
                        VariablesClases.Kardex.Cantidad = Convert.ToDouble(fila.Cells(2).Value)
                        Dim SqlGetCosto As String = "SELECT Costo FROM productos WHERE Codigo = @Codigo"
                        Dim CmdGetCosto As New MySqlCommand(SqlGetCosto, Conexion)
                        CmdGetCosto.Parameters.AddWithValue("@Codigo", VariablesClases.Kardex.IdProducto)
                        ' The loop keeps the cost from the last row read. If no product matches
                        ' the code, Costo keeps whatever value the previous row or call left in
                        ' it.
                        Using reader = CmdGetCosto.ExecuteReader()
                            While reader.Read()
                                VariablesClases.Kardex.Costo = Convert.ToDouble(reader("Costo"))
                            End While
                        End Using
                        ' The sale price and the total come from grid columns 3 and 7. The cost
                        ' comes from the product table, not from the grid.
                        VariablesClases.Kardex.Venta = Convert.ToDouble(fila.Cells(3).Value)
                        VariablesClases.Kardex.Total = Convert.ToDouble(fila.Cells(7).Value)
                        Dim SqlKardex As String = "INSERT INTO Kardex (Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) VALUES (@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)"
                        Using cmd As New MySqlCommand(SqlKardex, Conexion)
                            cmd.Parameters.AddWithValue("@Fecha", VariablesClases.Kardex.Fecha)
                            cmd.Parameters.AddWithValue("@IdTransaccion", VariablesClases.Kardex.IdTransaccion)
                            cmd.Parameters.AddWithValue("@IdFactura", VariablesClases.Kardex.IdFactura)
                            cmd.Parameters.AddWithValue("@Doc", VariablesClases.Kardex.TipoDoc)
                            cmd.Parameters.AddWithValue("@IdProducto", VariablesClases.Kardex.IdProducto)
                            cmd.Parameters.AddWithValue("@Cantidad", VariablesClases.Kardex.Cantidad)
                            cmd.Parameters.AddWithValue("@Costo", VariablesClases.Kardex.Costo)
                            cmd.Parameters.AddWithValue("@Venta", VariablesClases.Kardex.Venta)
                            cmd.Parameters.AddWithValue("@Total", VariablesClases.Kardex.Total)
                            cmd.Parameters.AddWithValue("@Nota", VariablesClases.Kardex.Nota)

                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    Desconectar()
                Catch ex As MySqlException
                    Desconectar()
                    MsgBox("Error al guardar Kardex: " & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Prepares both identifiers for the current document, and does nothing while
    ''' Factura.Consecutivo is empty. It copies company and document data into Variables and fixes
    ''' the situation code at "3". The order matters: CrearClaveNumerica checks that
    ''' NumeroConsecutivo is already 20 characters and appends the 8-digit security code.
    ''' </summary>
    Public Sub CrearClaveNumeroCosecutivo()
        If VariablesClases.Factura.Consecutivo <> "" Then
            Variables.NumeroCedula = VariablesClases.Empresa.Cedula
            Variables.CodigoPais = VariablesClases.Empresa.CodigoPais
            Variables.TerminalPos = VariablesClases.Empresa.Terminal
            Variables.CasaMatriz = VariablesClases.Empresa.CasaMatriz
            Variables.NumeroFactura = VariablesClases.Factura.Consecutivo.Trim()
            Variables.TipoDocumento = VariablesClases.Factura.TipoDocumento
            Variables.SituacionComprobante = "3"

            CrearNumeroConsecutivo()
            Variables.CodigoSeguridad = CrearCodigoSeguridad(8)
            CrearClaveNumerica()
        End If
    End Sub


    ''' <summary>
    ''' Builds the 20-character consecutive number from branch (3), terminal (5), document type (2)
    ''' and document number (10). Each part is rejected when too long and zero-padded when short.
    ''' Example: "1", "1", "1", "123" give "001" + "00001" + "01" + "0000000123" =
    ''' "00100001010000000123".
    ''' </summary>
    Public Sub CrearNumeroConsecutivo()
        Try
            If Variables.CasaMatriz.Trim().Length > 3 Then
                Throw New Exception("Casa Matiz no debe de superar los 3 caracteres")
            End If

            If Variables.TerminalPos.Trim().Length > 5 Then
                Throw New Exception("Número de terminal no debe de superar los 5 caracteres")

            End If

            If Variables.TipoDocumento.Trim().Length > 2 Then
                Throw New Exception("Tipo Comprobante no debe de superar los 2 caracteres")

            End If

            If Variables.NumeroFactura.Trim().Length > 10 Then
                Throw New Exception("Número Factura no debe de superar los 10 caracteres")
            End If

            Variables.CasaMatriz = Variables.CasaMatriz.Trim().PadLeft(3, "0"c)
            Variables.TerminalPos = Variables.TerminalPos.Trim().PadLeft(5, "0"c)
            Variables.TipoDocumento = Variables.TipoDocumento.Trim().PadLeft(2, "0"c)
            Variables.NumeroFactura = Variables.NumeroFactura.Trim().PadLeft(10, "0"c)

            ' The parts are appended to the current value of NumeroConsecutivo. That value must be
            ' empty beforehand; otherwise the result exceeds 20 characters and CrearClaveNumerica
            ' rejects it.
            Variables.NumeroConsecutivo = Variables.NumeroConsecutivo & Variables.CasaMatriz & Variables.TerminalPos & Variables.TipoDocumento & Variables.NumeroFactura

            If Variables.NumeroConsecutivo.Trim().Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Assembles the 50-character key: country (3), day (2), month (2), year (2), id number (12),
    ''' consecutive (20), situation (1) and security code (8). Each part is validated first and any
    ''' error is rethrown to the caller.
    ''' </summary>
    Public Sub CrearClaveNumerica()
        Try
            ' The day, month and year are taken from the form's date picker, not from the current
            ' clock. They are stored as text so that they can be trimmed and padded.
            Variables.Dia = dtpFecha.Value.Day
            Variables.Mes = dtpFecha.Value.Month
            Variables.Anno = dtpFecha.Value.Year


            ' A four-digit year keeps only its last two digits.
            If Variables.Anno.Trim.Length = 4 Then
                Variables.Anno = Variables.Anno.Substring(2, 2)
            End If

            If Variables.CodigoPais.Trim.Length <> 3 Then
                Throw New Exception("Código país debe tener 3 caracteres")
            End If
            If Variables.Dia.Trim.Length > 2 Then
                Throw New Exception("Día no debe de superar los 2 caracteres")
            End If
            If Variables.Mes.Trim.Length > 2 Then
                Throw New Exception("Mes no debe de superar los 2 caracteres")
            End If
            If Variables.Anno.Trim.Length > 2 Then
                Throw New Exception("Año no debe de superar los 2 caracteres")
            End If
            If Variables.NumeroCedula.Trim.Length > 12 Then
                Throw New Exception("Número Identifiaccion de superar los 12 caracteres")
            End If
            If Variables.NumeroConsecutivo.Trim.Length <> 20 Then
                Throw New Exception("Número Consecutivo debe tener 20 caracteres")
            End If
            If Variables.SituacionComprobante.Trim.Length > 1 Then
                Throw New Exception("Situacion Comprobante debe tener un caracter")
            End If
            If Variables.CodigoSeguridad.Trim.Length > 8 Then
                Throw New Exception("Codigo seguridad no debe de superar los 8 caracteres")
            End If

            ' Padding turns day 5 into "05" and an id of 9 digits into 12 by adding three leading
            ' zeros. Parts that are too short but have no padding, such as an empty situation code
            ' or a security code under 8 digits, are caught only by the final 50-length check.
            Variables.Dia = Variables.Dia.PadLeft(2, "0"c)
            Variables.Mes = Variables.Mes.PadLeft(2, "0"c)
            Variables.Anno = Variables.Anno.PadLeft(2, "0"c)
            Variables.NumeroCedula = Variables.NumeroCedula.PadLeft(12, "0"c)


            Variables.Clave = Variables.CodigoPais & Variables.Dia & Variables.Mes & Variables.Anno &
                          Variables.NumeroCedula & Variables.NumeroConsecutivo &
                          Variables.SituacionComprobante & Variables.CodigoSeguridad

            If Variables.Clave.Length <> 50 Then
                Throw New Exception("Clave inválida, debe de tener 50 caracteres")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Returns a string of longitud random digits. The loop condition works like "while longitud--
    ''' &gt; 0": Decrement returns the lowered value while longitud + 1 restores the value before
    ''' it, and Math.Max picks that one. For 8 it tests 8, 7, …, 1 and then stops at 0, giving 8
    ''' digits. Zero or a negative value gives an empty string.
    ''' </summary>
    Private Function CrearCodigoSeguridad(ByVal longitud As Integer) As String
        Dim caracteres As String = "1234567890"
        Dim resultado As New StringBuilder()
        ' A new Random is created on every call and seeded from the clock.
        Dim rnd As New Random
        While 0 < Math.Max(System.Threading.Interlocked.Decrement(longitud), longitud + 1)
            resultado.Append(caracteres(rnd.Next(caracteres.Length)))
        End While
        Return resultado.ToString()
    End Function


    ''' <summary>
    ''' Loads a rejected document for resending. The form is cleared first, and the key passed in
    ''' Variables.PasaClave is then shown as the reference.
    ''' </summary>
    Public Sub BuscarFacturasRechazadas()
        LimpiarParaReenevio()
        lblClaveReferencia.Text = Variables.PasaClave
        ' Characters 30–31 of the 50-character key are the document-type code. The key holds
        ' country 1–3, date 4–9 and id 10–21, and inside the consecutive at 22–41 come branch
        ' 22–24, terminal 25–29 and type 30–31.
        lblCodigoReferencia.Text = Mid(lblClaveReferencia.Text.Trim(), 30, 2)
        ConsultaFacturaClave()
        txtCodigo.Focus()
    End Sub


    ''' <summary>
    ''' Resets the form to a blank state before a resend. The flag is cleared, the combos are set to
    ''' fixed positions, the totals are set to zero, and the references and grid are emptied. The
    ''' document combo must contain at least four items, or SelectedIndex 3 throws.
    ''' </summary>
    Public Sub LimpiarParaReenevio()
        Variables.Reenviado = False
        cmbPago.SelectedIndex = 0
        cmbMoneda.SelectedIndex = 0
        cmbDocumento.SelectedIndex = 3
        cmbReferencia.SelectedIndex = 0
        txtSubTotal = 0.00
        txtDescuento = 0.00
        txtExento = 0.00
        txtGravado = 0.00
        txtImpuesto = 0.00
        txtImpServicio = 0.00
        txtTotal = 0.00
        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""
        dgvDatos.Rows.Clear()
    End Sub

End Class
