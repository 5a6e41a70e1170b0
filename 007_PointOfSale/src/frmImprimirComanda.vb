''' <summary>
''' Saves the current table's order (temp/tempdetalle through frmRestaurante) and prints it on the
''' kitchen printer (configuracion.ImpresoraCocina). frmRestaurante.btnComanda_Click fills
''' Comanda, Mesa, Zona and Mesero before showing this form.
''' </summary>
Public Class frmImprimirComanda

    Private Sub frmImprimirComanda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMesa.Text = "Mesa : " & Mesa.Id
        lblMesero.Text = "Mesero : " & Mesero.Id
        txtNota.Text = ""
        txtNota.Focus()
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        btnImprimir.Enabled = False
        Comanda.Nota = txtNota.Text.Trim()

        ' Una mesa con orden abierta suma las nuevas líneas; si no, se crea la orden.
        frmRestaurante.BuscaComanda()
        If Respuesta = True Then
            frmRestaurante.EditaComanda()
        Else
            frmRestaurante.NuevaComanda()
        End If

        Try
            frmRestaurante.PrintComanda()
        Catch ex As Exception
            MessageBox.Show("No se pudo imprimir la comanda en " & ImpresoraCocina & " : " & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        frmRestaurante.LimpiarFactura()
        frmRestaurante.LlenaBotonMesas()
        Me.Close()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
