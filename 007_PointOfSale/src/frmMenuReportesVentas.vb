''' <summary>
''' A sales-reports menu form: on load it removes the Close command from its own system menu, and
''' each report button checks Usuario.Tipo before opening its report form. Type 1 can open every
''' report. Type 2 can open only the cash-count list and the electronic-invoice list. Any other type
''' gets an access-denied message. Each report is reached through its Visual Basic default instance
''' and opened as an MDI child of Form1.
''' </summary>
Public Class frmMenuReportesVentas
    ''' <summary>
    ''' These are Win32 calls used only at load. GetSystemMenu with bRevert False returns the
    ''' current system menu so it can be edited, rather than resetting it.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    Private Sub frmMenuReportesVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SysMenu As Integer
        Dim Success As Integer

        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        SysMenu = GetSystemMenu(Me.Handle, False) 'recupera el menu
        Success = RemoveMenu(SysMenu, &HF060, 0)
    End Sub

    Private Sub btnListaArqueos_Click(sender As Object, e As EventArgs) Handles btnListaArqueos.Click
        ' Or evaluates both sides, which is harmless here since each side only reads Tipo; types 1
        ' and 2 pass.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            ' MdiParent is set before Show so the report opens inside the Form1 window rather than
            ' as a separate top-level window.
            frmlistaArqueos.MdiParent = Form1
            frmlistaArqueos.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnVentasXfecha_Click(sender As Object, e As EventArgs) Handles btnVentasXfecha.Click
        ' Only type 1 passes this check, so type 2 users see the message here.
        If Usuario.Tipo = 1 Then
            frmReporteVentasXfecha.MdiParent = Form1
            frmReporteVentasXfecha.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnComprasXiva_Click(sender As Object, e As EventArgs) Handles btnComprasXiva.Click
        If Usuario.Tipo = 1 Then
            frmReporteVentasXiva.MdiParent = Form1
            frmReporteVentasXiva.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnVentasXcaja_Click(sender As Object, e As EventArgs) Handles btnVentasXcaja.Click
        If Usuario.Tipo = 1 Then
            frmReporteVentasXcaja.MdiParent = Form1
            frmReporteVentasXcaja.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnVentasXcliente_Click(sender As Object, e As EventArgs) Handles btnVentasXcliente.Click
        If Usuario.Tipo = 1 Then
            frmReporteVentasXcliente.MdiParent = Form1
            frmReporteVentasXcliente.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnGraficoVentas_Click(sender As Object, e As EventArgs) Handles btnGraficoVentas.Click
        If Usuario.Tipo = 1 Then
            frmGraficoVentasXfecha.MdiParent = Form1
            frmGraficoVentasXfecha.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnListaFacuraElectronica_Click(sender As Object, e As EventArgs) Handles btnListaFacuraElectronica.Click
        ' Same two-type rule as the cash-count list.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmReporteFacturaElectronica.MdiParent = Form1
            frmReporteFacturaElectronica.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' With Close taken out of the system menu, this button is the form's own way to close.
    ''' </summary>
    Private Sub cmdSalir_Click_1(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Cerrar ventana
        Close()
    End Sub
End Class
