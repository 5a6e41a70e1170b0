' Saves a finished sale to MySQL and prints its ticket. One routine records a first payment entry
' for a pending invoice, one adjusts stock for each grid row, and one writes a stock-ledger
' (Kardex) row for each grid row. The last routine sends the ticket to the terminal's configured
' printer. The three database routines read shared form state (Factura, Kardex, RespuestaH and the
' rows of dgvDatos). Each opens the shared Conexion with Conectar and closes it with Desconectar
' in a Finally block, so the connection is released whether the statements succeed or fail.
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless TablaFactura is "Factura" and the invoice state is "Pendiente". It
    ''' copies the invoice header into the form's Abono field, with Abono and Saldo both zero, and
    ''' inserts exactly one AbonoVenta row from it.
    ''' </summary>
    Private Sub GuardarAbonoFactura()
        If TablaFactura = "Factura" AndAlso Factura.Estado = "Pendiente" Then
            Try
                Abono = New clsAbonoFactura With {
                            .IdFactura = Factura.Consecutivo,
                            .Fecha = Factura.Fecha,
                            .TipoDocumento = Factura.TipoDocumento,
                            .IdCliente = Factura.IdCliente,
                            .IdCaja = Factura.IdCaja,
                            .IdCajero = Factura.IdCajero,
                            .Abono = 0,
                            .Saldo = 0, ' Asumimos que el abono inicial es cero
                            .MedioPago = Factura.MedioPago
                        }

                ' Conectar sits inside the Try, so the Finally block calls Desconectar even if
                ' opening the connection throws.
                Conectar()

                ' Consulta SQL para insertar el abono en la tabla AbonoVenta
                Dim Consulta As String = "INSERT INTO AbonoVenta (IdFactura, Fecha, TipoDocumento, IdCliente, IdCaja, IdCajero, Abono, Saldo, MedioPago) VALUES (@IdFactura, @Fecha, @TipoDocumento, @IdCliente, @IdCaja, @IdCajero, @Abono, @Saldo, @MedioPago)"
                Using Comando As New MySqlCommand(Consulta, Conexion)

                    ' Parámetros para evitar SQL Injection
                    Comando.Parameters.AddWithValue("@IdFactura", Abono.IdFactura)
                    Comando.Parameters.AddWithValue("@Fecha", Abono.Fecha)
                    Comando.Parameters.AddWithValue("@TipoDocumento", Abono.TipoDocumento)
                    Comando.Parameters.AddWithValue("@IdCliente", Abono.IdCliente)
                    Comando.Parameters.AddWithValue("@IdCaja", Abono.IdCaja)
                    Comando.Parameters.AddWithValue("@IdCajero", Abono.IdCajero)
                    Comando.Parameters.AddWithValue("@Abono", Abono.Abono)
                    Comando.Parameters.AddWithValue("@Saldo", Abono.Saldo)
                    Comando.Parameters.AddWithValue("@MedioPago", Abono.MedioPago)

                    ' Nothing checks for an existing row, so calling this twice for the same
                    ' invoice inserts two AbonoVenta rows.
                    Comando.ExecuteNonQuery()
                End Using
            Catch ex As MySqlException
                ' Only MySqlException is handled here. Any other exception propagates to the
                ' caller after Finally has closed the connection.
                MsgBox("Error al guardar el abono de la factura: " & ex.Message, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Finally
                Desconectar()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Skipped entirely when RespuestaH is not empty. Each grid row supplies the product code from
    ''' cell 0 and the quantity from cell 2.
    ''' </summary>
    Private Sub ActualizarExistenciaProductos()
        If RespuestaH = "" Then

            Try
                Conectar()

                ' Iterar sobre las filas del DataGridView para actualizar la existencia en la base de datos
                For Each fila As DataGridViewRow In dgvDatos.Rows
                    ' Cell 0 must hold a value. Calling ToString on Nothing raises an exception
                    ' that the MySqlException handler below does not catch.
                    Dim codigoProducto As String = fila.Cells(0).Value.ToString()
                    Dim cantidadVendida As Double = Convert.ToDouble(fila.Cells(2).Value)

                    ' Calcula la nueva existencia en función de la cantidad vendida
                    Dim Consulta As String = "UPDATE Productos SET Existencia = Existencia " & Factura.Signo & " @CantidadVendida WHERE Codigo = @Codigo"
                    ' The operator comes from Factura.Signo, which is spliced into the SQL text;
                    ' only the quantity and the code are parameters. For example, with stock 10
                    ' and quantity 3, "-" leaves 7 and "+" leaves 13.
                    Using Comando As New MySqlCommand(Consulta, Conexion)
                        Comando.Parameters.AddWithValue("@CantidadVendida", cantidadVendida)
                        Comando.Parameters.AddWithValue("@Codigo", codigoProducto)
                        ' Ejecuta la consulta de actualización
                        Comando.ExecuteNonQuery()
                    End Using
                Next

            Catch ex As MySqlException
                ' Each row's UPDATE runs on its own with no transaction. An error part way through
                ' leaves the earlier rows updated and the later rows unchanged.
                MsgBox("Error al actualizar la existencia de los productos: " & ex.Message, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Finally
                Desconectar()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Skipped when RespuestaH is not empty. Writes one Kardex row per grid row, reusing the single
    ''' Kardex object and overwriting its fields on each pass.
    ''' </summary>
    Private Sub GuardarKardex()
        If RespuestaH = "" Then
            Kardex.IdFactura = Factura.Consecutivo
            ' The timestamp is taken once, so every row written by this call shares the same Fecha
            ' string.
            Kardex.Fecha = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")

            ' For an unknown TipoDoc the note is still set, but the If below skips every insert.
            Select Case Kardex.TipoDoc
                Case "Factura"
                    Kardex.Nota = "Venta por factura"
                Case "Tiquete"
                    Kardex.Nota = "Venta por tiquete"
                Case "Nota-Credito"
                    Kardex.Nota = "Nota de credito"
                Case Else
                    Kardex.Nota = "Documento desconocido"
            End Select

            If Kardex.TipoDoc = "Factura" Or Kardex.TipoDoc = "Tiquete" Or Kardex.TipoDoc = "Nota-Credito" Then
                Try

                    Conectar()

                    ' Cells used per row: 0 is the code, 2 the quantity, 3 the unit price and 7
                    ' the line total.
                    For Each fila As DataGridViewRow In dgvDatos.Rows
                        Kardex.IdProducto = fila.Cells(0).Value.ToString()
                        Kardex.Cantidad = Convert.ToDouble(fila.Cells(2).Value)
                        Dim Consulta As String = "SELECT Costo FROM productos WHERE Codigo = @Codigo"
                        Using Comando As New MySqlCommand(Consulta, Conexion)
                            Comando.Parameters.AddWithValue("@Codigo", Kardex.IdProducto)
                            ' The reader must be closed before the INSERT below runs on the same
                            ' connection, because MySQL Connector allows only one open reader per
                            ' connection; the Using block closes it first.
                            Using Adaptador As MySqlDataReader = Comando.ExecuteReader
                                ' If several rows match, the last Costo read wins. If none match,
                                ' Kardex.Costo keeps whatever value it already held, possibly from
                                ' the previous grid row.
                                While Adaptador.Read
                                    Kardex.Costo = Convert.ToDouble(Adaptador.Item("Costo"))
                                End While
                            End Using
                        End Using
                        Kardex.Venta = Convert.ToDouble(fila.Cells(3).Value)
                        Kardex.Total = Convert.ToDouble(fila.Cells(7).Value)

                        Dim ConsultaI As String = "INSERT INTO Kardex (Fecha, IdTransaccion, IdFactura, Doc, IdProducto, Cantidad, Costo, Venta, Total, Nota) VALUES (@Fecha, @IdTransaccion, @IdFactura, @Doc, @IdProducto, @Cantidad, @Costo, @Venta, @Total, @Nota)"
                        Using ComandoI As New MySqlCommand(ConsultaI, Conexion)
                            ComandoI.Parameters.AddWithValue("@Fecha", Kardex.Fecha)
                            ' IdTransaccion is not assigned in this method, so it is written as it
                            ' already stands on Kardex.
                            ComandoI.Parameters.AddWithValue("@IdTransaccion", Kardex.IdTransaccion)
                            ComandoI.Parameters.AddWithValue("@IdFactura", Kardex.IdFactura)
                            ComandoI.Parameters.AddWithValue("@Doc", Kardex.TipoDoc)
                            ComandoI.Parameters.AddWithValue("@IdProducto", Kardex.IdProducto)
                            ComandoI.Parameters.AddWithValue("@Cantidad", Kardex.Cantidad)
                            ComandoI.Parameters.AddWithValue("@Costo", Kardex.Costo)
                            ComandoI.Parameters.AddWithValue("@Venta", Kardex.Venta)
                            ComandoI.Parameters.AddWithValue("@Total", Kardex.Total)
                            ComandoI.Parameters.AddWithValue("@Nota", Kardex.Nota)
                            ComandoI.ExecuteNonQuery()
                        End Using
                    Next

                Catch ex As MySqlException
                    MsgBox("Error al guardar Kardex: " & ex.Message, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
                Finally
                    Desconectar()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns early with an error message when no ticket printer name is configured. Otherwise it
    ''' points prinTicket at that printer and starts printing.
    ''' </summary>
    Public Sub PrintTiquete()
        ' Verificar si se ha configurado una impresora predeterminada en las configuraciones
        If String.IsNullOrEmpty(Terminal.ImpPtoVenta) Then
            MessageBox.Show("No se ha configurado la impresora de tiquetes.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ' Detener la impresión si no hay impresora configurada
        End If

        ' Configurar la impresora predeterminada
        prinTicket.PrinterSettings.PrinterName = Terminal.ImpPtoVenta

        Try
            ' Iniciar la impresión del ticket
            prinTicket.Print()
        Catch ex As Exception
            ' Every exception is caught, so a printer failure only shows this message and the
            ' method returns normally to its caller.
            MessageBox.Show("Error al imprimir el tiquete: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
