''' <summary>
''' Shows the sale total, amount paid and change from the shared MontoFactura, MontoRecibido and
''' MontoVuelto, so those must already be set when it loads. Accepting, or pressing Escape, which
''' clicks the same button, clears the open sale screen picked by Val(ModoUso) 1, 2 or 3 and closes.
''' Any other value only closes.
''' </summary>
Public Class frmCambio

    Private Sub frmCambio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTotal.Text = Format(MontoFactura, "###,##0.00")
        lblPago.Text = Format(MontoRecibido, "###,##0.00")
        lblVuelto.Text = Format(MontoVuelto, "###,##0.00")
    End Sub

    ''' <summary>
    ''' Once the change is given, the sale screen of this terminal (configuracion.ModoUso) is
    ''' cleared for the next sale.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Select Case Val(ModoUso)
            Case 1
                If Application.OpenForms("frmFactura") IsNot Nothing Then frmFactura.LimpiarFactura()
            Case 2
                If Application.OpenForms("frmRestaurante") IsNot Nothing Then frmRestaurante.LimpiarFactura()
            Case 3
                If Application.OpenForms("frmGestionTactil") IsNot Nothing Then frmGestionTactil.LimpiarFactura()
        End Select
        Me.Close()
    End Sub

    Private Sub frmCambio_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then Call btnAceptar.PerformClick()
    End Sub
End Class
