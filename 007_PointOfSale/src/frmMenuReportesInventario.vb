''' <summary>
''' Menu form that opens inventory report and adjustment forms as child windows of Form1, after
''' checking the user's type in Usuario.Tipo. Type 1 can open every form here. Type 2 can open six
''' of them but not the inventory-value and profit reports. Any other type gets an "access denied"
''' message box instead. On load, the form removes Close from its system menu, and for type 3 it
''' hides Panel2.
''' </summary>
Public Class frmMenuReportesInventario
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmMenuReportesInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Passing 0 as bRevert returns a handle to the window's own editable copy of the system
        ' menu, so RemoveMenu changes this form only.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim A As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' Hiding Panel2 is only visual; each button handler below still checks Tipo itself.
        If Usuario.Tipo = 3 Then
            Panel2.Visible = False
        End If
    End Sub

    Private Sub btnValorInventario_Click(sender As Object, e As EventArgs) Handles btnValorInventario.Click
        ' Only type 1 passes; type 2 and every other type get the message.
        If Usuario.Tipo = 1 Then
            ' Setting MdiParent before Show opens the report inside Form1. The form is used
            ' through its default instance, so a second click while it is open shows that same
            ' form again.
            frmReporteInventarioValor.MdiParent = Form1
            frmReporteInventarioValor.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnProductosXproveedor_Click(sender As Object, e As EventArgs) Handles btnProductosXproveedor.Click
        ' Types 1 and 2 pass; 3 or any other value falls to the message box.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmReporteInventarioXproveedor.MdiParent = Form1
            frmReporteInventarioXproveedor.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnProductosXcategoria_Click(sender As Object, e As EventArgs) Handles btnProductosXcategoria.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmReporteInventarioXcategoria.MdiParent = Form1
            frmReporteInventarioXcategoria.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnMaxYMin_Click(sender As Object, e As EventArgs) Handles btnMaxYMin.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmReporteInventarioMaxyMin.MdiParent = Form1
            frmReporteInventarioMaxyMin.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnPedidiXproveedor_Click(sender As Object, e As EventArgs) Handles btnPedidiXproveedor.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmReporteInventarioPedido.MdiParent = Form1
            frmReporteInventarioPedido.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' This button is how the form is closed, since the title-bar Close command was removed on
        ' load.
        Close()
    End Sub

    Private Sub btnUtilidadXproducto_Click(sender As Object, e As EventArgs) Handles btnUtilidadXproducto.Click
        ' Limited to type 1, like the inventory-value report.
        If Usuario.Tipo = 1 Then
            frmReporteInventarioUtilidad.MdiParent = Form1
            frmReporteInventarioUtilidad.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnCodigosXproveedor_Click(sender As Object, e As EventArgs) Handles btnCodigosXproveedor.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmListaCodigosXproveedor.MdiParent = Form1
            frmListaCodigosXproveedor.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnAjusteInventario_Click(sender As Object, e As EventArgs) Handles btnAjusteInventario.Click
        ' Inventory adjustment uses the same type 1 or 2 rule as the reports.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmAjusteInventario.MdiParent = Form1
            frmAjusteInventario.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub
End Class
