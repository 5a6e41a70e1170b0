' Shows a grid of product buttons read from the codigoplus table and passes the chosen product and
' quantity to the form that opened it. LlenaBoton rebuilds the FlowLayoutPanel, filtering by
' category or by a Detalle prefix depending on the shared NombreForm value, and wires each button
' to btn_done_clicked. The click handler reads the row again by Codigo, asks for a quantity, fills
' frmRestaurante or frmFactura, and calls their CargarProducto and AgregarLineaDetalle before
' closing. Each database step opens and closes the shared Conexion through ConexionDB.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class frmListaPlus
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmListaPlus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A bRevert of 0 returns the window's current system menu for editing rather than
        ' restoring the default one.
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim remove As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' The grid is filled once on load and again on every change to txtBuscar.
        LlenaBoton()
    End Sub

    Sub LlenaBoton()
        Dim IngName As String
        Dim IngPath As String
        Dim Carpeta = FolderSalida + "Fotos\"
        ' The loop walks backwards so removing a control does not shift the indexes still to
        ' visit. Each button owns its Font and Bitmap, so both are disposed here to release them
        ' before the grid is rebuilt.
        For i As Integer = FlowLayoutPanel1.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = FlowLayoutPanel1.Controls(i)
            Dim fntOld As Font = ctl.Font
            Dim imgOld As Image = ctl.BackgroundImage
            FlowLayoutPanel1.Controls.Remove(ctl)
            ctl.Dispose()
            If imgOld IsNot Nothing Then imgOld.Dispose()
            fntOld.Dispose()
        Next
        FlowLayoutPanel1.Controls.Clear()

        Try
            ConexionDB.Conectar()
            Dim consulta As String = ""
            Dim comando As New MySqlCommand()
            If NombreForm = "Tactil" Then
                consulta = "SELECT codigoplus.Codigo, codigoplus.Detalle, codigoplus.Foto, productos.IdCategoria
                                        FROM productos 
                                        INNER JOIN codigoplus ON productos.Codigo = codigoplus.Codigo
                                        WHERE productos.IdCategoria=@IdCategoria"
                ' The Tactil query lists every codigoplus product whose productos row is in the
                ' shared CodigoCategoria.
                comando.Parameters.AddWithValue("@IdCategoria", CStr(CodigoCategoria))
            ElseIf NombreForm = "Factura" Then
                consulta = "select * from codigoplus where Detalle like @Buscar LIMIT 48"
                ' This is a prefix match, so typing "cho" searches "cho%". An empty box matches
                ' every Detalle, and LIMIT caps the grid at 48 buttons.
                comando.Parameters.AddWithValue("@Buscar", txtBuscar.Text & "%")
            End If
            comando.CommandText = consulta
            comando.Connection = Conexion

            Dim adaptador As New MySqlDataAdapter(comando)
            Dim ds As New DataSet
            adaptador.Fill(ds)
            ' With no matching rows the panel is simply left empty.
            If ds.Tables(0).Rows.Count > 0 Then

                Dim btn_done As New Button
                For Each row As DataRow In ds.Tables(0).Rows
                    btn_done = New Button
                    Dim fnt As Font = New Font("Verdana", 8, FontStyle.Bold)
                    ' Mid keeps only the first 18 characters, so a 25-character Detalle shows its
                    ' first 18 on the 110×110 button.
                    btn_done.Text = Mid(row("Detalle"), 1, 18)
                    ' The Codigo kept in Tag is what the click handler uses to find the row again.
                    btn_done.Tag = row("Codigo")
                    btn_done.Width = 110
                    btn_done.Height = 110
                    btn_done.BackgroundImageLayout = ImageLayout.Zoom
                    btn_done.Font = fnt
                    btn_done.ForeColor = Color.Black
                    btn_done.BackColor = Color.White
                    btn_done.TextAlign = ContentAlignment.TopLeft
                    ' Foto holds a file name under FolderSalida\Fotos\. If the file is missing,
                    ' the button shows only its text.
                    IngName = row("Foto").ToString
                    IngPath = Carpeta + IngName
                    If System.IO.File.Exists(IngPath) Then
                        Using fs As New FileStream(IngPath, FileMode.Open, FileAccess.Read)
                            Using img As Image = Image.FromStream(fs)
                                ' Image.FromStream needs its stream open for the image's lifetime,
                                ' so a Bitmap copy is taken and the stream and file can be closed.
                                btn_done.BackgroundImage = New Bitmap(img)
                            End Using
                        End Using
                    End If
                    FlowLayoutPanel1.Controls.Add(btn_done)
                    AddHandler btn_done.Click, AddressOf btn_done_clicked
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub btn_done_clicked(sender As Object, e As EventArgs)
        Try
            ConexionDB.Conectar()
            Dim ds As New DataSet
            Dim coddeta As String = CType(sender, Button).Tag
            Dim comando As New MySqlCommand("select * from CodigoPlus where Codigo=@Codigo", Conexion)
            comando.Parameters.AddWithValue("@Codigo", coddeta)
            Dim ad2 As New MySqlDataAdapter(comando)
            ad2.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    Dim NumeroCantidad As Double = 0
                    ' The InputBox suggests 1. Cancel returns an empty string, which fails
                    ' TryParse and gives the invalid-entry message.
                    Dim Cantidad As String = InputBox("Inserte la cantidad deseada", row("Detalle"), 1)
                    Dim ok = Double.TryParse(Cantidad, NumeroCantidad)
                    If Not ok Then
                        MsgBox("Entrada Inválida")
                    Else
                        ' The restaurant form takes the quantity as a Double property, while the
                        ' invoice form takes it through its txtCantidad text box.
                        If NombreForm = "Tactil" Then
                            frmRestaurante.txtCodigo.Text = row("Codigo")
                            PasaCodigo = row("Codigo")
                            frmRestaurante.Cantidad = NumeroCantidad
                            frmRestaurante.CargarProducto()
                            frmRestaurante.AgregarLineaDetalle()
                            ' Closing here ends the dialog after the first row is added.
                            Me.Close()

                        ElseIf NombreForm = "Factura" Then
                            frmFactura.txtCodigo.Text = row("Codigo")
                            PasaCodigo = row("Codigo")
                            frmFactura.txtCantidad.Text = NumeroCantidad
                            frmFactura.CargarProducto()
                            frmFactura.AgregarLineaDetalle()
                            Me.Close()
                        End If

                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub


    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        LlenaBoton()
    End Sub
End Class
