' Lets the user pick a printer. On load, it removes Close from the window's system menu, lists
' every installed printer in the combo box, and shows the default printer. Choosing an entry
' writes that printer's name to PasaCodigo, and the Exit button closes the form.
Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.InteropServices

Public Class frmListaImpresoras
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Int32, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Int32, ByVal bRevert As Int32) As Int32
    Private Sub frmListaImpresoras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lngHwnd As Int32
        ' Passing 0 for bRevert returns the window's editable copy of the system menu, instead of
        ' restoring the default menu.
        lngHwnd = GetSystemMenu(Me.Handle, 0&)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim lRetVal As Int32 = RemoveMenu(lngHwnd, &HF060, 0)
        CargarImpresoras()
    End Sub
    Private Sub CargarImpresoras()
        Dim Prn As String
        Dim pd As New PrintDocument
        ' A freshly created PrintDocument targets the default printer, so PrinterName gives the
        ' default printer's name.
        Dim psdName = pd.PrinterSettings.PrinterName
        For Each Prn In Drawing.Printing.PrinterSettings.InstalledPrinters
            comImpresora.Items.Add(Prn)
        Next
        comImpresora.Text = psdName
    End Sub


    Private Sub comImpresora_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comImpresora.SelectedIndexChanged
        ' The chosen printer's name is passed through PasaCodigo.
        PasaCodigo = comImpresora.Text
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub
End Class
