' Prints a product label: the Enter key in the code box loads the product's code, description and
' price, draws a Code 128 barcode into picCodBar, then clicks the generate button. That button
' prints one single-page document per requested copy. PrintDoc_PrintPage reads its text, margins,
' font size and price offset live from the form's controls, so what is on screen when a page
' renders is what gets printed. Layout settings are kept as eight lines in valores.txt beside the
' executable, written by GuardarValores and read back at load by CargarValores.
Imports System.IO
Imports System.Drawing.Printing
Imports Zen
Imports Zen.Barcode

Public Class frmEtiquetaXproducto

    ''' <summary>
    ''' Both Win32 calls are used only at load, to take Close out of the form's system menu so the
    ''' form is left through cmdSalir.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private WithEvents PrintDoc As New System.Drawing.Printing.PrintDocument

 
    ''' <summary>
    ''' CargarValores runs last so saved font size and price offset text replace the first-item
    ''' defaults set just before by CargarCmbLetra and PoblarComboBox.
    ''' </summary>
    Private Sub frmEtiquetaXproducto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hMenu, x As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        x = RemoveMenu(hMenu, &HF060, 0)
        CargarImpresoras()
        CargarCmbLetra()
        PoblarComboBox()
        CargarValores()

    End Sub

    ''' <summary>
    ''' These are the font sizes in points offered for every printed line; index 0 makes 7 the
    ''' default until saved values load.
    ''' </summary>
    Sub CargarCmbLetra()
        cmbLetra.Items.Clear()
        With cmbLetra.Items
            .Add("7")
            .Add("8")
            .Add("9")
            .Add("10")
            .Add("11")
            .Add("12")
            .Add("14")
            .Add("16")

        End With
        cmbLetra.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Entries 1 to 100 are how many units the price's right edge is pulled in from the label's
    ''' right edge.
    ''' </summary>
    Private Sub PoblarComboBox()
        cmbLocalizacion.Items.Clear()

        For i As Integer = 1 To 100
            cmbLocalizacion.Items.Add(i)
        Next

        cmbLocalizacion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rows are placed at fixed offsets below the top margin: company at +0, code at +20, first 20
    ''' characters of the description at +40, price at +60, optional barcode at +80 scaled to 250 by
    ''' 30. The rectangle uses the width value for both sides.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDoc.PrintPage

        Dim txt_Empresa As String = Empresa.NombreComercial
        Dim txt_Codigo As String = txtCodigo.Text
        Dim txt_Detalle As String = txtDetalle.Text
        Dim txt_Pvp As String = txtPrecio.Text

        Dim margenIzquierdo As String = txtMargenIzquierdo.Text
        Dim margenSuperior As String = txtMargenSuperior.Text
        Dim ancho As String = txtAncho.Text
        Dim letra As String = cmbLetra.Text
        Dim Localizacion As String = cmbLocalizacion.Text
        ' CSng turns the combo text into the point size, so "10" gives 10-point Arial.
        Dim fuente As New Font("Arial", CSng(letra))

        Dim rec As New RectangleF(Convert.ToSingle(margenIzquierdo), Convert.ToSingle(margenSuperior), Convert.ToSingle(ancho), Convert.ToSingle(ancho))

        Dim star As New StringFormat
        star.Alignment = StringAlignment.Far
        Dim posicionImagen As Single = rec.Top
        e.Graphics.DrawString(txt_Empresa, fuente, Brushes.Black(), rec.Left, rec.Top)
        e.Graphics.DrawString(txt_Codigo, fuente, Brushes.Black(), rec.Left, rec.Top + 20)
        ' Mid keeps at most 20 characters, so a 35-character description prints only its first 20.
        e.Graphics.DrawString(Mid(txt_Detalle, 1, 20), fuente, Brushes.Black(), rec.Left, rec.Top + 40)
        Dim posicionPrecio As Single = rec.Top + 60
        ' With Far alignment the x passed is where the price ends: left 10, width 200 and location
        ' 30 make the price end at 180.
        e.Graphics.DrawString("¢ " + txt_Pvp, fuente, Brushes.Black(), rec.Left + rec.Width - Convert.ToSingle(Localizacion), posicionPrecio, star)
        If CheckBox1.Checked Then
            e.Graphics.DrawImage(picCodBar.Image, rec.Left, posicionImagen + 80, 250, 30)
        End If

        ' Each Print call makes exactly one page, so copies come from calling PrintEtiqueta
        ' repeatedly.
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Validates the chosen printer name against installed printers before printing; every failure
    ''' is reported in a message box, and focus goes back to the code box either way.
    ''' </summary>
    Private Sub PrintEtiqueta()
        Try
            ' ✅ Obtener impresora seleccionada
            Dim selectedPrinter As String = comImpresora.Text.Trim()

            ' ✅ Verificar si hay una impresora seleccionada
            If String.IsNullOrEmpty(selectedPrinter) Then
                MessageBox.Show("Seleccione una impresora.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' ✅ Verificar si la impresora está instalada
            If Not Printing.PrinterSettings.InstalledPrinters.Cast(Of String).Contains(selectedPrinter) Then
                MessageBox.Show("La impresora seleccionada no está instalada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' ✅ Establecer la impresora seleccionada en el documento de impresión
            PrintDoc.PrinterSettings.PrinterName = selectedPrinter

            ' ✅ Asegurar que `PrintPage` tenga contenido antes de imprimir
            If PrintDoc.PrintController Is Nothing Then
                MessageBox.Show("No se ha definido el contenido a imprimir (PrintPage).", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' ✅ Realizar impresión de la etiqueta
            PrintDoc.Print()

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al imprimir: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            txtCodigo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' PasaCodigo is assigned by the caller before this runs, and the Producto fields are read only
    ''' after CargarDatosProducto returns; the price is shown with two decimals, so 5 becomes
    ''' "5.00".
    ''' </summary>
    Sub CargarProducto()
        CargarDatosProducto()
        txtCodigo.Text = Producto.Codigo
        txtDetalle.Text = Producto.Detalle
        txtPrecio.Text = Producto.Pvp.ToString("0.00")
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' ChrW(13) is Enter; marking it handled stops the key from reaching the text box.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            PasaCodigo = txtCodigo.Text.Trim
            CargarProducto()
            CrearBarcode()
            cmdGenerarEtiqueta.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Draws the barcode from the code box text, not from Producto, so a typed code shows even if
    ''' its product lookup changed nothing.
    ''' </summary>
    Sub CrearBarcode()

        If txtCodigo.Text = String.Empty Then
            MessageBox.Show("Informe o código de barras...")
            Exit Sub
        End If

        Dim AlturaBarras As Integer
        If txtAlturaCodBar.Text = String.Empty Then
            AlturaBarras = 50
        Else
            ' Empty or non-integer height text, such as "abc", falls back to 50.
            If Not Integer.TryParse(txtAlturaCodBar.Text, AlturaBarras) Then AlturaBarras = 50
        End If

        Dim barDraw = BarcodeDrawFactory.Code128WithChecksum
        picCodBar.Image = barDraw.Draw(txtCodigo.Text, AlturaBarras)

    End Sub
    ''' <summary>
    ''' A fresh PrintDocument's PrinterSettings names the system default printer, which is
    ''' preselected after the installed list is filled.
    ''' </summary>
    Private Sub CargarImpresoras()
        Dim pd As New System.Drawing.Printing.PrintDocument
        Dim defaultPrinter As String = pd.PrinterSettings.PrinterName
        For Each strprinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            comImpresora.Items.Add(strprinter.ToString)
        Next
        comImpresora.Text = defaultPrinter
    End Sub
    ''' <summary>
    ''' The eight values are written one per line in a fixed order that CargarValores reads back by
    ''' position, so adding or reordering a field means changing both methods together. StreamWriter
    ''' on an existing path replaces its contents.
    ''' </summary>
    Private Sub GuardarValores()
        ' Definir la ruta del archivo de configuración
        Dim path As String = My.Application.Info.DirectoryPath + "\valores.txt"

        ' Crear o sobrescribir el archivo de configuración
        If Not System.IO.File.Exists(path) Then
            Using sw As StreamWriter = New StreamWriter(path)
                ' Guardar cada valor en una línea separada
                sw.WriteLine(txtAlturaCodBar.Text)
                sw.WriteLine(txtMargenSuperior.Text)
                sw.WriteLine(txtMargenIzquierdo.Text)
                sw.WriteLine(txtAncho.Text)
                sw.WriteLine(txtAlto.Text)
                sw.WriteLine(txtEspacio.Text)
                sw.WriteLine(cmbLetra.Text)
                sw.WriteLine(cmbLocalizacion.Text)
            End Using
        Else
            ' Abrir el archivo para sobrescribir los valores existentes
            Using sw As StreamWriter = New StreamWriter(path)
                sw.WriteLine(txtAlturaCodBar.Text)
                sw.WriteLine(txtMargenSuperior.Text)
                sw.WriteLine(txtMargenIzquierdo.Text)
                sw.WriteLine(txtAncho.Text)
                sw.WriteLine(txtAlto.Text)
                sw.WriteLine(txtEspacio.Text)
                sw.WriteLine(cmbLetra.Text)
                sw.WriteLine(cmbLocalizacion.Text)
            End Using
        End If

    End Sub
    ''' <summary>
    ''' Each ReadLine fills the next control in the same order GuardarValores wrote them; a file
    ''' with fewer lines leaves the remaining controls empty.
    ''' </summary>
    Private Sub CargarValores()
        ' Definir la ruta del archivo de configuración
        Dim path As String = My.Application.Info.DirectoryPath + "\valores.txt"

        ' Cargar los valores del archivo de configuración
        If System.IO.File.Exists(path) Then
            ' Abrir el archivo en modo lectura
            Using sr As StreamReader = New StreamReader(path)
                ' Leer cada línea del archivo y asignar el valor correspondiente
                txtAlturaCodBar.Text = sr.ReadLine()
                txtMargenSuperior.Text = sr.ReadLine()
                txtMargenIzquierdo.Text = sr.ReadLine()
                txtAncho.Text = sr.ReadLine()
                txtAlto.Text = sr.ReadLine()
                txtEspacio.Text = sr.ReadLine()
                cmbLetra.Text = sr.ReadLine()
                cmbLocalizacion.Text = sr.ReadLine()
            End Using
        Else
            MessageBox.Show("El archivo no existe.")
        End If
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        GuardarValores()

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CInt converts the quantity text, and a quantity of 0 prints nothing; each loop pass checks
    ''' the printer again and sends its own print job.
    ''' </summary>
    Private Sub cmdGenerarEtiqueta_Click(sender As Object, e As EventArgs) Handles cmdGenerarEtiqueta.Click
        Dim cantidad As Integer = CInt(txtCantidad.Text)
        For i As Integer = 1 To cantidad
            PrintEtiqueta()
        Next
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace are let through, keeping the quantity text
    ''' numeric when typed.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Verificar si el carácter presionado es un dígito o una tecla especial
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            ' Si no es un dígito o una tecla especial, cancelar el evento
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on focus or click lets the next scan or typed code replace the previous one.
    ''' </summary>
    Private Sub txtCodigo_Enter(sender As Object, e As EventArgs) Handles txtCodigo.Enter
        txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_MouseClick(sender As Object, e As MouseEventArgs) Handles txtCodigo.MouseClick
        txtCodigo.SelectAll()
    End Sub

End Class
