' Inventory menu form: on load it removes Close from the window menu and fills a grid with each
' product's code, detail, three prices and stock, read from MySQL, then shows how many rows the
' grid holds. The buttons open other forms as MDI children of Form1, but only when Usuario.Tipo is
' in the set each button allows; any other value gets a "no access" message. CargarProductos binds
' the grid first and then calls FormatoGrilla. That order matters because the formatting reaches
' columns 0 to 5 by index, and those columns only exist once the grid is bound.
Imports MySql.Data.MySqlClient

Public Class frmMenuInventario
    ''' <summary>
    ''' Kept for the form's lifetime, so each reload only swaps dv.Table and the grid stays bound to
    ''' the same view.
    ''' </summary>
    Dim dv As DataView = New DataView
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmMenuInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bRevert 0 returns the window menu copy that can be changed; 0 (MF_BYCOMMAND) makes &HF060
        ' the command id of Close (SC_CLOSE), not a position.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' With Close (SC_CLOSE) gone from the window menu, the title-bar close button is greyed,
        ' which leaves cmdSalir as the way to close the form.
        Dim X As Integer = RemoveMenu(hMenu, &HF060, 0)
        CargarProductos()
    End Sub

    Private Sub cmdProductos_Click(sender As Object, e As EventArgs) Handles cmdProductos.Click
        ' Only types 1 and 2 may register products; any other value, 3 included, gets the message.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmRegistroProductos.MdiParent = Form1
            frmRegistroProductos.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdFamilia_Click(sender As Object, e As EventArgs) Handles cmdFamilia.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmRegistroCategorias.MdiParent = Form1
            frmRegistroCategorias.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Public so other screens can reload the list; any exception is caught here and shown in a message.
    ''' </summary>
    Public Sub CargarProductos()
        Try
            Conectar()
            Dim myAdapter As New MySqlDataAdapter("SELECT Productos.Codigo, Productos.Detalle, Productos.Precio1, Productos.Precio2, Productos.Precio3, Productos.Existencia FROM Productos",
                                                  Conexion)
            Dim mySet As New DataSet
            myAdapter.Fill(mySet)
            ' Fill puts the query into a single table at Tables(0), with columns in SELECT order:
            ' Codigo, Detalle, Precio1, Precio2, Precio3, Existencia. FormatoGrilla relies on that
            ' order.
            dv.Table = mySet.Tables(0)
            dgFacturas.DataSource = dv
            Label3.Text = dgFacturas.RowCount
            Desconectar()
            ' Runs after binding because the grid's columns are generated when DataSource is set;
            ' before that, Columns(0) would not exist.
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los productos: " & ex.Message, "Atención", MessageBoxButtons.OK)
        End Try
    End Sub
    ''' <summary>
    ''' Assumes the six columns in the order of CargarProductos' SELECT; adding or moving a selected
    ''' column shifts every index below.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgFacturas
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Precio 1"
            .Columns(3).HeaderText = "Precio 2"
            .Columns(4).HeaderText = "Precio 3"
            .Columns(5).HeaderText = "Existencia"

            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' This format is replaced further down by "#,##0.00", so stock such as 1234.5 shows as
            ' "1,234.50".
            .Columns(5).DefaultCellStyle.Format = "0.00"

            .Columns(0).Width = 120
            .Columns(1).Width = 393
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 80

            ' The last assignment wins, so column 5 ends up BottomRight rather than the
            ' MiddleRight set above.
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Columns(2).DefaultCellStyle.Format = "#,##0.00"
            .Columns(3).DefaultCellStyle.Format = "#,##0.00"
            .Columns(4).DefaultCellStyle.Format = "#,##0.00"
            .Columns(5).DefaultCellStyle.Format = "#,##0.00"

            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 80

        End With

    End Sub

    Private Sub cmdDevolucion_Click(sender As Object, e As EventArgs) Handles cmdDevolucion.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdEtiquetaUno_Click(sender As Object, e As EventArgs) Handles cmdEtiquetaUno.Click
        ' Label printing is also open to type 3, unlike the other buttons.
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Or Usuario.Tipo = 3 Then
            frmEtiquetaXcompra.MdiParent = Form1
            frmEtiquetaXcompra.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdReportes_Click(sender As Object, e As EventArgs) Handles cmdReportes.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            frmMenuReportesInventario.MdiParent = Form1
            frmMenuReportesInventario.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub cmdKardex_Click(sender As Object, e As EventArgs) Handles cmdKardex.Click
        ' Kardex is limited to type 1 only.
        If Usuario.Tipo = 1 Then
            frmKardex.MdiParent = Form1
            frmKardex.Show()
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub
End Class
