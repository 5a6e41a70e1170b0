Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net.Http
Imports MySql.Data.MySqlClient
Imports zxing
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    Private Sub frmRestaurante_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        ' System menu of this form's own window; combined with the fixed dialog border and
        ' disabled maximize box below, the window cannot be resized from the menu, border or title
        ' bar.
        hMenu = GetSystemMenu(Me.Handle, 0)

        ' Flag 0 makes the second argument a command id, so this removes the Close entry (SC_CLOSE)
        ' of the system menu.
        Dim nAux = RemoveMenu(hMenu, &HF060, 0)
        Me.MaximizeBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

        ' Set before the loaders run; LimpiarFactura sets the same value, so a cleared invoice
        ' starts in the same state as a freshly opened form.
        Variables.PasaCodigo = "1"

        ' The combos are filled before anything else so that LimpiarFactura and
        ' LimpiarParaReenevio can later set their indexes without failing.
        CargarPagos()
        CargarMoneda()
        Cargareferencia()
        CargarDocumentos()
        CargarCliente()

        LlenaBotonCategorias()
        LlenaBotonMesas()
        FormatoGrilla()
        txtCodigo.Focus()
        IniciarParpadeo(Color.GreenYellow)
        lblParpadeo.Text = "3"
        ' Runs only after LlenaBotonMesas has created the table buttons.
        DesahabilitarMesas()
        txtActividadEmisor.Text = VariablesClases.Empresa.CodigoActividad
    End Sub

    Private Sub CargarDocumentos()
        'Cargar Tipos de Documentos
        ConexionDB.Conectar()
        ' LIMIT 4 together with index 3 selects the last of the four rows; with fewer than four
        ' rows, setting index 3 throws.
        ConexionDB.cargarCombo("TipoDocumentos", "Id,Nombre", "order by Id LIMIT 4", cmbDocumento)
        cmbDocumento.SelectedIndex = 3
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarMoneda()
        'Cargar Moneda
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("CodigoMoneda", "Id,Nombre", "order by Id LIMIT 2", cmbMoneda)
        ' Index 0 needs at least one currency row; an empty table makes this assignment throw. The
        ' same applies to the payment and reference combos.
        cmbMoneda.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarPagos()

        ' Cargar Medios de Pago
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("MediosPago", "Id,Nombre", "order by Id LIMIT 7", cmbPago)
        cmbPago.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub Cargareferencia()
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("CodigosReferencia", "Id,Nombre", "order by Id", cmbReferencia)
        cmbReferencia.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Public Sub CargarProducto()
        'LLena las variables de clase con los datos del objetos
        ConsultasSQL.CargarDatosProducto()

        ' A product line needs a table; the product data is loaded either way, but no line is
        ' added until a table is chosen.
        If lblCodigoMesa.Text = "" Then
            MsgBox("Seleccione Mesa", vbInformation, ":::Point Of Sale:::")
        Else

            txtCodigo.Text = Producto.Codigo ' Pasa Codigo
            Descripcion = Producto.Detalle ' Pasa Descripcion
            ' Price is kept as text with two decimals, e.g. 1234.5 becomes "1234.50".
            Precio = Producto.Pvp.ToString("0.00") ' Pasa Precio Venta

            ' Zero or negative quantities fall back to a single unit.
            If PasaCantidad > 0 Then
                Cantidad = PasaCantidad
            Else
                Cantidad = 1
            End If
            AgregarLineaDetalle() 'Pasa Los datos de los objetos a la linea de Detalle
        End If
    End Sub

    Public Sub CargarCliente()
        'LLena las variables de clase con los datos del objetos
        ConsultasSQL.CargarDatosCliente()

        txtNombreCliente.Text = Cliente.NombreComercial 'PAsa Nombre de Cliente
        lblCodigoCliente.Text = Cliente.Id
        txtActividadReceptor.Text = VariablesClases.Cliente.CodigoActividad


    End Sub

    Public Sub LimpiarFactura()
        'Limpia las cabeceras
        Variables.RespuestaH = ""
        Variables.Reenviado = False
        Variables.PasaCodigo = "1"

        txtActividadReceptor.Text = ""

        CargarCliente() ' Carga los datos del Cliente
        cmbPago.SelectedIndex = 0 ' LLeva el Combo del Medio de Pago al primero
        cmbMoneda.SelectedIndex = 0 ' Lleva el Combo de Moneda al Primero
        ' Must match the default document index set in CargarDocumentos.
        cmbDocumento.SelectedIndex = 3 'Lleva el Combo de Documentos al cuarto
        cmbReferencia.SelectedIndex = 0
        txtSubTotal = 0
        txtDescuento = 0
        txtExento = 0
        txtGravado = 0
        txtImpuesto = 0
        txtImpServicio = 0
        txtTotal = 0

        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""

        dgvDatos.Rows.Clear()

        'Limpiar Línea Detalle
        txtCodigo.Clear()
        lblCodigoZona.Text = ""
        lblCodigoMesa.Text = ""
        lblCodigoMesero.Text = ""
        lblIdComanda.Text = ""



        lblDispley.Text = "0.00"
        btnComanda.Enabled = True
        btnNueva.Enabled = True
        ' Returns the button to its resting light-yellow colour (255, 255, 128).
        btnHabilitarMesas.BackColor = Color.FromArgb(255, 255, 128)
        txtActividadEmisor.Text = VariablesClases.Empresa.CodigoActividad

    End Sub

    ''' <summary>
    ''' Unlike LimpiarFactura, this keeps the customer, table, waiter, order id and RespuestaH, and
    ''' resets only combos, totals, references and lines.
    ''' </summary>
    Public Sub LimpiarParaReenevio()
        'Limpia las cabeceras
        Variables.Reenviado = False
        cmbPago.SelectedIndex = 0 ' LLeva el Combo del Medio de Pago al primero
        cmbMoneda.SelectedIndex = 0 ' Lleva el Combo de Moneda al Primero
        cmbDocumento.SelectedIndex = 3 'Lleva el Combo de Documentos al cuarto
        cmbReferencia.SelectedIndex = 0
        txtSubTotal = 0
        txtDescuento = 0
        txtExento = 0
        txtGravado = 0
        txtImpuesto = 0
        txtImpServicio = 0
        txtTotal = 0

        lblCodigoReferencia.Text = ""
        lblClaveReferencia.Text = ""

        dgvDatos.Rows.Clear()

    End Sub

    Public Sub LlenaBotonMesas()

        ' Declarar la ruta de la imagen
        Dim strFolderForAdd As String = FolderSalida & "Imagen\"

        Try
            ' Eliminar controles anteriores
            For i As Integer = FlowLayoutPanel1.Controls.Count - 1 To 0 Step -1
                Dim ctr As Control = FlowLayoutPanel1.Controls(i)
                Dim oldImage As Image = ctr.BackgroundImage
                Dim oldFont As Drawing.Font = If(ctr.Font Is FlowLayoutPanel1.Font, Nothing, ctr.Font)
                FlowLayoutPanel1.Controls.Remove(ctr)
                ctr.Dispose()
                If oldImage IsNot Nothing Then oldImage.Dispose()
                If oldFont IsNot Nothing Then oldFont.Dispose()
            Next
            FlowLayoutPanel1.Controls.Clear()

            ' Crear conexión con la base de datos
            ConexionDB.Conectar()
            ' Each call rebuilds every table button from the current rows, so colours always
            ' reflect the latest Estado values.
            Dim da As New MySqlDataAdapter("select * from mesas", ConexionDB.Conexion)
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            ' Verificar si hay filas en el dataset
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Crear un nuevo botón para cada mesa
                    Dim btn As New Button
                    Dim font As New Drawing.Font("Verdana", 12, FontStyle.Bold)

                    btn.Text = dr("Nombre")
                    btn.Tag = dr("Id")
                    btn.Width = 90
                    btn.Height = 90
                    btn.BackgroundImageLayout = ImageLayout.Zoom
                    btn.Font = font
                    btn.ForeColor = Color.Black
                    btn.TextAlign = ContentAlignment.TopLeft

                    ' Cambiar color según el estado
                    If dr("Estado") = 0 Then
                        btn.BackColor = Color.Green
                    ElseIf dr("Estado") = 1 Then
                        btn.BackColor = Color.Red
                    ElseIf dr("Estado") = 2 Then
                        btn.BackColor = Color.Yellow
                    End If

                    ' The same picture is used for every table; a missing file only leaves the
                    ' button without an image.
                    Dim imagePath As String = "\mesa.JPG"
                    Dim strPathCompletePic As String = strFolderForAdd & imagePath

                    If File.Exists(strPathCompletePic) Then
                        ' Cargar la imagen desde el archivo
                        Try
                            ' Image.FromFile keeps the file locked while the image is in use.
                            btn.BackgroundImage = Image.FromFile(strPathCompletePic)

                        Catch ex As Exception
                            ' A bad image is only written to the console, so the button is still
                            ' added.
                            Console.WriteLine("Error al cargar la imagen: " & ex.Message)
                        End Try
                    End If

                    ' Añadir el botón al FlowLayoutPanel
                    FlowLayoutPanel1.Controls.Add(btn)
                    ' New buttons are built on each rebuild, so the handler is attached only once
                    ' per button.
                    AddHandler btn.Click, AddressOf Me.btn_done_clicked
                Next
            End If
        Catch myerror As MySqlException
            MessageBox.Show("Error en la conexión con la base de datos: " & myerror.Message)
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message)
        Finally
            ' Runs on success, on error and when no tables exist, so the connection is never left
            ' open by this method.
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub btn_done_clicked(sender As Object, e As EventArgs)
        ' Limpiar los textos
        lblCodigoMesa.Text = ""
        lblCodigoZona.Text = ""
        lblCodigoMesero.Text = ""
        txtImpServ.Text = ""

        Try
            ConexionDB.Conectar()
            ' Tag holds the table Id; CInt turns it into a number before it is joined into the SQL
            ' text.
            Dim da As New MySqlDataAdapter("select * from mesas where Id=" & CInt(CType(sender, Button).Tag), ConexionDB.Conexion)
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            ' Asegurarse de que hay filas en el DataSet
            If ds.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = ds.Tables(0).Rows(0)

                ' Asignar valores a los campos de texto
                lblCodigoMesa.Text = dr("Id")
                lblCodigoZona.Text = dr("IdZona")
                ' The service tax value comes from the table row, so it changes with each table
                ' chosen.
                txtImpServ.Text = dr("ImpServicio")

            End If

            ' The connection is closed on both the success and error paths.
            ConexionDB.Desconectar()
        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show("Error: " & ex.Message)
        End Try

        ' Llamar al procedimiento para cargar la comanda
        CargarComanda()
    End Sub

    ''' <summary>
    ''' Stretches the stored picture as a zoomed background instead of drawing a resized copy as the
    ''' button image.
    ''' </summary>
    Public Sub LlenaBotonCategorias_old()
        ' Declarar la ruta de la imagen
        Dim strFolderForAdd As String = FolderSalida & "Imagen\"

        Try
            FlowLayoutPanel2.Controls.Clear()

            ' Crear conexión con la base de datos
            ConexionDB.Conectar()
            Dim da As New MySqlDataAdapter("SELECT * FROM categorias", ConexionDB.Conexion)
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            ' Replaced with a fresh button for each row.
            Dim btn As New Button


            ' Verificar si hay filas en el dataset
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Crear un nuevo botón para cada categoría
                    Try


                        btn = New Button
                        Dim font As New Drawing.Font("Verdana", 12, FontStyle.Bold)

                        btn.Text = dr("Nombre")
                        btn.Tag = dr("Id")


                        ' Crear un nuevo MemoryStream
                        Dim ms As New MemoryStream()

                        ' Obtener el nombre del archivo de la imagen
                        Dim imageName As String = dr("Foto").ToString()
                        Dim strPathCompletePic As String = strFolderForAdd & imageName

                        ' Configurar el botón
                        btn.Width = 200
                        btn.Height = 80
                        btn.BackgroundImageLayout = ImageLayout.Zoom
                        btn.Font = font
                        btn.ForeColor = Color.Black
                        btn.BackColor = Color.White
                        btn.TextAlign = ContentAlignment.TopLeft

                        ' Cargar la imagen desde el archivo

                        If File.Exists(strPathCompletePic) Then
                            btn.BackgroundImage = Image.FromFile(strPathCompletePic)
                        End If

                        ' Añadir el botón al FlowLayoutPanel
                        FlowLayoutPanel2.Controls.Add(btn)
                        AddHandler btn.Click, AddressOf Me.btn_done_clicked1

                    Catch ex As Exception
                        MessageBox.Show("Error al crear el botón para la categoría: " & ex.Message)
                    End Try
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Each row has its own Try, so one faulty category shows a message and the remaining
    ''' categories are still added.
    ''' </summary>
    Public Sub LlenaBotonCategorias()
        ' Declarar la ruta de la imagen
        Dim strFolderForAdd As String = FolderSalida & "Imagen\"

        Try
            ' Cleared before the query, so an error leaves the panel empty rather than showing
            ' stale buttons.
            FlowLayoutPanel2.Controls.Clear()

            ' Crear conexión con la base de datos
            ConexionDB.Conectar()
            Dim da As New MySqlDataAdapter("SELECT * FROM categorias", ConexionDB.Conexion)
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    Try
                        Dim btn As New Button
                        Dim font As New Drawing.Font("Verdana", 12, FontStyle.Bold)

                        btn.Text = dr("Nombre").ToString()
                        btn.Tag = dr("Id")

                        btn.Width = 200
                        btn.Height = 100
                        btn.Font = font
                        btn.ForeColor = Color.Black
                        btn.BackColor = Color.White
                        ' Text at the top and image at the bottom; TextImageRelation keeps them
                        ' from overlapping.
                        btn.TextAlign = ContentAlignment.TopCenter
                        btn.ImageAlign = ContentAlignment.BottomCenter ' Adjust as needed for better alignment
                        btn.TextImageRelation = TextImageRelation.TextAboveImage ' Puts text above the image

                        ' Load the image from file
                        Dim imageName As String = dr("Foto").ToString()
                        Dim strPathCompletePic As String = strFolderForAdd & imageName

                        If File.Exists(strPathCompletePic) Then
                            Try
                                ' Load the image
                                Dim img As Image = Image.FromFile(strPathCompletePic)

                                ' Resize the image to fit the button
                                Dim size As New Size(150, 70)
                                Dim resizedImage As New Bitmap(size.Width, size.Height)
                                Using g As Graphics = Graphics.FromImage(resizedImage)
                                    ' Bicubic interpolation keeps downscaled pictures smooth.
                                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                                    g.DrawImage(img, 0, 0, size.Width, size.Height)
                                End Using
                                img.Dispose()

                                ' Set the resized image as the button's image
                                btn.Image = resizedImage
                            Catch ex As Exception
                                Console.WriteLine("Error al cargar o redimensionar la imagen: " & ex.Message)
                            End Try
                        End If

                        ' Add the button to the FlowLayoutPanel
                        FlowLayoutPanel2.Controls.Add(btn)
                        AddHandler btn.Click, AddressOf Me.btn_done_clicked1

                    Catch ex As Exception
                        MessageBox.Show("Error al crear el botón para la categoría: " & ex.Message)
                    End Try
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Same product list as LlenaBotonProductos, but uses the photo as a zoomed background with no
    ''' per-row error handling, so one bad row ends the loop.
    ''' </summary>
    Public Sub LlenaBotonProductos1()
        ' Definir el directorio para las imágenes
        Dim craftFolder As String = Variables.FolderSalida
        craftFolder &= "Fotos\"

        ' Eliminar controles anteriores
        For Each ctr As Control In FlowLayoutPanel3.Controls
            FlowLayoutPanel3.Controls.Remove(ctr)
        Next

        FlowLayoutPanel3.Controls.Clear()

        Try
            ' Crear conexión con la base de datos
            ConexionDB.Conectar()
            Dim query As String = ""

            query = "SELECT codigoplus.Codigo, codigoplus.Detalle, codigoplus.Foto, productos.IdCategoria
                                        FROM productos 
                                        INNER JOIN codigoplus ON productos.Codigo = codigoplus.Codigo
                                        WHERE productos.IdCategoria=@IdCategoria"

            Dim da As New MySqlDataAdapter(query, ConexionDB.Conexion)
            ' The category is sent as a parameter and never joined into the SQL text.
            da.SelectCommand.Parameters.AddWithValue("@IdCategoria", CStr(CodigoCategoria))
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                Dim btn As New Button

                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Crear un nuevo botón para cada producto
                    btn = New Button
                    Dim font As New Drawing.Font("Verdana", 8, FontStyle.Bold)
                    ' Only the first 18 characters are shown; a 25-character detail is cut to 18,
                    ' and shorter text is unchanged.
                    btn.Text = Mid(dr("Detalle"), 1, 18)
                    ' Tag carries the product code for the click handler.
                    btn.Tag = dr("Codigo")
                    btn.Width = 110
                    btn.Height = 110
                    btn.BackgroundImageLayout = ImageLayout.Zoom
                    btn.Font = font
                    btn.ForeColor = Color.Black
                    btn.BackColor = Color.White
                    btn.TextAlign = ContentAlignment.TopLeft

                    ' Obtener el nombre del archivo de la imagen
                    Dim imageName As String = dr("Foto").ToString()
                    Dim strPathCompletePic As String = craftFolder & imageName

                    ' Cargar la imagen si existe
                    If File.Exists(strPathCompletePic) Then
                        btn.BackgroundImage = Image.FromFile(strPathCompletePic)
                    End If

                    ' Añadir el botón al FlowLayoutPanel
                    FlowLayoutPanel3.Controls.Add(btn)
                    AddHandler btn.Click, AddressOf Me.btn_done_clicked3
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the products of the category held in CodigoCategoria, one 108x108 button per product.
    ''' </summary>
    Public Sub LlenaBotonProductos()
        ' Declarar la ruta de la imagen
        Dim strFolderForAdd As String = FolderSalida & "Fotos\"

        Try
            For i As Integer = FlowLayoutPanel3.Controls.Count - 1 To 0 Step -1
                Dim ctr As Control = FlowLayoutPanel3.Controls(i)
                Dim oldImage As Image = If(TypeOf ctr Is Button, CType(ctr, Button).Image, Nothing)
                Dim oldFont As Drawing.Font = If(ctr.Font Is FlowLayoutPanel3.Font, Nothing, ctr.Font)
                ctr.Dispose()
                If oldImage IsNot Nothing Then oldImage.Dispose()
                If oldFont IsNot Nothing Then oldFont.Dispose()
            Next
            FlowLayoutPanel3.Controls.Clear()

            ' Crear la consulta
            Dim query As String = ""

            query = "SELECT codigoplus.Codigo, codigoplus.Detalle, codigoplus.Foto, productos.IdCategoria
                                        FROM productos 
                                        INNER JOIN codigoplus ON productos.Codigo = codigoplus.Codigo
                                        WHERE productos.IdCategoria=@IdCategoria"
            ' The connection is opened only after the query text is ready; the Finally block
            ' closes it.
            ConexionDB.Conectar()

            Dim da As New MySqlDataAdapter(query, ConexionDB.Conexion)
            da.SelectCommand.Parameters.AddWithValue("@IdCategoria", CStr(CodigoCategoria))
            Dim ds As New DataSet

            ' Llenar el DataSet
            da.Fill(ds)

            ' No rows leave the panel empty, since it was already cleared above.
            If ds.Tables(0).Rows.Count > 0 Then

                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Crear un nuevo botón para cada producto
                    Try


                        Dim btn As New Button
                        Dim font As New Drawing.Font("Verdana", 8, FontStyle.Bold)

                        btn.Text = Mid(dr("Detalle"), 1, 18)
                        btn.Tag = dr("Codigo")
                        btn.Width = 108
                        btn.Height = 108
                        btn.Font = font
                        btn.ForeColor = Color.Black
                        btn.BackColor = Color.White
                        btn.TextAlign = ContentAlignment.TopLeft


                        btn.ImageAlign = ContentAlignment.BottomCenter ' Adjust as needed for better alignment
                        btn.TextImageRelation = TextImageRelation.TextAboveImage ' Puts text above the image


                        'Load the image from file
                        Dim imageName As String = dr("Foto").ToString()
                        Dim strPathCompletePic As String = strFolderForAdd & imageName

                        If File.Exists(strPathCompletePic) Then
                            Try
                                ' Load the image
                                Dim img As Image = Image.FromFile(strPathCompletePic)

                                ' Resize the image
                                Dim size As New Size(80, 80)
                                Dim resizedImage As New Bitmap(size.Width, size.Height)

                                Using g As Graphics = Graphics.FromImage(resizedImage)
                                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                                    g.DrawImage(img, 0, 0, size.Width, size.Height)
                                End Using
                                img.Dispose()

                                ' Set the resized image as the button's image
                                btn.Image = resizedImage
                            Catch ex As Exception
                                Console.WriteLine("Error al cargar o redimensionar la imagen: " & ex.Message)
                            End Try
                        End If

                        ' Añadir el botón al FlowLayoutPanel
                        FlowLayoutPanel3.Controls.Add(btn)
                        AddHandler btn.Click, AddressOf Me.btn_done_clicked3


                    Catch ex As Exception
                        MessageBox.Show("Error al crear el botón para el producto: " & ex.Message)
                    End Try
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar los productos: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub

End Class
