''' <summary>
''' Menu form for purchase reports and XML forms, gating each option by Usuario.Tipo. Each button
''' checks the type, then either opens its target form as an MDI child of Form1 or shows the same
''' "no access" message. Tipo 1 can open every option; Tipo 2 can open only the download and XML
''' options. Load strips Close from the window's system menu and hides Panel2 for Tipo 3.
''' </summary>
Public Class frmMenuReportesCompras

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmMenuReportesCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hmenu As Integer
        Dim iresultado As Integer
        ' Passing 0 as bRevert returns this window's editable copy of the system menu rather than
        ' resetting it to the default.
        hmenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        iresultado = RemoveMenu(hmenu, &HF060, 0)

        ' Tipo 3 loses Panel2 entirely, while each button still runs its own type check.
        If Usuario.Tipo = 3 Then
            Panel2.Visible = False
        End If
    End Sub

    Private Sub btnComprasXfecha_Click(sender As Object, e As EventArgs) Handles btnComprasXfecha.Click
        ' The date, supplier, IVA and chart reports admit only Tipo 1, so Tipo 2 or 3 gets the
        ' message.
        If Usuario.Tipo = 1 Then

            ' MdiParent is set before Show so the default instance opens inside Form1; clicking
            ' again reuses the same instance while it is open.
            frmReporteComprasXfecha.MdiParent = Form1
            frmReporteComprasXfecha.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnComprasXproveedor_Click(sender As Object, e As EventArgs) Handles btnComprasXproveedor.Click
        If Usuario.Tipo = 1 Then
            frmReporteComprasXproveedor.MdiParent = Form1
            frmReporteComprasXproveedor.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnDEscargas_Click(sender As Object, e As EventArgs) Handles btnDEscargas.Click
        ' Downloads admit Tipo 1 or 2, and Or evaluates both comparisons.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmDescargaCorreos.MdiParent = Form1
            frmDescargaCorreos.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnComprasXiva_Click(sender As Object, e As EventArgs) Handles btnComprasXiva.Click
        If Usuario.Tipo = 1 Then
            frmReporteComprasXiva.MdiParent = Form1
            frmReporteComprasXiva.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Because Load removes the system-menu Close, this button is the form's own way to close.
        Me.Close()
    End Sub

    Private Sub btnCompraXml_Click(sender As Object, e As EventArgs) Handles btnCompraXml.Click
        ' The XML list follows the same Tipo 1 or 2 rule as downloads.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmListaXmlCompra.MdiParent = Form1
            frmListaXmlCompra.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnBuscarXML_Click(sender As Object, e As EventArgs) Handles btnBuscarXML.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmBuscarXmlCompra.MdiParent = Form1
            frmBuscarXmlCompra.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnGraficoCompras_Click(sender As Object, e As EventArgs) Handles btnGraficoCompras.Click
        If Usuario.Tipo = 1 Then
            frmGraficoComprasXfecha.MdiParent = Form1
            frmGraficoComprasXfecha.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

End Class
