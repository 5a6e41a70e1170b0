Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.InteropServices


Public Class frmListaImpresorasCompartidas
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Int32, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Int32, ByVal bRevert As Int32) As Int32
    Private Sub frmListaImpresorasCompartidas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lngHwnd As Int32
        lngHwnd = GetSystemMenu(Me.Handle, 0&)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim lRetVal As Int32 = RemoveMenu(lngHwnd, &HF060, 0)
        CargarImpresoras()
        Try
            CargarImpresorasCompartidas()
        Catch ex As NotImplementedException
            ' Without WMI (as under Mono) the shared flag cannot be read, so every installed
            ' printer stays listed.
            CargarImpresoras()
        End Try
    End Sub
    Private Sub CargarImpresoras()
        Dim Prn As String
        Dim pd As New PrintDocument
        Dim psdName = pd.PrinterSettings.PrinterName
        For Each Prn In Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbImpresoras.Items.Add(Prn)
        Next
        ' This must come after filling the list, since a name not in the list selects nothing.
        cmbImpresoras.Text = psdName
    End Sub

    Private Sub CargarImpresorasCompartidas()
        ' Clearing first makes this replace the full printer list instead of appending to it.
        cmbImpresoras.Items.Clear()

        ' Consulta WMI que obtiene todas las impresoras instaladas
        Dim query As String = "SELECT * FROM Win32_Printer"
        Dim searcher As New System.Management.ManagementObjectSearcher(query)

        ' Iterar a través de las impresoras obtenidas
        For Each printer As System.Management.ManagementObject In searcher.Get()
            ' Verificamos si la impresora está compartida
            If printer("Shared") = True Then
                cmbImpresoras.Items.Add(printer("Name").ToString())
            End If
        Next

        ' Seleccionar la primera impresora de la lista
        If cmbImpresoras.Items.Count > 0 Then
            cmbImpresoras.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' This fires only when the user picks an entry, not when code preselects one, so PasaCodigo
    ''' stays unchanged unless the user chooses a printer.
    ''' </summary>
    Private Sub cmbImpresoras_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbImpresoras.SelectionChangeCommitted
        PasaCodigo = cmbImpresoras.Text
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub
End Class
