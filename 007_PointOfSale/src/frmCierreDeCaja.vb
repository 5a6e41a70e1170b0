' Closes a point-of-sale cash session for the current terminal. The cashier types counted amounts
' into thirteen boxes and the form totals them. Saving writes the sales totals and the counted
' cash into the terminal's ABIERTA row in ArqueoCajas and marks it CERRADA. The save runs in a
' fixed order: find the open row, which sets the session id and start date; sum Factura, Tiquete
' and NotaCredito rows from that start until now; then issue one UPDATE. Class fields carry state
' between these steps, and btnGuardar is enabled only by btnSumar.
Imports LibPrintTicket
Imports MySql.Data.MySqlClient

Public Class frmCierreDeCaja
    ''' <summary>
    ''' Win32 imports used in the Load handler to take Close out of the window's system menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Closing stamp written by btnGuardar_Click. FechaCierre holds date and time in "yyyy-MM-dd
    ''' HH:mm:ss" form; HoraCierre holds the culture's short time.
    ''' </summary>
    Dim FechaCierre, HoraCierre As String
    ''' <summary>
    ''' Values bound to the ArqueoCajas UPDATE. Except EfectivoCierre, which comes from txtTotal,
    ''' each one is the factura total plus the tiquete total for one category. PagosRecibidos keeps
    ''' its initial 0 because nothing in this class assigns it.
    ''' </summary>
    Dim EfectivoCierre As Double = 0
    Dim EfectivoVenta As Double = 0
    Dim VentaTarjeta As Double = 0
    Dim PagosRecibidos As Double = 0
    Dim VentaCredito As Double = 0
    Dim VentaContado As Double = 0
    Dim NotaCredito As Double = 0
    Dim Cheque As Double = 0
    Dim Transferencia As Double = 0
    Dim RecaudadoTerceros As Double = 0
    Dim SINPEMOVIL As Double = 0
    Dim PlataformaDigital As Double = 0
    Dim TotalVentas As Double = 0
    Dim EstadoCaja As String

    ''' <summary>
    ''' Per-document accumulators filled by the three Buscar methods. Each document's Total lands
    ''' once in a payment-method bucket and once in a condition bucket, so these two groups overlap
    ''' rather than add up.
    ''' </summary>
    Dim TotalFacturaEfectivo, TotalFacturaTarjeta, TotalFacturaCheque, TotalFacturaTransferencia, TotalFacturaTerceros,
        TotalFacturaSINPE, TotalFacturaDigital, TotalFacturasContado, TotalFacturaCredito As Double

    Dim TotalNotaCreditoEfectivo, TotalNotaCreditoTajeta, TotalNotaCreditoCheque, TotalNotaCreditoTransferencia, TotalNotaCreditoTerceros,
        TotalNotaCreditoSINPE, TotalNotaCreditoDigital, TotalNotaCreditoContado, TotalNotaCreditoCredito As Double

    Dim TotalTiqueteEfectivo, TotalTiqueteTarjeta, TotalTiqueteCheque, TotalTiqueteTransferencia, TotalTiqueteTerceros,
        TotalTiqueteSINPE, TotalTiqueteDigital, TotalTiqueteContado, TotalTiqueteCredito As Double

    Dim SumaFacturasYtiquetes, SumaFacturasYtiquetesTarjeta As Double
    ''' <summary>
    ''' Start of the open session, parsed from ArqueoCajas.FechaInicio by BuscarUltimoCierreAbierto.
    ''' It is the lower bound of every document query, so that lookup must run before any Buscar
    ''' method.
    ''' </summary>
    Private ParametroDeFecha As Date
    ''' <summary>
    ''' Query window as text, rebuilt by each Buscar method. Each method takes its own "now" as the
    ''' upper bound, so the three windows can end a few moments apart.
    ''' </summary>
    Private FechaInicioCierre As String
    Private FechaFinalCierre As String
    ''' <summary>
    ''' Reset to False before the three document queries; any of them sets it on a MySqlException so
    ''' btnGuardar_Click can stop before the UPDATE.
    ''' </summary>
    Private ErrorEnDocumentos As Boolean

    ''' <summary>
    ''' Strips Close from the system menu, blocks saving until a sum has been taken, fills both
    ''' combos and puts the cursor in the first count box.
    ''' </summary>
    Private Sub frmCierreDeCaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hmenu As Integer
        Dim resultado As Integer
        hmenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        resultado = RemoveMenu(hmenu, &HF060, 0)
        ' btnSumar_Click is the only place that turns this back on, so a save is always preceded
        ' by at least one Sumar call.
        btnGuardar.Enabled = False

        CargarCaja()
        CargarCajeros()
        TextBox1.Focus()

    End Sub
    ''' <summary>
    ''' Fills cmbCaja from Terminales (Id, Nombre) ordered by Id and selects the first entry.
    ''' Setting SelectedIndex to 0 throws if the combo received no items.
    ''' </summary>
    Private Sub CargarCaja()
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("Terminales", "Id,Nombre", "order by Id ", cmbCaja)
        cmbCaja.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub
    ''' <summary>
    ''' Same pattern as CargarCaja for the Cajeros table and cmbCajero, including the throw when it
    ''' is empty.
    ''' </summary>
    Private Sub CargarCajeros()
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("Cajeros", "Id,Nombre", "order by Id", cmbCajero)
        cmbCajero.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub
    ''' <summary>
    ''' Loads the terminal's ABIERTA ArqueoCajas row into a fresh VariablesClases.Arqueo and sets
    ''' ParametroDeFecha. Afterwards EstadoCaja is "ABIERTA" when a row was found, "CERRADA" when
    ''' none was, and empty on any exception. Callers proceed only on "ABIERTA".
    ''' </summary>
    Public Sub BuscarUltimoCierreAbierto()
        Dim estado As String = "ABIERTA"
        ' The shared Arqueo object is replaced on every call, so values from an earlier lookup
        ' never survive into this one.
        VariablesClases.Arqueo = New clsAqueoCaja()

        Try
            ConexionDB.Conectar()
            Dim query As String = "SELECT * FROM ArqueoCajas WHERE EstadoCaja=@EstadoCaja AND IdCaja=@IdCaja"
            Dim cmd As New MySqlCommand(query, ConexionDB.Conexion)
            cmd.Parameters.AddWithValue("@EstadoCaja", estado)
            cmd.Parameters.AddWithValue("@IdCaja", VariablesClases.Terminal.Id)
            Dim CE As MySqlDataReader = cmd.ExecuteReader()
            ' Only the first row the reader returns is read. If several ABIERTA rows exist for the
            ' terminal, the rest are ignored.
            If ConexionDB.hayDatos(CE) = True Then
                CE.Read()
                VariablesClases.Arqueo.Id = CInt(CE("Id").ToString)
                VariablesClases.Arqueo.FechaInicio = CE("FechaInicio").ToString
                ' CDate parses the column's text with the current culture. This Date becomes the
                ' lower bound of all three document queries.
                ParametroDeFecha = CDate(CE("FechaInicio").ToString)
                VariablesClases.Arqueo.IdCaja = CInt(CE("IdCaja").ToString)
                VariablesClases.Arqueo.IdCajero = CInt(CE("IdCajero").ToString)
                VariablesClases.Arqueo.HoraInicio = CE("HoraInicio").ToString
                VariablesClases.Arqueo.EfectivoInicio = CDbl(CE("EfectivoInicio").ToString)
                VariablesClases.Arqueo.FechaCierre = CE("FechaCierre").ToString
                VariablesClases.Arqueo.HoraCierre = CE("HoraCierre").ToString
                VariablesClases.Arqueo.EfectivoCierre = CDbl(CE("EfectivoCierre").ToString)
                VariablesClases.Arqueo.EfectivoVenta = CDbl(CE("EfectivoVenta").ToString)
                VariablesClases.Arqueo.VentaTarjeta = CDbl(CE("VentaTarjeta").ToString)
                VariablesClases.Arqueo.PagosRecibidos = CDbl(CE("PagosRecibidos").ToString)
                VariablesClases.Arqueo.VentaCredito = CDbl(CE("VentaCredito").ToString)
                VariablesClases.Arqueo.NotaCredito = CDbl(CE("NotaCredito").ToString)
                VariablesClases.Arqueo.EstadoCaja = CE("EstadoCaja").ToString
            Else
                VariablesClases.Arqueo.EstadoCaja = "CERRADA"
            End If
        Catch ex As Exception
            ' Maneja la excepción aquí
            VariablesClases.Arqueo.EstadoCaja = String.Empty
            MessageBox.Show("Error al buscar el último cierre abierto: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Sums this terminal's Factura rows dated from the session start until now. Each row's Total
    ''' goes into one payment-method bucket and one condition bucket.
    ''' </summary>
    Private Sub BuscarFacturasCobradas()
        ' Totals are zeroed first because the fields persist between saves. Without this, a
        ' retried save would count documents twice.
        TotalFacturasContado = 0
        TotalFacturaCredito = 0
        TotalFacturaEfectivo = 0
        TotalFacturaTarjeta = 0
        TotalFacturaCheque = 0
        TotalFacturaTransferencia = 0
        TotalFacturaTerceros = 0
        TotalFacturaSINPE = 0
        TotalFacturaDigital = 0

        FechaFinalCierre = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' Both bounds use "yyyy-MM-dd HH:mm:ss", so the BETWEEN range includes the time of day as
        ' well as the date.
        FechaInicioCierre = ParametroDeFecha.ToString("yyyy-MM-dd HH:mm:ss")

        Dim SqlD As String = "SELECT Factura.Id, Factura.MedioPago, Factura.Condicion, Factura.Fecha, Factura.Hora, Factura.IdCaja, Factura.IdCajero, Factura.Total FROM Factura WHERE Factura.Fecha BETWEEN @FechaInicio AND @FechaFinal AND Factura.IdCaja = @IdCaja"

        ConexionDB.Conectar()
        Dim CMD As New MySqlCommand(SqlD, ConexionDB.Conexion)
        CMD.Parameters.AddWithValue("@FechaInicio", FechaInicioCierre)
        CMD.Parameters.AddWithValue("@FechaFinal", FechaFinalCierre)
        CMD.Parameters.AddWithValue("@IdCaja", VariablesClases.Terminal.Id)

        Dim Lector As MySqlDataReader
        Try
            Lector = CMD.ExecuteReader()
            Do While Lector.Read()
                ' Rechecks the row's IdCaja against the terminal, matching the WHERE filter. The
                ' comparison of an Integer with a reader Object relies on VB late-bound
                ' conversion.
                If VariablesClases.Terminal.Id = Lector("IdCaja") Then
                    Dim medioPago As String = Lector("MedioPago").ToString()
                    ' Matching is exact text, including the en dash in the transfer label and the
                    ' capitals in "SINPE MOVIL". A row whose MedioPago matches no case adds
                    ' nothing here but still counts under its Condicion.
                    Select Case medioPago
                        Case "Efectivo"
                            TotalFacturaEfectivo += Convert.ToDouble(Lector("Total"))
                        Case "Tarjeta"
                            TotalFacturaTarjeta += Convert.ToDouble(Lector("Total"))
                        Case "Cheque"
                            TotalFacturaCheque += Convert.ToDouble(Lector("Total"))
                        Case "Transferencia – depósito bancario"
                            TotalFacturaTransferencia += Convert.ToDouble(Lector("Total"))
                        Case "Recaudado por terceros"
                            TotalFacturaTerceros += Convert.ToDouble(Lector("Total"))
                        Case "SINPE MOVIL"
                            TotalFacturaSINPE += Convert.ToDouble(Lector("Total"))
                        Case "Plataforma Digital"
                            TotalFacturaDigital += Convert.ToDouble(Lector("Total"))
                    End Select

                    Dim Condicion As String = Lector("Condicion").ToString
                    ' Independent of the payment method: a Contado cash invoice for 5,000 adds
                    ' 5,000 to both TotalFacturaEfectivo and TotalFacturasContado. "Crédito" must
                    ' include the accent to match.
                    Select Case Condicion
                        Case "Contado"
                            TotalFacturasContado += Convert.ToDouble(Lector("Total"))
                        Case "Crédito"
                            TotalFacturaCredito += Convert.ToDouble(Lector("Total"))
                    End Select
                End If
            Loop

        Catch ex As MySqlException
            ErrorEnDocumentos = True
            MsgBox("Error en la consulta de facturas: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
            CMD = Nothing
            Lector = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same windowed query and bucketing as BuscarFacturasCobradas, run against NotaCredito. Only
    ''' the Contado and Crédito sums feed the saved NotaCredito value.
    ''' </summary>
    Private Sub BuscarNotaCreditoCobradas()
        TotalNotaCreditoContado = 0
        TotalNotaCreditoCredito = 0
        TotalNotaCreditoTajeta = 0
        TotalNotaCreditoCheque = 0
        TotalNotaCreditoTransferencia = 0
        TotalNotaCreditoTerceros = 0
        TotalNotaCreditoSINPE = 0
        TotalNotaCreditoDigital = 0

        FechaFinalCierre = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        FechaInicioCierre = ParametroDeFecha.ToString("yyyy-MM-dd HH:mm:ss")

        ' Same window and terminal filter as the factura query, so the three document sets cover
        ' the same session.
        Dim SqlD As String = "SELECT NotaCredito.Id, NotaCredito.MedioPago, NotaCredito.Condicion, NotaCredito.Fecha, NotaCredito.Hora, NotaCredito.IdCaja, NotaCredito.IdCajero, NotaCredito.Total FROM NotaCredito WHERE NotaCredito.Fecha BETWEEN @FechaInicio AND @FechaFinal AND NotaCredito.IdCaja = @IdCaja"

        ConexionDB.Conectar()
        Dim CMD As New MySqlCommand(SqlD, ConexionDB.Conexion)
        CMD.Parameters.AddWithValue("@FechaInicio", FechaInicioCierre)
        CMD.Parameters.AddWithValue("@FechaFinal", FechaFinalCierre)
        CMD.Parameters.AddWithValue("@IdCaja", VariablesClases.Terminal.Id)

        Dim Lector As MySqlDataReader
        Try
            Lector = CMD.ExecuteReader()
            Do While Lector.Read()
                If VariablesClases.Terminal.Id = Lector("IdCaja") Then
                    Dim medioPago As String = Lector("MedioPago").ToString()
                    Select Case medioPago
                        Case "Efectivo"
                            TotalNotaCreditoEfectivo += Convert.ToDouble(Lector("Total"))
                        Case "Tarjeta"
                            TotalNotaCreditoTajeta += Convert.ToDouble(Lector("Total"))
                        Case "Cheque"
                            TotalNotaCreditoCheque += Convert.ToDouble(Lector("Total"))
                        Case "Transferencia – depósito bancario"
                            TotalNotaCreditoTransferencia += Convert.ToDouble(Lector("Total"))
                        Case "Recaudado por terceros"
                            TotalNotaCreditoTerceros += Convert.ToDouble(Lector("Total"))
                        Case "SINPE MOVIL"
                            TotalNotaCreditoSINPE += Convert.ToDouble(Lector("Total"))
                        Case "Plataforma Digital"
                            TotalNotaCreditoDigital += Convert.ToDouble(Lector("Total"))
                    End Select

                    ' btnGuardar_Click adds these two condition buckets together into NotaCredito.
                    ' A note whose Condicion is neither value is left out of that figure.
                    Dim Condicion As String = Lector("Condicion").ToString
                    Select Case Condicion
                        Case "Contado"
                            TotalNotaCreditoContado += Convert.ToDouble(Lector("Total"))
                        Case "Crédito"
                            TotalNotaCreditoCredito += Convert.ToDouble(Lector("Total"))
                    End Select
                End If
            Loop

        Catch ex As MySqlException
            ErrorEnDocumentos = True
            MsgBox("Error en la consulta de notas de crédito: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
            CMD = Nothing
            Lector = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again for Tiquete rows. Its buckets are added to the factura buckets of the
    ''' same name when the closing values are built.
    ''' </summary>
    Private Sub BuscarTiquetesCobradas()
        TotalTiqueteContado = 0
        TotalTiqueteCredito = 0
        TotalTiqueteEfectivo = 0
        TotalTiqueteTarjeta = 0
        TotalTiqueteCheque = 0
        TotalTiqueteTransferencia = 0
        TotalTiqueteTerceros = 0
        TotalTiqueteSINPE = 0
        TotalTiqueteDigital = 0

        FechaFinalCierre = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        FechaInicioCierre = ParametroDeFecha.ToString("yyyy-MM-dd HH:mm:ss")

        Dim SqlD As String = "SELECT Tiquete.Id, Tiquete.MedioPago, Tiquete.Condicion, Tiquete.Fecha, Tiquete.Hora, Tiquete.IdCaja, Tiquete.IdCajero, Tiquete.Total FROM Tiquete WHERE Tiquete.Fecha BETWEEN @FechaInicio AND @FechaFinal AND Tiquete.IdCaja = @IdCaja"

        ConexionDB.Conectar()
        Dim CMD As New MySqlCommand(SqlD, ConexionDB.Conexion)
        CMD.Parameters.AddWithValue("@FechaInicio", FechaInicioCierre)
        CMD.Parameters.AddWithValue("@FechaFinal", FechaFinalCierre)
        CMD.Parameters.AddWithValue("@IdCaja", VariablesClases.Terminal.Id)

        Dim Lector As MySqlDataReader
        Try
            Lector = CMD.ExecuteReader()
            Do While Lector.Read()
                ' Same IdCaja recheck as in the factura loop.
                If VariablesClases.Terminal.Id = Lector("IdCaja") Then

                    Dim medioPago As String = Lector("MedioPago").ToString()
                    Select Case medioPago
                        Case "Efectivo"
                            TotalTiqueteEfectivo += Convert.ToDouble(Lector("Total"))
                        Case "Tarjeta"
                            TotalTiqueteTarjeta += Convert.ToDouble(Lector("Total"))
                        Case "Cheque"
                            TotalTiqueteCheque += Convert.ToDouble(Lector("Total"))
                        Case "Transferencia – depósito bancario"
                            TotalTiqueteTransferencia += Convert.ToDouble(Lector("Total"))
                        Case "Recaudado por terceros"
                            TotalTiqueteTerceros += Convert.ToDouble(Lector("Total"))
                        Case "SINPE MOVIL"
                            TotalTiqueteSINPE += Convert.ToDouble(Lector("Total"))
                        Case "Plataforma Digital"
                            TotalTiqueteDigital += Convert.ToDouble(Lector("Total"))
                    End Select

                    Dim Condicion As String = Lector("Condicion").ToString
                    Select Case Condicion
                        Case "Contado"
                            TotalTiqueteContado += Convert.ToDouble(Lector("Total"))
                        Case "Crédito"
                            TotalTiqueteCredito += Convert.ToDouble(Lector("Total"))
                    End Select
                End If
            Loop

        Catch ex As MySqlException
            ErrorEnDocumentos = True
            MsgBox("Error en la consulta de tiquetes: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
            CMD = Nothing
            Lector = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds all thirteen count boxes into txtTotal. Each box must parse as a Double after trimming;
    ''' an empty box fails. If any box fails, txtTotal keeps its previous text and a warning lists
    ''' the failing control names.
    ''' </summary>
    Private Sub Sumar()
        Dim total As Double = 0
        Dim valor As Double
        Dim esNumerico As Boolean = True
        Dim camposConErrores As New List(Of String)

        ' Crear una lista de TextBoxes
        Dim textBoxes As TextBox() = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13}

        ' Sumar los valores de cada TextBox
        For Each txt As TextBox In textBoxes
            ' TryParse uses the current culture and accepts thousands separators, so text already
            ' reformatted as "1,000.00" still parses. Example: "1,000.00" and "500.00", with the
            ' other eleven boxes at "0", give 1500.
            If Double.TryParse(txt.Text.Trim(), valor) Then
                total += valor
            Else
                esNumerico = False
                camposConErrores.Add(txt.Name)
            End If
        Next

        If esNumerico Then
            ' Under a culture with comma grouping and a period decimal, 1500 displays as
            ' "1,500.00". btnGuardar_Click later parses this text back into EfectivoCierre.
            txtTotal.Text = total.ToString("###,##0.00")
        Else
            Dim mensajeError As String = "Por favor, digite solo números válidos en los siguientes campos: " & String.Join(", ", camposConErrores) & "."
            MessageBox.Show(mensajeError, "Error de Entrada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Closes the open session. It confirms an ABIERTA row exists, totals the session's documents,
    ''' builds the closing values and updates that row to CERRADA. Any failure before or during the
    ''' UPDATE re-enables btnSumar so the user can try again.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        btnSumar.Enabled = False
        ' Both buttons stay disabled after a save. A failure turns Sumar back on.
        btnGuardar.Enabled = False
        ' Must come first: it supplies ParametroDeFecha for the document queries and Arqueo.Id for
        ' the UPDATE's WHERE clause.
        BuscarUltimoCierreAbierto()
        If VariablesClases.Arqueo.EstadoCaja <> "ABIERTA" Then
            MessageBox.Show("No se encontró una caja abierta para esta terminal.")
            btnSumar.Enabled = True
            Exit Sub
        End If

        ' Cleared here so a failure from an earlier attempt does not block this one.
        ErrorEnDocumentos = False
        BuscarFacturasCobradas()
        BuscarTiquetesCobradas()
        BuscarNotaCreditoCobradas()
        If ErrorEnDocumentos Then
            btnSumar.Enabled = True
            Exit Sub
        End If
        Dim estadoCierre As String = "CERRADA"
        FechaCierre = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        HoraCierre = DateTime.Now.ToShortTimeString
        ' EfectivoVenta is built from the Efectivo payment-method totals, not from the Contado
        ' totals.
        EfectivoVenta = Val(TotalFacturaEfectivo) + Val(TotalTiqueteEfectivo)
        ' Each closing value pairs the factura bucket with the tiquete bucket of the same name.
        ' Example: 10,000 in Tarjeta invoices plus 2,500 in Tarjeta tickets gives VentaTarjeta
        ' 12,500.
        VentaTarjeta = Val(TotalFacturaTarjeta) + Val(TotalTiqueteTarjeta)
        VentaContado = Val(TotalFacturasContado) + Val(TotalTiqueteContado)
        VentaCredito = Val(TotalFacturaCredito) + Val(TotalTiqueteCredito)
        ' NotaCredito is the note total split by condition, Contado plus Crédito, not by payment
        ' method.
        NotaCredito = Val(TotalNotaCreditoContado) + Val(TotalNotaCreditoCredito)
        Cheque = Val(TotalFacturaCheque) + Val(TotalTiqueteCheque)
        Transferencia = Val(TotalFacturaTransferencia) + Val(TotalTiqueteTransferencia)
        RecaudadoTerceros = Val(TotalFacturaTerceros) + Val(TotalTiqueteTerceros)
        SINPEMOVIL = Val(TotalFacturaSINPE) + Val(TotalTiqueteSINPE)
        PlataformaDigital = Val(TotalFacturaDigital) + Val(TotalTiqueteDigital)

        ' btnSumar may have enabled saving even after Sumar reported bad fields, so the total is
        ' checked again here. It must be numeric and not negative; a negative total goes to the
        ' Else message.
        If IsNumeric(txtTotal.Text.Trim) = True AndAlso CDbl(txtTotal.Text.Trim) >= 0 Then
            EfectivoCierre = CDbl(txtTotal.Text.Trim)
            Try
                ConexionDB.Conectar()
                ' Updates only the row whose Id was just read. Because the state becomes CERRADA,
                ' a second save for this terminal stops at the ABIERTA check until another session
                ' is opened.
                Dim ArqueoDeCaja As New MySqlCommand("UPDATE ArqueoCajas SET FechaCierre=@FechaCierre, HoraCierre=@HoraCierre, EfectivoCierre=@EfectivoCierre, EfectivoVenta=@EfectivoVenta, VentaTarjeta=@VentaTarjeta, PagosRecibidos=@PagosRecibidos, VentaCredito=@VentaCredito, VentaContado=@VentaContado,NotaCredito=@NotaCredito, Cheque=@Cheque, Transferencia=@Transferencia, RecaudadoTerceros=@RecaudadoTerceros, SinpeMovil=@SINPE_MOVIL, PlataformaDigital=@PlataformaDigital, EstadoCaja=@EstadoCaja WHERE Id=@Id", ConexionDB.Conexion)
                ArqueoDeCaja.Parameters.AddWithValue("@FechaCierre", FechaCierre)
                ArqueoDeCaja.Parameters.AddWithValue("@HoraCierre", HoraCierre)
                ArqueoDeCaja.Parameters.AddWithValue("@EfectivoCierre", EfectivoCierre)
                ArqueoDeCaja.Parameters.AddWithValue("@EfectivoVenta", EfectivoVenta)
                ArqueoDeCaja.Parameters.AddWithValue("@VentaTarjeta", VentaTarjeta)
                ' Always binds 0, because PagosRecibidos is never assigned in this class.
                ArqueoDeCaja.Parameters.AddWithValue("@PagosRecibidos", PagosRecibidos)
                ArqueoDeCaja.Parameters.AddWithValue("@VentaContado", VentaContado)
                ArqueoDeCaja.Parameters.AddWithValue("@VentaCredito", VentaCredito)
                ArqueoDeCaja.Parameters.AddWithValue("@NotaCredito", NotaCredito)
                ArqueoDeCaja.Parameters.AddWithValue("@Cheque", Cheque)
                ArqueoDeCaja.Parameters.AddWithValue("@Transferencia", Transferencia)
                ArqueoDeCaja.Parameters.AddWithValue("@RecaudadoTerceros", RecaudadoTerceros)
                ArqueoDeCaja.Parameters.AddWithValue("@SINPE_MOVIL", SINPEMOVIL)
                ArqueoDeCaja.Parameters.AddWithValue("@PlataformaDigital", PlataformaDigital)
                ArqueoDeCaja.Parameters.AddWithValue("@EstadoCaja", estadoCierre)
                ArqueoDeCaja.Parameters.AddWithValue("@Id", VariablesClases.Arqueo.Id)
                ArqueoDeCaja.ExecuteNonQuery()
                MessageBox.Show("Datos incluidos con éxito")
            Catch ex As Exception
                MessageBox.Show("Error al guardar los datos: " & ex.Message)
                btnSumar.Enabled = True
            Finally
                ConexionDB.Desconectar()
            End Try
        Else
            MessageBox.Show("Existen campos básicos en blanco o el monto es inválido.")
            btnSumar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the form from inside it, since Load removed Close from the system menu.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' On Enter, validates and reformats the box, re-totals, then moves focus to the next box. The
    ''' chain runs TextBox1 through TextBox13 and ends at txtTotal. Any other key passes through
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled stops the Enter character from reaching the TextBox.
            e.Handled = True
            If IsNumeric(TextBox1.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox1.Text)
                ' Example: "1500" becomes "1,500.00" under a culture with comma grouping. The
                ' reformatted text must still parse in Sumar.
                TextBox1.Text = Format(dValue, "###,##0.00")
                ' Sumar checks all thirteen boxes, so pressing Enter here while later boxes are
                ' still empty shows its warning listing them and leaves txtTotal unchanged.
                Sumar()
                TextBox2.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling as TextBox1; passes focus to TextBox3.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox2.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox2.Text)
                TextBox2.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox3.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox4.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox3.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox3.Text)
                TextBox3.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox4.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox5.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox4.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox4.Text)
                TextBox4.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox5.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox6.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox5.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox5.Text)
                TextBox5.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox6.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox7.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox6.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox6.Text)
                TextBox6.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox7.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox8.
    ''' </summary>
    Private Sub TextBox7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox7.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox7.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox7.Text)
                TextBox7.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox8.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox9.
    ''' </summary>
    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox8.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox8.Text)
                TextBox8.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox9.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox10.
    ''' </summary>
    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox9.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox9.Text)
                TextBox9.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox10.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox11.
    ''' </summary>
    Private Sub TextBox10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox10.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox10.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox10.Text)
                TextBox10.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox11.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox12.
    ''' </summary>
    Private Sub TextBox11_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox11.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox11.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox11.Text)
                TextBox11.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox12.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling; passes focus to TextBox13.
    ''' </summary>
    Private Sub TextBox12_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox12.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox12.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox12.Text)
                TextBox12.Text = Format(dValue, "###,##0.00")
                Sumar()
                TextBox13.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last box in the chain. After re-totaling, focus moves to txtTotal.
    ''' </summary>
    Private Sub TextBox13_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox13.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(TextBox13.Text.Trim) = True Then
                Dim dValue As Double = 0
                dValue = CDbl(TextBox13.Text)
                TextBox13.Text = Format(dValue, "###,##0.00")
                Sumar()
                txtTotal.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the only place btnGuardar is enabled. It is enabled whether or not Sumar found
    ''' invalid fields, which is why the save re-checks txtTotal.
    ''' </summary>
    Private Sub btnSumar_Click(sender As Object, e As EventArgs) Handles btnSumar.Click
        Sumar()
        btnGuardar.Enabled = True
    End Sub
    ''' <summary>
    ''' Prints the thirteen count boxes and the total exactly as their text stands. Nothing is
    ''' re-summed, so the printed TOTAL is whatever txtTotal last showed.
    ''' </summary>
    Private Sub Imprimir()
        'Se crea el objeto Ticket el cual contiene todo lo necesario para imprimir
        Dim t As New Ticket()

        'Lineas de texto que van en el encabezado
        t.AddHeaderLine("SUMA PARA CIERRE CAJA")
        t.AddSubHeaderLine("Ticket # 1")
        t.AddSubHeaderLine($"{DateTime.Now.ToShortDateString} {DateTime.Now.ToShortTimeString}")

        ' Each box is printed beside a fixed label, from TextBox1 with "5 =" through TextBox13
        ' with "OTROS =". Reordering these lines would pair boxes with the wrong labels.
        t.AddTotal("5 =", TextBox1.Text)
        t.AddTotal("10 =", TextBox2.Text)
        t.AddTotal("25 =", TextBox3.Text)
        t.AddTotal("50 =", TextBox4.Text)
        t.AddTotal("100 =", TextBox5.Text)
        t.AddTotal("500 =", TextBox6.Text)
        t.AddTotal("1.000 =", TextBox7.Text)
        t.AddTotal("2000 =", TextBox8.Text)
        t.AddTotal("5.000 =", TextBox9.Text)
        t.AddTotal("10.000 =", TextBox10.Text)
        t.AddTotal("20.000 =", TextBox11.Text)
        t.AddTotal("50.000 =", TextBox12.Text)
        t.AddTotal("OTROS =", TextBox13.Text)


        t.AddTotal("", "===================")

        ' Printed from txtTotal's text, so printing before any Sumar call shows whatever txtTotal
        ' held at that moment.
        t.AddTotal("TOTAL =", txtTotal.Text)

        'Se manda a imprimir
        t.PrintTicket(VariablesClases.Terminal.ImpPtoVenta)
    End Sub
    ''' <summary>
    ''' Printing is independent of saving; it works in any button state and does not touch the
    ''' database.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Imprimir()
    End Sub

End Class
