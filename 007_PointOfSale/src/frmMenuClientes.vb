Imports MySql.Data.MySqlClient
Public Class frmMenuClientes

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32 'Quitar menu de botones
    ''' <summary>
    ''' This view is kept at form level so the grid stays bound to it; each reload points it at a
    ''' new table.
    ''' </summary>
    Dim dv As New DataView

    Private Sub frmMenuClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim hMenu As Integer
        Dim iR As Integer
        hMenu = GetSystemMenu(Me.Handle, 0) 'Quitar menu de botones
        ' &HF060 is the Win32 close command (SC_CLOSE) and flag 0 removes it by command, which
        ' disables the title-bar X, so the form closes through cmdSalir.
        iR = RemoveMenu(hMenu, &HF060, 0)

        CargarClientes()


    End Sub

    Private Sub cmdProductos_Click(sender As Object, e As EventArgs) Handles cmdProductos.Click
        frmRegistroClientes.MdiParent = Form1
        frmRegistroClientes.Show()
    End Sub

    Private Sub cmdReportes_Click(sender As Object, e As EventArgs) Handles cmdReportes.Click

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Public, so the grid can be reloaded from outside this form.
    ''' </summary>
    Public Sub CargarClientes()

        Try

            Conectar()
            Dim dscliente As New DataSet
            ' FormatoGrilla styles columns by position, so this column order must match indices 0
            ' to 3 there.
            Dim daclientes As New MySqlDataAdapter("SELECT Id,NombreComercial,Telefono,CorreoElectronico FROM Clientes order by Id ", Conexion)
            daclientes.Fill(dscliente)

            dv.Table = dscliente.Tables(0)
            dgFacturas.DataSource = dv
            ' The row count is read from the grid after binding.
            Label3.Text = dgFacturas.RowCount
            FormatoGrilla()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The connection is closed whether Fill succeeds or fails; on failure the grid keeps
            ' its old data.
            Desconectar()
        End Try


    End Sub

    Private Sub FormatoGrilla()
        'Formato a la grilla
        With dgFacturas
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Headers and widths are set by index, so a changed SELECT shifts every label; the
            ' widths total 920 pixels.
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
