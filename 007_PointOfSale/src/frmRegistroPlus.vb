Imports MySql.Data.MySqlClient

''' <summary>
''' Edits one product's row in codigoplus, keyed by Codigo. As far as this form goes there is one
''' row per product code: Guardar updates a row it finds and inserts only when it finds none.
''' </summary>
Public Class frmRegistroPlus
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' frmRegistroProductos fills txtCodigo, txtDetalle and txtFoto after Show.
    ''' </summary>
    Private Sub frmRegistroPlus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' Removes Close from the system menu by command id, so btnSalir is left as the way to
        ' close the form.
        Dim x As Integer = RemoveMenu(hMenu, &HF060, 0)
    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged
        ' Borrar is offered only for a product that already has a quick key.
        btnBorrar.Enabled = False
        ' A blank code leaves Borrar off without running a query.
        If txtCodigo.Text.Trim = "" Then Exit Sub
        Conectar()
        Dim dr As MySqlDataReader = buscar("codigoplus", "Id", "where Codigo = ?", txtCodigo.Text.Trim)
        btnBorrar.Enabled = hayDatos(dr)
        ' The Nothing check covers buscar giving back no reader. The reader is closed before
        ' disconnecting.
        If dr IsNot Nothing Then dr.Close()
        Desconectar()
    End Sub

    ''' <summary>
    ''' Saves the product's quick key: the touch and restaurant screens show Detalle (first 18
    ''' characters) on the button and FolderSalida\Fotos\Foto as its image.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If txtCodigo.Text.Trim = "" Then
            MessageBox.Show("No hay un producto seleccionado...")
            Exit Sub
        End If
        If txtDetalle.Text.Trim = "" Then
            MsgBox("Si requiere algun dato.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Conectar()
        Dim dr As MySqlDataReader = buscar("codigoplus", "Id", "where Codigo = ?", txtCodigo.Text.Trim)
        Dim existe As Boolean = hayDatos(dr)
        ' A MySqlDataReader still open on a connection blocks further commands on it, so closing
        ' it here lets the write that follows run.
        If dr IsNot Nothing Then dr.Close()
        Dim n As Integer
        If existe Then
            ' For the update, the SET values (Detalle, Foto) come first and the code comes last
            ' for the where.
            n = actualizar("codigoplus", "Detalle,Foto", "where Codigo = ?", New Object() {txtDetalle.Text.Trim, txtFoto.Text.Trim, txtCodigo.Text.Trim})
        Else
            n = agregar("codigoplus", "Codigo,Detalle,Foto", New Object() {txtCodigo.Text.Trim, txtDetalle.Text.Trim, txtFoto.Text.Trim})
        End If
        Desconectar()
        ' Only when n is greater than zero is Borrar enabled and the confirmation shown; otherwise
        ' the save ends silently.
        If n > 0 Then
            btnBorrar.Enabled = True
            MessageBox.Show("Registro guardado...", "Aviso")
        End If
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        If txtCodigo.Text.Trim = "" Then Exit Sub
        Conectar()
        Eliminar("codigoplus", "where Codigo = ?", New Object() {txtCodigo.Text.Trim})
        Desconectar()
        ' The key for this code was just deleted, so Borrar goes off until the next save.
        btnBorrar.Enabled = False
        MessageBox.Show("Registro eliminado...", "Aviso")
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
