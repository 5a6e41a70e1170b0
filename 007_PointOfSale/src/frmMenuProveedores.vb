' On load, the form removes Close from its system menu and shows the supplier table in a grid;
' buttons open the supplier registration form inside Form1 or close this form. CargarProveedores
' opens the shared connection, fills a DataSet through a MySQL adapter, binds it to the grid
' through the form-level view, shows the row count, formats the grid, then disconnects.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Public Class frmMenuProveedores


    ''' <summary>
    ''' Kept at form level so the grid keeps one data source; each reload only swaps the view's
    ''' Table.
    ''' </summary>
    Dim dv As New DataView

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmMenuProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim lngResult As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        lngResult = RemoveMenu(hMenu, &HF060, 0)

        CargarProveedores()
    End Sub

    Private Sub cmdProductos_Click(sender As Object, e As EventArgs) Handles cmdProductos.Click

        ' This uses the default instance, so repeated clicks show the same registration form.
        With frmRegistroProveedores
            .MdiParent = Form1
            .Show()
        End With
    End Sub

    Private Sub cmdReportes_Click(sender As Object, e As EventArgs) Handles cmdReportes.Click

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    Sub CargarProveedores()

        Conectar()

        Dim da As New MySqlDataAdapter("SELECT Id,NombreComercial,Telefono,CorreoElectronico FROM Proveedores order by Id ", Conexion)

        Dim ds As New DataSet
        da.Fill(ds)

        dv.Table = ds.Tables(0)
        dgFacturas.DataSource = dv

        Label3.Text = dgFacturas.RowCount

        FormatoGrilla()
        ' The DataSet holds the rows in memory, so the grid stays filled after disconnecting.
        Desconectar()
    End Sub

    Private Sub FormatoGrilla()

        With dgFacturas

            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Indexes follow the SELECT column order (Id, NombreComercial, Telefono,
            ' CorreoElectronico), so reordering the query mislabels these columns.
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Telefono"
            .Columns(3).HeaderText = "Correo"

            .Columns(0).Width = 110
            .Columns(1).Width = 410
            .Columns(2).Width = 100
            .Columns(3).Width = 300

        End With

    End Sub
End Class
