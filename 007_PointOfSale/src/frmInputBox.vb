''' <summary>
''' Asks the quantity of the product shown in lblDetalle, leaves it in Variables.PasaCantidad and
''' adds the line through CargarProducto of the screen named by Variables.NombreForm (PasaCodigo
''' is already set by the caller).
''' </summary>
Public Class frmInputBox

    Private Sub frmInputBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCantidad.Text = "1"
        txtCantidad.SelectAll()
        txtCantidad.Focus()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Cantidad no es valida...!!!", "Atención", MessageBoxButtons.OK)
            txtCantidad.Focus()
            Exit Sub
        End If
        ' IsNumeric is checked first, so CDbl cannot throw here. Zero and negative amounts are
        ' turned away the same way.
        If CDbl(txtCantidad.Text) <= 0 Then
            MessageBox.Show("Cantidad no es valida...!!!", "Atención", MessageBoxButtons.OK)
            txtCantidad.Focus()
            Exit Sub
        End If

        PasaCantidad = CDbl(txtCantidad.Text)
        ' Any other NombreForm leaves PasaCantidad set but adds no line before the form closes.
        Select Case NombreForm
            Case "GestionTactil"
                frmGestionTactil.CargarProducto()
            Case "Restaurante"
                frmRestaurante.CargarProducto()
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by the digit keys and the point; the button's caption is the character added.
    ''' </summary>
    Private Sub btnNumero_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnPunto.Click
        ' On load the whole "1" is selected, so the first key replaces it: pressing 5 gives "5",
        ' not "15". Later keys append at the end.
        If txtCantidad.SelectionLength = txtCantidad.TextLength Then txtCantidad.Clear()
        txtCantidad.Text = txtCantidad.Text & CType(sender, Button).Text
        txtCantidad.SelectionStart = txtCantidad.TextLength
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        txtCantidad.Clear()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
