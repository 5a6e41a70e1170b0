''' <summary>
''' Payment-collection dialog: it shows the invoice total from MontoFactura, checks the cash entered
''' when Enter is pressed, and works out the change into the shared MontoFactura, MontoRecibido and
''' MontoVuelto values. It then saves the invoice through frmFactura, optionally prints a ticket,
''' and hands off to frmCambio. Resp gates both save paths. F9 to F12 drive the four buttons. The
''' window's Close command is removed at load, so the form is left through its buttons.
''' </summary>
Public Class frmCobro
    Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Dim Valor1 As Double
    Dim Valor2 As Double
    Dim Valor3 As Double
    ' True until a payment entered with Enter is refused; saving with no payment entered stays allowed
    ' (credit sales and credit notes take none).
    Dim Resp As Boolean = True

    Private Sub frmCobro_Load(sender As Object, e As EventArgs) Handles Me.Load
        'para desabilitar X de cerrar

        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' The flag 0 makes RemoveMenu take &HF060 as the Close command id, not a position in the
        ' system menu, so the Close entry is removed.
        Dim Resultado As Integer = RemoveMenu(hMenu, &HF060, 0)

        ' The total is shown with thousands separators and two decimals, e.g. 1234.5 becomes
        ' "1,234.50". CalcularVuelto later reads the total back from this label, because it zeroes
        ' MontoFactura first.
        lblTotal.Text = Format(MontoFactura, "###,##0.00")

    End Sub


    Private Sub txtPago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPago.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Marking the key handled keeps the Enter from reaching the text box.
            e.Handled = True
            CalcularVuelto()

        End If
    End Sub
    ''' <summary>
    ''' The shared amounts and Resp are reset first, so a non-numeric entry leaves them at zero with
    ''' Resp false, and both save buttons refuse.
    ''' </summary>
    Private Sub CalcularVuelto()

        MontoFactura = 0
        MontoRecibido = 0
        MontoVuelto = 0
        Resp = False

        If Not IsNumeric(txtPago.Text) Then
            MessageBox.Show("Monto no es valido...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' CDbl accepts the label's thousands separators under the current culture.
        Valor1 = CDbl(lblTotal.Text)
        Valor2 = CDbl(txtPago.Text)

        ' Round-tripping through Format rounds to two decimals, e.g. 10.456 becomes 10.46.
        MontoFactura = CDbl(Format(Valor1, "###,##0.00"))
        MontoRecibido = CDbl(Format(Valor2, "###,##0.00"))

        ' With a total of 1,250.00 and a payment of 1000, the payment is refused and Resp stays
        ' false.
        If Val(MontoRecibido) < Val(MontoFactura) Then
            MessageBox.Show("El valor del pago es Insuficiente...!!!", "Atención", MessageBoxButtons.OK)
            Resp = False
            txtPago.Focus()
            Exit Sub
        End If
        ' With a total of 1,250.00 and a payment of 2000, the change is 750.00. The box is
        ' rewritten as "2,000.00" and focus moves to the print button.
        If Val(MontoRecibido) >= Val(MontoFactura) Then
            MontoVuelto = MontoRecibido - MontoFactura
            Valor3 = CDbl(txtPago.Text)
            txtPago.Text = Format(Valor3, "###,##0.00")
            Resp = True
            cmdImprimir.Focus()
        End If

    End Sub
    ''' <summary>
    ''' VerificarConexionServidor sets StateStr, and "TimedOut" aborts with the buttons restored. On
    ''' success, frmCambio opens as an MDI child of Form1 carrying this operation label, and this
    ''' form closes.
    ''' </summary>
    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        If Not Resp Then
            MessageBox.Show("Monto no es valido...!!!", "Atención", MessageBoxButtons.OK)
            txtPago.Focus()
            Exit Sub
        End If
        ' Both buttons are disabled before saving so a second F9 or F10 press cannot start
        ' another save.
        cmdGuardar.Enabled = False
        cmdImprimir.Enabled = False
        VerificarConexionServidor()
        If StateStr = "TimedOut" Then
            MessageBox.Show("Error de conexion al servidor Forms Cobro  : ", "Atención", MessageBoxButtons.OK)
            cmdGuardar.Enabled = True
            cmdImprimir.Enabled = True
            Exit Sub
        End If
        Try

            frmFactura.GuardarFactura()
            frmCambio.MdiParent = Form1
            frmCambio.lblOperacion.Text = Me.lblOperacion.Text
            frmCambio.Show()
            Me.Close()

        Catch ex As Exception
            ' Re-enabling both buttons lets the user retry after the error.
            MessageBox.Show("Se produjo un error Forms Cobro : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmdGuardar.Enabled = True
            cmdImprimir.Enabled = True
        End Try


    End Sub

    ''' <summary>
    ''' Appends one timestamped line with the full exception text to error_log.txt beside the
    ''' executable. Any failure to write is swallowed.
    ''' </summary>
    Private Sub RegistrarErrorEnLog(metodo As String, ex As Exception)
        Try
            Dim rutaLog As String = System.IO.Path.Combine(Application.StartupPath, "error_log.txt")
            Dim mensajeLog As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {metodo}: {ex.ToString()}{Environment.NewLine}"
            System.IO.File.AppendAllText(rutaLog, mensajeLog)
        Catch
            ' Si no se puede escribir en el log, no hacemos nada más
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as saving, but PrintTiquete runs after GuardarFactura. An exception while printing
    ''' comes after the save, and a retry calls GuardarFactura again.
    ''' </summary>
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If Not Resp Then
            MessageBox.Show("Monto no es valido...!!!", "Atención", MessageBoxButtons.OK)
            txtPago.Focus()
            Exit Sub
        End If
        cmdImprimir.Enabled = False
        cmdGuardar.Enabled = False
        VerificarConexionServidor()
        If StateStr = "TimedOut" Then
            MessageBox.Show("Error de conexión al servidor Forms Cobro : ", "Atención", MessageBoxButtons.OK)
            cmdImprimir.Enabled = True
            cmdGuardar.Enabled = True
            Exit Sub
        End If


        Try

            frmFactura.GuardarFactura()
            frmFactura.PrintTiquete()
            frmCambio.MdiParent = Form1
            frmCambio.lblOperacion.Text = Me.lblOperacion.Text
            frmCambio.Show()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Se produjo un error Forms Cobro : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmdImprimir.Enabled = True
            cmdGuardar.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Closes without clearing the invoice, unlike cancel.
    ''' </summary>
    Private Sub cmdVolver_Click(sender As Object, e As EventArgs) Handles cmdVolver.Click
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Only a Yes answer clears the invoice through LimpiarFactura and closes.
        If MsgBox("En verdad desea borrar factura?", vbYesNo + vbQuestion, "Aviso!") = vbYes Then
            frmFactura.LimpiarFactura()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' KeyData is compared whole, so an F-key held with Shift, Ctrl or Alt matches none of these.
    ''' </summary>
    Private Sub frmCobro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.F9 Then Call cmdGuardar.PerformClick()
        If e.KeyData = Keys.F10 Then Call cmdImprimir.PerformClick()
        If e.KeyData = Keys.F11 Then Call cmdVolver.PerformClick()
        If e.KeyData = Keys.F12 Then Call cmdCancelar.PerformClick()
    End Sub
End Class
