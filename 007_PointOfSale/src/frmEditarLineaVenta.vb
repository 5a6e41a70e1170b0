''' <summary>
''' Edits one sale line for frmFactura, frmGestionTactil, frmRestaurante and frmEstimado. The caller
''' fills the boxes, shows this form with ShowDialog and copies the boxes back into its grid.
''' </summary>
Public Class frmEditarLineaVenta

    ' Valores con que abrió la línea; Salir los repone, así la línea vuelve sin cambios.
    Dim CantidadOriginal, PrecioOriginal, DescuentoOriginal, MontoDescuentoOriginal, ImporteOriginal As String

    Private Sub frmEditarLineaVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CantidadOriginal = txtCantidad.Text
        PrecioOriginal = txtPrecio.Text
        DescuentoOriginal = txtDescuento.Text
        MontoDescuentoOriginal = txtMontoDescuento.Text
        ImporteOriginal = txtImporte.Text
        txtCantidad.Focus()
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            EditarLinea()
            txtPrecio.Focus()
        End If
    End Sub

    Private Sub txtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            EditarLinea()
            txtDescuento.Focus()
        End If
    End Sub

    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            EditarLinea()
            btnAceptar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same line rule as the sale screens: the amount is quantity times price before discount and
    ''' tax, and the discount is a percentage of that amount. Example: 3 x 2.50 with 10 % gives an
    ''' amount of 7.50 and a discount of 0.75.
    ''' </summary>
    Private Function EditarLinea() As Boolean
        Dim dblCantidad As Double = 0
        Dim dblPrecio As Double = 0
        Dim dblDescuento As Double = 0
        Dim dblImporte As Double = 0
        Dim dblMontoDescuento As Double = 0

        If Not IsNumeric(txtCantidad.Text) Or Not IsNumeric(txtPrecio.Text) Or Not IsNumeric(txtDescuento.Text) Then
            MsgBox("Por favor, ingrese valores válidos.", MsgBoxStyle.Critical, "Error de entrada")
            Return False
        End If

        dblCantidad = CDbl(txtCantidad.Text)
        dblPrecio = CDbl(txtPrecio.Text)
        dblDescuento = CDbl(txtDescuento.Text)

        dblImporte = dblCantidad * dblPrecio
        dblMontoDescuento = (dblImporte * dblDescuento) / 100

        txtCantidad.Text = dblCantidad.ToString("0.00")
        txtPrecio.Text = dblPrecio.ToString("0.00")
        txtDescuento.Text = dblDescuento.ToString("0.00")
        txtMontoDescuento.Text = dblMontoDescuento.ToString("0.00")
        txtImporte.Text = dblImporte.ToString("0.00")
        Return True
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If EditarLinea() = False Then Exit Sub
        Me.Close()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        txtCantidad.Text = CantidadOriginal
        txtPrecio.Text = PrecioOriginal
        txtDescuento.Text = DescuentoOriginal
        txtMontoDescuento.Text = MontoDescuentoOriginal
        txtImporte.Text = ImporteOriginal
        Me.Close()
    End Sub
End Class
