' Looks up a product by the code typed into txtCodigo and shows its code, description, price,
' photo and a Code 128 barcode. Pressing Enter stores the trimmed code in Variables.PasaCodigo,
' calls ConsultasSQL.CargarDatosProducto, then reads the fields back from
' VariablesClases.Producto. On load, Close is removed from the system menu and the font list is
' filled from a Fuentes folder beside the executable.
Imports System.Data.OleDb

Public Class frmVerProducto

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer,
       ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
       ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private codbar As Boolean = False
    Private fuente As Font
    Private directorioFuentes As String

    Private Sub frmVerProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Passing 0 as bRevert returns the window's own system menu so that it can be changed.
        Dim Sistem_menu As Integer = GetSystemMenu(CInt(Me.Handle), 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim resultadoSubstraccion As Integer = RemoveMenu(Sistem_menu, &HF060, 0)

        'Cargando la lista de fuentes
        directorioFuentes = My.Application.Info.DirectoryPath & "\Fuentes"
        ' This must run after directorioFuentes is set, because the listing reads that field.
        CargarListaFuentes()

    End Sub

    Dim path, fileName, FolderDestino As String

    ''' <summary>
    ''' Always returns True. If the folder is missing, the combo stays empty, and any exception is
    ''' only shown in a message box.
    ''' </summary>
    Public Function CargarListaFuentes()
        Try
            Dim directorio As New System.IO.DirectoryInfo(directorioFuentes)
            If directorio.Exists Then
                Dim archivos As System.IO.FileInfo() = directorio.GetFiles()
                For Each elemento As System.IO.FileInfo In archivos
                    ' This comparison ignores case, so files whose extension is ".TTF" in any
                    ' casing are listed.
                    If String.Equals(elemento.Extension, ".TTF", StringComparison.OrdinalIgnoreCase) Then
                        cbxCodigos.Items.Add(elemento.Name)
                    End If
                Next
                ' Selecting the first entry means a font is chosen whenever any file was found.
                If cbxCodigos.Items.Count > 0 Then
                    cbxCodigos.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return True
    End Function

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            ' Marking the key handled keeps Enter from reaching the text box.
            e.Handled = True
            ' The code is passed to the query through the shared Variables field, so it must be
            ' set before CargarProducto.
            Variables.PasaCodigo = txtCodigo.Text.Trim
            CargarProducto()
        End If

    End Sub

    Public Sub CargarProducto()

        ConsultasSQL.CargarDatosProducto()
        txtCodigo.Text = VariablesClases.Producto.Codigo
        txtDetalle.Text = VariablesClases.Producto.Detalle
        ' The price is shown with two decimals, so 12.5 becomes "12.50".
        txtPrecio1.Text = VariablesClases.Producto.Pvp.ToString("0.00")
        txtFoto.Text = VariablesClases.Producto.Foto

        'Mostrar Imágen
        FolderDestino = Variables.FolderSalida
        ' The path parts are joined as plain strings, so FolderSalida must end with a backslash.
        FolderDestino += "Fotos\"

        Dim imagenAnterior As Image = PicFoto.Image
        If IO.File.Exists(FolderDestino & txtFoto.Text) Then
            Using imagenArchivo As Image = Image.FromFile(FolderDestino & txtFoto.Text)
                ' Copying into a new Bitmap lets the Using block dispose the file image without
                ' closing the displayed one.
                PicFoto.Image = New Bitmap(imagenArchivo)
            End Using
        Else
            PicFoto.Image = Nothing
        End If
        ' The old image is disposed only after PicFoto no longer refers to it.
        If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()

        CrearBarcode()
        txtCodigo.SelectAll()

    End Sub

    Public Sub CrearBarcode()

        ' With an empty code, the previous barcode image is left in place.
        If txtCodigo.Text <> String.Empty Then
            Dim altura As Integer
            If txtAlturaCodBar.Text = String.Empty Then
                altura = 50
            Else
                ' A non-numeric height, like an empty box, falls back to 50, the
                ' designer default.
                If Not Integer.TryParse(txtAlturaCodBar.Text, altura) Then altura = 50
            End If

            Dim code128 As Zen.Barcode.Code128BarcodeDraw = Zen.Barcode.BarcodeDrawFactory.Code128WithChecksum

            Me.picCodBar.Image = code128.Draw(Me.txtCodigo.Text, altura)

        End If

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
