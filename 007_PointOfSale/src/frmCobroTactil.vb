''' <summary>
''' Takes payment for a touch-screen sale: the amount is typed, or built from keypad buttons, in
''' txtPago. CalcularVuelto zeroes the shared MontoFactura, MontoRecibido and MontoVuelto, then
''' fills them and sets Resp only when the payment is numeric and not below lblTotal; for example, a
''' total of 1500.00 and a payment of 2000 leave 500.00 change. Cobrar repeats that check and
''' disables both pay buttons. It stops if StateStr reads TimedOut after VerificarConexionServidor.
''' Otherwise the screen named by NombreForm saves, and prints if asked, before frmCambio opens.
''' Cancel clears that screen's sale after a yes, and F9 to F12 press save, print, back and cancel.
''' </summary>
Public Class frmCobroTactil

    Dim Valor1 As Double
    Dim Valor2 As Double
    Dim Resp As Boolean = False

    Private Sub txtPago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPago.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            CalcularVuelto()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as frmCobro: the payment must be a number not below the total; the change is
    ''' shown in lblVuelto and left in MontoVuelto for frmCambio.
    ''' </summary>
    Private Sub CalcularVuelto()

        MontoFactura = 0
        MontoRecibido = 0
        MontoVuelto = 0
        Resp = False
        lblVuelto.Text = "0.00"

        If Not IsNumeric(txtPago.Text) Then
            MessageBox.Show("Monto no es valido...!!!", "Atención", MessageBoxButtons.OK)
            txtPago.Focus()
            Exit Sub
        End If

        Valor1 = CDbl(lblTotal.Text)
        Valor2 = CDbl(txtPago.Text)

        MontoFactura = CDbl(Format(Valor1, "###,##0.00"))
        MontoRecibido = CDbl(Format(Valor2, "###,##0.00"))

        If Val(MontoRecibido) < Val(MontoFactura) Then
            MessageBox.Show("El valor del pago es Insuficiente...!!!", "Atención", MessageBoxButtons.OK)
            txtPago.Focus()
            Exit Sub
        End If

        MontoVuelto = MontoRecibido - MontoFactura
        txtPago.Text = Format(Valor2, "###,##0.00")
        lblVuelto.Text = Format(MontoVuelto, "###,##0.00")
        Resp = True
        cmdImprimir.Focus()

    End Sub

    ''' <summary>
    ''' Saves (and prints) through the sale screen named by Variables.NombreForm, then shows the
    ''' change.
    ''' </summary>
    Private Sub Cobrar(ByVal Imprimir As Boolean)
        CalcularVuelto()
        If Resp = False Then Exit Sub

        cmdGuardar.Enabled = False
        cmdImprimir.Enabled = False
        VerificarConexionServidor()
        If StateStr = "TimedOut" Then
            MessageBox.Show("Error de conexion al servidor Forms Cobro  : ", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Try
            Select Case NombreForm
                Case "GestionTactil"
                    frmGestionTactil.GuardarFactura()
                    If Imprimir Then frmGestionTactil.PrintTiquete()
                Case "Restaurante"
                    frmRestaurante.GuardarFactura()
                    If Imprimir Then frmRestaurante.PrintTiquete()
            End Select
            frmCambio.MdiParent = Form1
            frmCambio.lblOperacion.Text = Me.lblOperacion.Text
            frmCambio.Show()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Se produjo un error Forms Cobro : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        Cobrar(False)
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Cobrar(True)
    End Sub

    Private Sub cmdVolver_Click(sender As Object, e As EventArgs) Handles cmdVolver.Click
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        If MsgBox("En verdad desea borrar factura?", vbYesNo + vbQuestion, "Aviso!") = vbYes Then
            Select Case NombreForm
                Case "GestionTactil"
                    frmGestionTactil.LimpiarFactura()
                Case "Restaurante"
                    frmRestaurante.LimpiarFactura()
            End Select
            Me.Close()
        End If
    End Sub

    Private Sub btnNumero_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnPunto.Click
        txtPago.Text = txtPago.Text & CType(sender, Button).Text
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        txtPago.Clear()
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        CalcularVuelto()
    End Sub

    Private Sub frmCobroTactil_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.F9 Then Call cmdGuardar.PerformClick()
        If e.KeyData = Keys.F10 Then Call cmdImprimir.PerformClick()
        If e.KeyData = Keys.F11 Then Call cmdVolver.PerformClick()
        If e.KeyData = Keys.F12 Then Call cmdCancelar.PerformClick()
    End Sub
End Class
