' Prints price labels for the lines of one purchase. CargarFactura fills LvDetalle with code,
' description and price for the purchase id held in PasaCodigo. cmdGenerarEtiqueta then walks the
' checked rows, copying each into the text boxes and building a Code 128 image in picCodBar. It
' then prints one page per row, and print_PrintPage draws that page from those same controls.
' Barcode fonts are listed from a Fuentes folder beside the executable, and the selected one is
' loaded into the shared fuente field.
Imports MySql.Data.MySqlClient
Imports Zen.Barcode
Imports System.Drawing.Imaging

Public Class frmEtiquetaXcompra


    ''' <summary>
    ''' Filled row by row in CargarFactura; cmdGenerarEtiqueta declares its own local Pvp, which
    ''' hides this field.
    ''' </summary>
    Private Pvp As Double = 0.0

    Dim codbar As Boolean = False

    ''' <summary>
    ''' Font built by CargarFuente from the file chosen in cbxCodigos, at 30 points;
    ''' GenerarCodigoBarras applies it to lblCodigo.
    ''' </summary>
    Dim fuente As Font

    Dim directorioFuentes As String

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer,
        ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' directorioFuentes must be set before CargarListaFuentes. Selecting the first font there
    ''' raises SelectedIndexChanged, so CargarFuente runs during load and builds its path from this
    ''' folder.
    ''' </summary>
    Private Sub frmEtiquetaXcompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Desactivamos el boton lateral derecho
        Dim hMenu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim result = RemoveMenu(hMenu, &HF060, 0)

        directorioFuentes = My.Application.Info.DirectoryPath & "\Fuentes"

        'Cargamos las Fuentes  
        CargarListaFuentes()
        'Load mis impresoras
        CargarImpresoras()

    End Sub

    Private Sub CargarImpresoras()
        Dim _Impresora As String
        Dim _ImpresoraDefecto As String
        Dim pd As New System.Drawing.Printing.PrintDocument()
        _ImpresoraDefecto = pd.PrinterSettings.PrinterName
        For Each _Impresora In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Me.comImpresora.Items.Add(_Impresora)
        Next
        ' Preselects the default printer. The user may type or pick another name, and
        ' cmdGenerarEtiqueta prints to whatever text the box holds.
        comImpresora.Text = _ImpresoraDefecto
    End Sub

    Public Function CargarListaFuentes()
        Try
            'Inicializamos la ruta de la carpeta donde centralizamos las fuentes
            Dim informacionDir As New System.IO.DirectoryInfo(directorioFuentes)
            If informacionDir.Exists Then
                'Obtenemos todas las fuentes de nuestra carpeta
                Dim coleccionFuentes() As System.IO.FileInfo = informacionDir.GetFiles()
                For Each item As System.IO.FileInfo In coleccionFuentes
                    ' The comparison is case-sensitive, so a file ending in lower-case ".ttf" is
                    ' not listed.
                    If item.Extension = ".TTF" Then
                        cbxCodigos.Items.Add(item.Name)
                    End If
                Next
                'Hacemos que aparezca seleccionado el primer elemento
                If cbxCodigos.Items.Count > 0 Then
                    ' Setting the index raises cbxCodigos_SelectedIndexChanged, which loads this
                    ' font straight away.
                    cbxCodigos.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return True
    End Function

    Public Function CargarFuente(_fuente As String)
        ' we want to dynamically add some fonts so we need to use a PrivateFontCollection.
        Dim miColeccionFuentes As New System.Drawing.Text.PrivateFontCollection()
        ' we add the font files to the PrivateFontCollection
        miColeccionFuentes.AddFontFile(directorioFuentes & "\" & _fuente)
        ' Cogemos la familia de la Fuente
        Dim miFamiliaFuente As FontFamily = miColeccionFuentes.Families(0)
        fuente = New Font(miFamiliaFuente, 30)
        Return True
    End Function

    Public Function FormatoCodigoBarras(code As String) As String
        Dim value As String = String.Empty
        ' Formatting with "{0}" returns the code text as it is, so the labels show exactly what
        ' was typed.
        value = String.Format("{0}", code)
        Return value
    End Function

    Private Sub GenerarCodigoBarras()
        Try
            If txtCodigo.Text = String.Empty Then
                lblCodigo.Text = "Tienes que introducir un Código"
            Else
                If Not fuente Is Nothing Then
                    lblCodigo.Font = fuente

                    lblCodigo.Text = FormatoCodigoBarras(txtCodigo.Text)
                    lblCode.Text = FormatoCodigoBarras(txtCodigo.Text)

                End If
            End If
            fuente.Dispose()
        Catch Exp As Exception
            fuente.Dispose()
            MessageBox.Show(Exp.Message)
        End Try
    End Sub

    Public Sub CrearBarcode()

        If txtCodigo.Text = String.Empty Then
            MessageBox.Show("Informe o código de barras...")
            Return
        End If

        Dim altura As Integer
        ' Height passed to the barcode drawer; an empty box gives 50.
        If txtAlturaCodBar.Text = String.Empty Then
            altura = 50
        Else
            ' Text that is not a whole number falls back to the same height as an empty box.
            If Not Integer.TryParse(txtAlturaCodBar.Text, altura) Then altura = 50
        End If

        ' Code 128 with its check digit added, so any text in txtCodigo can be encoded.
        Dim barcode As BarcodeDraw = BarcodeDrawFactory.Code128WithChecksum

        ' ****** as an image
        picCodBar.Image = barcode.Draw(txtCodigo.Text, altura)

    End Sub

    Private Sub cmdGenerarEtiqueta_Click(sender As Object, e As EventArgs) Handles cmdGenerarEtiqueta.Click
        Dim i As Integer
        Dim Pvp As Double

        ' Each checked row becomes its own print job of one page, in list order.
        For i = 0 To Me.LvDetalle.Items.Count - 1 Step +1
            If LvDetalle.Items(i).Checked = True Then

                Me.txtCodigo.Text = LvDetalle.Items(i).SubItems(0).Text
                Me.txtDescripcion.Text = LvDetalle.Items(i).SubItems(1).Text
                ' The cell holds text formatted by CargarFactura and is converted back to a number
                ' using the current culture. For example, "1,234.50" becomes 1234.5 and is shown
                ' again as "1,234.50".
                Pvp = LvDetalle.Items(i).SubItems(2).Text
                Me.txtPrecioVenta.Text = Format(Pvp, "#,###,##0.00")

                ' Must run before Print, because print_PrintPage reads txtCodigo, txtDescripcion,
                ' txtPrecioVenta and picCodBar rather than the row.
                CrearBarcode()

                Dim pd As New System.Drawing.Printing.PrintDocument()
                AddHandler pd.PrintPage, AddressOf print_PrintPage
                pd.PrinterSettings.PrinterName = Me.comImpresora.Text.Trim
                ' PrintDocument.Print raises PrintPage before returning, so the next row cannot
                ' overwrite the text boxes while this label is being drawn.
                pd.Print()

            End If
        Next i


    End Sub

    Private Sub print_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Font1 As New Font("Arial", 14, FontStyle.Bold)
        Dim Font2 As New Font("Arial", 28, FontStyle.Bold)

        ' Lines are stacked 20 units apart from y=100 in the page's default units. The price is
        ' then drawn in the larger font, offset to x=120.
        e.Graphics.DrawString(Empresa.NombreComercial, Font1, Brushes.Black, 0, 100.0F)
        e.Graphics.DrawString(txtCodigo.Text, Font1, Brushes.Black, 0, 120.0F)
        e.Graphics.DrawString(txtDescripcion.Text, Font1, Brushes.Black, 0, 140.0F)
        e.Graphics.DrawString("PRECIO :", Font1, Brushes.Black, 0, 160.0F)
        e.Graphics.DrawString(txtPrecioVenta.Text, Font2, Brushes.Black, 120, 170.0F)
        If Me.CheckBox1.Checked = True Then
            ' The barcode is stretched to 250 by 30 whatever height CrearBarcode used.
            e.Graphics.DrawImage(Me.picCodBar.Image, 0, 220, 250, 30)
        End If
        ' Each job prints a single page; more rows mean more jobs, not more pages.
        e.HasMorePages = False
    End Sub

    Private Sub cbxCodigos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCodigos.SelectedIndexChanged
        Try
            ' Errors from a missing or unreadable font file are shown here instead of stopping the
            ' form.
            CargarFuente(cbxCodigos.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "EtiquetaXcompra"
        ' The list opens without blocking, so this handler returns at once.
        frmListaCompras.MdiParent = Form1
        frmListaCompras.Show()
    End Sub

    Public Sub CargarFactura()
        Dim _SqlQuery As String
        Dim _Cmd As MySqlCommand
        Dim _DtReader As MySqlDataReader

        ' PasaCodigo is both shown as the invoice number and passed as the @Id parameter.
        Me.txtNumeroFactura.Text = PasaCodigo

        ' Only a non-empty number goes to the database; otherwise the list is left as it was.
        If Me.txtNumeroFactura.Text > "" Then

            ' Abrimos nuestra conexión
            Call Conectar()

            ' One row per purchase detail line, joined to Productos for the code, description and
            ' sale price.
            _SqlQuery = "SELECT Compra.Id, Productos.Codigo, Productos.Detalle, Productos.Pvp, Productos.Tarifa
                                   FROM Productos INNER JOIN (Compra INNER JOIN CompraDetalle ON Compra.Id = CompraDetalle.IdCompra) ON Productos.Codigo = CompraDetalle.IdProducto
                                   WHERE Compra.Id=@Id"
            _Cmd = New MySqlCommand(_SqlQuery, Conexion)
            _Cmd.Parameters.AddWithValue("@Id", PasaCodigo)
            _DtReader = _Cmd.ExecuteReader         'Create a datareader and Execute the SQLCommand

            Try

                'Inicializamos los componentes del ListView
                With Me.LvDetalle
                    ' Cleared first so that loading another purchase replaces the rows instead of
                    ' appending to them.
                    .Items.Clear()
                    .View = View.Details
                    .GridLines = True
                    .FullRowSelect = True
                End With

                Dim xItem As New ListViewItem
                'Con este while recorremos todos los elementos 
                If _DtReader.HasRows = True Then
                    While _DtReader.Read
                        xItem = LvDetalle.Items.Add(CStr(_DtReader.Item("Codigo"))) 'Insertar Columna
                        xItem.SubItems.Add(CStr(_DtReader.Item("Detalle")))
                        Pvp = _DtReader.Item("Pvp")
                        ' Subitem 2 holds this formatted price, which cmdGenerarEtiqueta converts
                        ' back to a number.
                        xItem.SubItems.Add(Format(Pvp, "###,##0.00"))
                    End While
                End If

                Call Desconectar()
            Catch ex As Exception
                Throw ex
            Finally
                'Desconecta
                Call Desconectar()
            End Try
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdEtiqueta_Click(sender As Object, e As EventArgs) Handles cmdEtiqueta.Click

        ' Opens the single-product label form modally, so this form waits until it closes.
        Dim Frm As New frmEtiquetaXproducto
        Call Frm.ShowDialog()

    End Sub
End Class
