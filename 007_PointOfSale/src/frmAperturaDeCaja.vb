' Opens a cash register session: the cashier counts the opening cash into thirteen amount boxes,
' the form totals them, and it inserts one ArqueoCajas row marked ABIERTA with that total as
' EfectivoInicio and the other amounts at zero. On load it removes Close from the window's system
' menu, disables saving and fills the terminal and cashier combos through the shared Conectar,
' cargarCombo and Desconectar helpers. Pressing Enter in a box reformats it, recalculates the
' total through Sumar and moves focus to the next box. btnSumar recalculates and is the one place
' that enables btnGuardar, which checks the total and the terminal before inserting. Imprimir
' prints the boxes and total as a ticket, and CargarDatosArqueo separately loads an open session
' by Variables.PasaCodigo into VariablesClases.Arqueo.
Imports MySql.Data.MySqlClient
Public Class frmAperturaDeCaja

    ' Declaramos las variables globales específicas para este formulario
    Private Id As Integer
    ''' <summary>
    ''' These fields are filled in btnGuardar_Click just before the INSERT and are bound one by one
    ''' to its parameters, so a new column needs a field, an assignment there and a matching
    ''' parameter.
    ''' </summary>
    Private FechaInicio As String
    Private IdCaja As Integer
    Private IdCajero As Integer
    Private HoraInicio As String
    Private EfectivoInicio As Double = 0.0
    Private FechaCierre As String
    Private HoraCierre As String
    Private EfectivoCierre As Double = 0.0
    Private EfectivoVenta As Double = 0.0
    Private VentaTarjeta As Double = 0.0
    Private PagosEfectivo As Double = 0.0
    Private VentaContado As Double = 0.0
    Private VentaCredito As Double = 0.0
    Private NotaCredito As Double = 0.0
    Private Cheque As Double = 0.0
    Private Transferencia As Double = 0.0
    Private RecaudadoTerceros As Double = 0.0
    Private SINPEMOVIL As Double = 0.0
    Private PlataformaDigital As Double = 0.0
    ''' <summary>
    ''' Set to "ABIERTA" on save, the same value CargarDatosArqueo filters on when it looks up an
    ''' open session.
    ''' </summary>
    Private EstadoCaja As String

    'para deshabilitar el botón cerrar (X)
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hWnd As Integer,
            ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
            ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' Runs once when the form opens: system menu change first, then the save button is locked
    ''' until btnSumar runs, then both combos are filled before focus goes to the first amount box.
    ''' </summary>
    Private Sub frmAperturaDeCaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '*******************************
        'Para deshabilitar el botón (x)
        '*******************************
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim result As Integer = RemoveMenu(hMenu, &HF060, 0)
        '********************************

        btnGuardar.Enabled = False

        ' Both loaders end by selecting index 0, so each table needs at least one row or setting
        ' SelectedIndex raises an exception.
        CargarCaja()
        CargarCajeros()
        TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Fills cmbCaja from the Terminales table ordered by Id, keeping the connection open only
    ''' while cargarCombo runs.
    ''' </summary>
    Private Sub CargarCaja()
        Conectar
        cargarCombo("Terminales", "Id,Nombre", "order by Id ", cmbCaja)
        cmbCaja.SelectedIndex = 0
        Desconectar()
    End Sub


    ''' <summary>
    ''' Fills cmbCajero from the Cajeros table; btnGuardar later reads its SelectedValue as the
    ''' cashier code.
    ''' </summary>
    Private Sub CargarCajeros()
        Conectar
        cargarCombo("Cajeros", "Id,Nombre", "order by Id", cmbCajero)
        cmbCajero.SelectedIndex = 0
        Desconectar()
    End Sub
    ''' <summary>
    ''' Replaces VariablesClases.Arqueo with a fresh clsAqueoCaja before querying, so when no open
    ''' row matches or an error is shown the caller still gets an empty object rather than the
    ''' previous session.
    ''' </summary>
    Public Sub CargarDatosArqueo()
        VariablesClases.Arqueo = New clsAqueoCaja
        Try
            Conectar()
            ' The parameterised filter returns a row only when the Id matches and the session is
            ' still ABIERTA; a closed session with the same Id is reported as missing.
            Dim command As New MySqlCommand("SELECT * FROM ArqueoCajas WHERE Id = @PasaCodigo AND EstadoCaja = 'ABIERTA'", Conexion)
            command.Parameters.AddWithValue("@PasaCodigo", Variables.PasaCodigo)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            ' Only the first row is read; Id is unique in the filter, so one row at most is
            ' expected.
            If reader.HasRows Then
                reader.Read()

                ' Asignar la información a cada campo
                VariablesClases.Arqueo.Id = reader("Id").ToString
                VariablesClases.Arqueo.FechaInicio = reader("FechaInicio").ToString
                VariablesClases.Arqueo.IdCaja = reader("IdCaja").ToString
                VariablesClases.Arqueo.IdCajero = reader("IdCajero").ToString
                VariablesClases.Arqueo.HoraInicio = reader("HoraInicio").ToString
                VariablesClases.Arqueo.EfectivoInicio = reader("EfectivoInicio").ToString
                VariablesClases.Arqueo.FechaCierre = reader("FechaCierre").ToString
                VariablesClases.Arqueo.HoraCierre = reader("HoraCierre").ToString
                VariablesClases.Arqueo.EfectivoCierre = reader("EfectivoCierre").ToString
                VariablesClases.Arqueo.EfectivoVenta = reader("EfectivoVenta").ToString
                VariablesClases.Arqueo.VentaTarjeta = reader("VentaTarjeta").ToString
                VariablesClases.Arqueo.PagosRecibidos = reader("PagosRecibidos").ToString
                VariablesClases.Arqueo.VentaCredito = reader("VentaCredito").ToString
                VariablesClases.Arqueo.NotaCredito = reader("NotaCredito").ToString
                VariablesClases.Arqueo.Cheque = reader("Cheque").ToString
                VariablesClases.Arqueo.Transferencia = reader("Transferencia").ToString
                VariablesClases.Arqueo.EstadoCaja = reader("EstadoCaja").ToString
            Else
                MessageBox.Show("Registro no existe....")
            End If

        Catch ex As MySqlException
            MessageBox.Show("Error al cargar los datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success, on no row and after either error message, so the connection is
            ' released in every path.
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the total from scratch on every call instead of adding to it, so editing any box
    ''' and summing again gives a consistent result.
    ''' </summary>
    Private Sub Sumar()
        Dim totalEfectivo As Double = 0.0
        Dim esNumerico As Boolean = True
        Dim valoresNoNumericos As New List(Of String)

        ' Array con todos los TextBox que contienen los montos
        Dim textBoxes() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6,
                                  TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13}

        ' Recorrer todos los TextBox y sumar los valores
        For Each txt As TextBox In textBoxes
            Dim valor As Double
            ' Parsing uses the current culture, so a box already reformatted as "1,000.00" reads
            ' back as 1000 where the comma is the group separator; an empty box fails TryParse and
            ' counts as invalid, not as zero.
            If Double.TryParse(txt.Text.Trim(), valor) Then
                totalEfectivo += valor
            Else
                esNumerico = False
                valoresNoNumericos.Add(txt.Name)
            End If
        Next

        ' Verificar si todos los valores eran numéricos
        If esNumerico Then
            txtTotal.Text = totalEfectivo.ToString("###,##0.00")
        Else
            ' Lists the control names of the invalid boxes, so pressing Enter in the first box
            ' while the later ones are still blank names all of those blank boxes.
            Dim mensaje As String = "Por favor, digite solo números válidos en los siguientes campos: " & String.Join(", ", valoresNoNumericos) & "."
            MessageBox.Show(mensaje, "Error de Entrada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Both buttons are disabled at once, and a failed check re-enables only btnSumar, so the user
    ''' must sum again before another save is possible; after a successful insert neither button
    ''' comes back.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        btnSumar.Enabled = False
        btnGuardar.Enabled = False
        ' Verificar que los totales sean numéricos
        If Not IsNumeric(txtTotal.Text) Then
            MessageBox.Show("Monto no es numérico...!!!", "Atención", MessageBoxButtons.OK)
            btnSumar.Enabled = True
            Exit Sub
        End If

        ' Validación: Verificar que la caja seleccionada sea la correcta
        If cmbCaja.SelectedValue <> Terminal.Id Then
            MessageBox.Show("Caja no corresponde...!!!", "Atención", MessageBoxButtons.OK)
            btnSumar.Enabled = True
            Exit Sub
        End If


        ' Obtener los valores desde la UI
        PasaCodigo = cmbCajero.SelectedValue
        ' Cargar los datos del cajero y guardarlo en una variable global   
        CargarDatosCajero()
        ' The 24-hour pattern makes 2:05 pm "14:05:00", while HoraInicio uses the culture's short
        ' time format instead.
        FechaInicio = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        IdCaja = Terminal.Id
        IdCajero = Cajero.Id
        HoraInicio = DateTime.Now.ToShortTimeString()
        EfectivoInicio = Convert.ToDouble(txtTotal.Text)
        ' Establecer FechaCierre y HoraCierre inicialmente a valores predeterminados
        FechaCierre = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        HoraCierre = DateTime.Now.ToShortTimeString()
        EfectivoCierre = 0.0
        'establecer montos en cero
        EfectivoVenta = 0.0
        VentaTarjeta = 0.0
        PagosEfectivo = 0.0
        VentaContado = 0.0
        VentaCredito = 0.0
        NotaCredito = 0.0
        Cheque = 0.0
        Transferencia = 0.0
        RecaudadoTerceros = 0.0
        SINPEMOVIL = 0.0
        PlataformaDigital = 0.0
        EstadoCaja = "ABIERTA"

        ' Guardar directamente en la base de datos.
        Try
            ' Conectar a la base de datos
            Conectar()

            ' Crear el comando SQL para insertar los datos
            Dim comando As New MySqlCommand("INSERT INTO ArqueoCajas " &
            "(FechaInicio, IdCaja, IdCajero, HoraInicio, EfectivoInicio, FechaCierre, HoraCierre, EfectivoCierre, EfectivoVenta, VentaTarjeta, PagosRecibidos, VentaContado, VentaCredito, NotaCredito, Cheque, Transferencia, RecaudadoTerceros, SinpeMovil, PlataformaDigital, EstadoCaja) " &
            "VALUES (@FechaInicio, @IdCaja, @IdCajero, @HoraInicio, @EfectivoInicio, @FechaCierre, @HoraCierre, @EfectivoCierre, @EfectivoVenta, @VentaTarjeta, @PagosEfectivo, @VentaContado, @VentaCredito, @NotaCredito, @Cheque, @Transferencia, @RecaudadoTerceros, @SinpeMovil, @PlataformaDigital,  @EstadoCaja)", Conexion)

            ' Agregar los parámetros con los valores
            comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
            comando.Parameters.AddWithValue("@IdCaja", IdCaja)
            comando.Parameters.AddWithValue("@IdCajero", IdCajero)
            comando.Parameters.AddWithValue("@HoraInicio", HoraInicio)
            comando.Parameters.AddWithValue("@EfectivoInicio", EfectivoInicio)
            comando.Parameters.AddWithValue("@FechaCierre", FechaCierre)
            comando.Parameters.AddWithValue("@HoraCierre", HoraCierre)
            comando.Parameters.AddWithValue("@EfectivoCierre", EfectivoCierre)
            comando.Parameters.AddWithValue("@EfectivoVenta", EfectivoVenta)
            comando.Parameters.AddWithValue("@VentaTarjeta", VentaTarjeta)
            comando.Parameters.AddWithValue("@PagosEfectivo", PagosEfectivo)
            comando.Parameters.AddWithValue("@VentaContado", VentaCredito)
            comando.Parameters.AddWithValue("@VentaCredito", VentaCredito)
            comando.Parameters.AddWithValue("@NotaCredito", NotaCredito)
            comando.Parameters.AddWithValue("@Cheque", Cheque)
            comando.Parameters.AddWithValue("@Transferencia", Transferencia)
            comando.Parameters.AddWithValue("@RecaudadoTerceros", RecaudadoTerceros)
            comando.Parameters.AddWithValue("@SinpeMovil", SINPEMOVIL)
            comando.Parameters.AddWithValue("@PlataformaDigital", PlataformaDigital)
            comando.Parameters.AddWithValue("@EstadoCaja", EstadoCaja)


            ' Ejecutar el comando
            comando.ExecuteNonQuery()
            ' Reached only when ExecuteNonQuery succeeds; the catch blocks show the error and
            ' re-enable btnSumar.
            Desconectar()

            MessageBox.Show("Datos incluidos con éxito", "Éxito", MessageBoxButtons.OK)

        Catch ex As MySqlException
            MessageBox.Show("Error al guardar los datos: " & ex.Message, "Atención", MessageBoxButtons.OK)
            btnSumar.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Atención", MessageBoxButtons.OK)
            btnSumar.Enabled = True
        End Try

    End Sub


    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles Enter only: e.Handled stops the key from reaching the box, a numeric entry is
    ''' rewritten as "###,##0.00", the total is recomputed and focus advances; other keys type
    ''' normally.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox1.Text.Trim) = True Then
                ' The string is converted to Double implicitly, which works because IsNumeric has
                ' just accepted it.
                Dim result As Double = TextBox1.Text
                TextBox1.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox2.Focus()
            Else
                ' On invalid input focus stays in the box so the value can be corrected.
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same Enter handling as TextBox1; each handler differs only in which box it reads and which
    ''' box receives focus next.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox2.Text.Trim) = True Then
                Dim result As Double = TextBox2.Text
                TextBox2.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox3.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox3.Text.Trim) = True Then
                Dim result As Double = TextBox3.Text
                TextBox3.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox4.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox4.Text.Trim) = True Then
                Dim result As Double = TextBox4.Text
                TextBox4.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox5.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox5.Text.Trim) = True Then
                Dim result As Double = TextBox5.Text
                TextBox5.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox6.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox6.Text.Trim) = True Then
                Dim result As Double = TextBox6.Text
                TextBox6.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox7.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same Enter pattern, continuing the fixed chain from TextBox7 to TextBox8.
    ''' </summary>
    Private Sub TextBox7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox7.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox7.Text.Trim) = True Then
                Dim result As Double = TextBox7.Text
                TextBox7.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox8.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox8.Text.Trim) = True Then
                Dim result As Double = TextBox8.Text
                TextBox8.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox9.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox9.Text.Trim) = True Then
                Dim result As Double = TextBox9.Text
                TextBox9.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox10.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox10.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox10.Text.Trim) = True Then
                Dim result As Double = TextBox10.Text
                TextBox10.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox11.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox11_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox11.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox11.Text.Trim) = True Then
                Dim result As Double = TextBox11.Text
                TextBox11.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox12.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    Private Sub TextBox12_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox12.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox12.Text.Trim) = True Then
                Dim result As Double = TextBox12.Text
                TextBox12.Text = Format((result), "###,##0.00")
                Sumar()
                TextBox13.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Last box in the chain: instead of another amount box, focus goes to txtTotal.
    ''' </summary>
    Private Sub TextBox13_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox13.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            If IsNumeric(TextBox13.Text.Trim) = True Then
                Dim result As Double = TextBox13.Text
                TextBox13.Text = Format((result), "###,##0.00")
                Sumar()
                txtTotal.Focus()
            Else
                MsgBox("Digite solo numeros")
            End If

        End If
    End Sub

    ''' <summary>
    ''' The one place that enables btnGuardar, so a total must be computed here before saving, even
    ''' if the Enter handlers already summed.
    ''' </summary>
    Private Sub btnSumar_Click(sender As Object, e As EventArgs) Handles btnSumar.Click
        Sumar()
        btnGuardar.Enabled = True
    End Sub


    ''' <summary>
    ''' Builds the ticket from the boxes' displayed text, so amounts print exactly as formatted on
    ''' screen; nothing here needs a prior sum or save, so TOTAL is whatever txtTotal currently
    ''' shows.
    ''' </summary>
    Private Sub Imprimir()
        '*************************************
        'Conmtaienr de la libreria de impresion
        '*************************************
        Dim Ticket As New LibPrintTicket.Ticket
        Ticket.AddHeaderLine("SUMA PARA APERTURA CAJA")
        Ticket.AddSubHeaderLine("Ticket # 1")
        Ticket.AddSubHeaderLine(Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString)

        ' Each box is printed beside a fixed label in TextBox1 to TextBox13 order, with TextBox13
        ' under OTROS, so changing the box order means changing these labels too.
        Ticket.AddTotal("5 =", TextBox1.Text)
        Ticket.AddTotal("10 =", TextBox2.Text)
        Ticket.AddTotal("25 =", TextBox3.Text)
        Ticket.AddTotal("50 =", TextBox4.Text)
        Ticket.AddTotal("100 =", TextBox5.Text)
        Ticket.AddTotal("500 =", TextBox6.Text)
        Ticket.AddTotal("1.000 =", TextBox7.Text)
        Ticket.AddTotal("2000 =", TextBox8.Text)
        Ticket.AddTotal("5.000 =", TextBox9.Text)
        Ticket.AddTotal("10.000 =", TextBox10.Text)
        Ticket.AddTotal("20.000 =", TextBox11.Text)
        Ticket.AddTotal("50.000 =", TextBox12.Text)
        Ticket.AddTotal("OTROS =", TextBox13.Text)

        Ticket.AddTotal("", "===================")
        Ticket.AddTotal("TOTAL =", txtTotal.Text)

        ' The target printer is the ImpPtoVenta value of the current terminal in
        ' VariablesClases.Terminal.
        Ticket.PrintTicket(VariablesClases.Terminal.ImpPtoVenta)
    End Sub

    ''' <summary>
    ''' Printing can be repeated at any time; it does not touch the buttons or the database.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Imprimir()
    End Sub
End Class
