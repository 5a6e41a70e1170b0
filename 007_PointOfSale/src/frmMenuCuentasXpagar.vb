' Lists purchases whose state is "Pendiente", each joined to its supplier's trade name, in a grid,
' and opens the payment forms as MDI children of Form1. CargarDatos fills a DataView that the grid
' is bound to, then FormatoGrilla labels and sizes the columns by position, so the SELECT's column
' order and the formatting must match. Load removes Close from the system menu, which leaves the
' Salir button as the form's way out.
Imports MySql.Data.MySqlClient

Public Class frmMenuCuentasXpagar

    ''' <summary>
    ''' Kept at form level so every reload swaps in the new table under the same grid binding.
    ''' </summary>
    Dim dv As New DataView

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmMenuCuentasXpagar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sMenu As Integer
        sMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim i As Integer = RemoveMenu(sMenu, &HF060, 0)
        CargarDatos()
    End Sub

    Public Sub CargarDatos()
        Dim Estado As String
        Estado = "Pendiente"
        ' The connection opens before the Try, and the Finally closes it even when Fill throws.
        ConexionDB.Conectar()
        Try
            Dim da As New MySqlDataAdapter("SELECT Compra.Id, Proveedores.NombreComercial, Compra.MedioPago, Compra.Fecha, Compra.Estado, Compra.Total
                                            FROM Proveedores INNER JOIN Compra ON Proveedores.Id = Compra.IdProveedor
                                            WHERE Compra.Estado=@Estado", ConexionDB.Conexion)
            da.SelectCommand.Parameters.AddWithValue("@Estado", Estado)
            Dim ds As New DataSet()
            da.Fill(ds)
            ' Fill produces one table from the single SELECT.
            dv.Table = ds.Tables(0)
            dgFacturas.DataSource = dv
            FormatoGrilla()
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Indexes 0 to 5 follow the SELECT's column order, so reordering the query would mislabel
    ''' columns. "Fecha" is found by name because the bound columns take the result's column names.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgFacturas
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Compra"
            .Columns(1).HeaderText = "Proveedor"
            .Columns(2).HeaderText = "Tipo"
            .Columns(3).HeaderText = "Fecha"
            .Columns(4).HeaderText = "Estado"
            .Columns(5).HeaderText = "Total"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' For example, 1234.5 shows as 1,234.50 under an en-US culture.
            .Columns(5).DefaultCellStyle.Format = "#,0.00"
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(0).Width = 110
            .Columns(1).Width = 315
            .Columns(2).Width = 160
            .Columns(3).Width = 100
            .Columns(4).Width = 90
            .Columns(5).Width = 120
        End With
    End Sub

    Private Sub cmdPagoVarias_Click(sender As Object, e As EventArgs) Handles cmdPagoVarias.Click
        ' Uses the default form instance, so repeated clicks show the same window.
        frmPagoFacturasCompra.MdiParent = Form1
        frmPagoFacturasCompra.Show()
    End Sub

    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        frmListaComprasCredito.MdiParent = Form1
        frmListaComprasCredito.Show()
    End Sub

    Private Sub cmdBalance_Click(sender As Object, e As EventArgs) Handles cmdBalance.Click

    End Sub

    ''' <summary>
    ''' This is the form's close path, since Close was taken off the system menu at load.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
