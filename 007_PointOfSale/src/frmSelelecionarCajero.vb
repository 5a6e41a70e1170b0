' Lets the user pick a cashier from a combo box filled from the Cajeros table ordered by Id. On
' acceptance it loads that row into the shared Cajero object and opens frmMenuPrincipal as an MDI
' child of Form1. As in the waiter form, Close is removed from the system menu on load.
Imports MySql.Data.MySqlClient
Public Class frmSelelecionarCajero
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmSelelecionarCajero_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Elimina el control menu de la ventana
        Dim hMenu As Integer
        Dim Dic As Integer
        hMenu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dic = RemoveMenu(hMenu, &HF060, 0)
        Conectar()
        cargarCombo("Cajeros", "Id,Nombre", "order by Id", cmbCajeros)
        Desconectar()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Grabar As Boolean = False
        ' Cajero is replaced before the lookup, so an unmatched name leaves it as a fresh empty
        ' object rather than the previous cashier.
        Cajero = New clsCajeros
        Conectar()
        Dim dataReader As MySqlDataReader = buscar("Cajeros", "*", "where Nombre=?", New Object() {cmbCajeros.Text})

        If hayDatos(dataReader) Then
            dataReader.Read()
            ' Only the first returned row is read. The UCase recheck makes the match
            ' case-insensitive, so "ana" in the combo accepts a stored "Ana".
            If UCase(dataReader("Nombre")) = UCase(cmbCajeros.Text) Then
                Grabar = True
                Cajero.Id = dataReader("Id")
                Cajero.Nombre = dataReader("Nombre").ToString()
                Cajero.Cedula = dataReader("Cedula").ToString()
                Cajero.Telefono = dataReader("Telefono").ToString()
            End If
        End If
        Desconectar()
        ' The connection is closed before the main menu opens.
        If Grabar = True Then
            frmMenuPrincipal.MdiParent = Form1
            frmMenuPrincipal.Show()
            Me.Close()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
