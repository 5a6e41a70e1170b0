Imports MySql.Data.MySqlClient

''' <summary>
''' Shows pending invoices in a grid, listing customer, payment method, date, status and total. On
''' load it removes Close from the window's system menu, then fills the grid. CargarDatos queries
''' the database and binds the result through the form-level DataView, and FormatoGrilla then
''' formats the generated columns. The buttons open other forms as MDI children of Form1 or close
''' this form.
''' </summary>
Public Class frmMenuCuentasXcobrar

    ''' <summary>
    ''' With bRevert 0 the call returns the window's own copy of the system menu, so RemoveMenu can
    ''' edit it.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Dim dv As New DataView

    Private Sub frmMenuCuentasXcobrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dim result As Integer = RemoveMenu(hMenu, &HF060, 0)

        CargarDatos()

    End Sub

    ''' <summary>
    ''' Public, so another form can call it to refresh the list. The connection is closed in Finally
    ''' even when Fill throws.
    ''' </summary>
    Public Sub CargarDatos()
        Dim tablacxc As String = "Pendiente"
        ConexionDB.Conectar()
        Try
            ' The inner join leaves out pending invoices whose IdCliente has no matching customer row.
            Dim da As New MySqlDataAdapter("SELECT Factura.Id, Clientes.NombreComercial, Factura.MedioPago, Factura.Fecha, Factura.Estado, Factura.Total
                                            FROM Clientes INNER JOIN Factura ON Clientes.Id = Factura.IdCliente
                                            WHERE Factura.Estado=@estado", ConexionDB.Conexion)
            ' The status is passed as a parameter, so only rows whose Estado equals "Pendiente"
            ' are returned.
            da.SelectCommand.Parameters.AddWithValue("@estado", tablacxc)

            Dim dt As New DataSet
            da.Fill(dt)
            ' The same DataView is reused, so each reload replaces the grid's rows.
            dv.Table = dt.Tables(0)
            dgFacturas.DataSource = dv
            ' Runs after binding because the columns only exist once DataSource is set. Its column
            ' indexes follow the SELECT column order.
            FormatoGrilla()
        Finally
            ConexionDB.Desconectar()
        End Try

    End Sub

    Private Sub FormatoGrilla()

        With Me.dgFacturas

            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Factura"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Tipo"
            .Columns(3).HeaderText = "Fecha"
            .Columns(4).HeaderText = "Estado"
            .Columns(5).HeaderText = "Total"

            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Example: 1234.5 shows as "1,234.50" under an en-US culture.
            .Columns(5).DefaultCellStyle.Format = "#,0.00"
            ' "Fecha" is the column name the query returns for Factura.Fecha.
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(0).Width = 110
            .Columns(1).Width = 315
            .Columns(2).Width = 160
            .Columns(3).Width = 100
            .Columns(4).Width = 90
            .Columns(5).Width = 120

        End With

    End Sub

    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        ' The form's default instance is made an MDI child of Form1 before it is shown.
        frmListaFacturasCredito.MdiParent = Form1
        frmListaFacturasCredito.Show()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' This still closes the form, because only the system menu item was removed.
        Me.Close()
    End Sub


    Private Sub cmdPagoVarias_Click(sender As Object, e As EventArgs) Handles cmdPagoVarias.Click
        frmPagoFacturasVenta.MdiParent = Form1
        frmPagoFacturasVenta.Show()

    End Sub


End Class
