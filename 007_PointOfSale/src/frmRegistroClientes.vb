' Keeps customer records for the point of sale: it fills lookup combos from the database,
' validates the entered customer, and inserts, updates or deletes rows in the Clientes table
' through ConexionDB. Exemption data is held in form fields. The exemption and institution combo
' handlers turn a combo position into a two-digit code, ValidarDatosExoneracion copies the text
' boxes into the same fields, and the save and edit handlers write them all out. An existing
' customer reaches the form through CargarCliente, which reads the shared Cliente object and sets
' the combos back to the stored codes. Other forms are opened by passing values through the shared
' Variables module.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json

Public Class frmRegistroClientes

    ''' <summary>
    ''' Windows API imports used by the Load handler to take the Close command out of the form's
    ''' system menu, so the form can only be left through btnSalir.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Each combo loader selects index 0 as soon as it is filled, so every lookup query must return
    ''' at least one row; setting SelectedIndex 0 on an empty combo raises an exception.
    ''' </summary>
    Private Sub frmRegistroClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Elimina un elemento del menu del sistema del formulario
        Dim n_sysmenu As Integer = GetSystemMenu(CInt(Me.Handle), 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim n_result As Integer = RemoveMenu(n_sysmenu, &HF060, 0)

        'Carga Tarifas
        CargarTarifa()

        ' Carga los combos de la base de datos
        CargarPrecio()
        CargarPlazo()
        CargarMedioPago()
        CargarCondicion()

        CargarIdentificacion()

        ' Carga combo Exoneracion
        CargarExoneracion()
        CargarInstitucion()
        CargarTipoExoneracion()

    End Sub

    'Inicio llenado de combos

    Private Sub CargarTarifa()
        ' The rates are fixed text items, not database rows; LimpiarTextos calls this again to
        ' reset the selection to "0".
        cmbTarifa.Items.Clear()
        cmbTarifa.Items.Add("0")
        cmbTarifa.Items.Add("1")
        cmbTarifa.Items.Add("2")
        cmbTarifa.Items.Add("4")
        cmbTarifa.Items.Add("13")
        cmbTarifa.Items.Add("0.50")

        cmbTarifa.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Fixed two-item list read back through cmbTipoExoneracion.Text when the exemption data is
    ''' gathered.
    ''' </summary>
    Private Sub CargarTipoExoneracion()
        cmbTipoExoneracion.Items.Clear()
        cmbTipoExoneracion.Items.Add("Total")
        cmbTipoExoneracion.Items.Add("Parcial")
        cmbTipoExoneracion.SelectedIndex = 0
    End Sub

    Private Sub CargarExoneracion()
        ConexionDB.Conectar()
        ' LIMIT 12 keeps the combo at twelve entries, the count that
        ' cmbExoneracion_SelectedIndexChanged and CargarCliente assume when they map position 12
        ' to code "99".
        ConexionDB.cargarCombo("exoneracion", "Id,Nombre", "order by Id LIMIT 12", cmbExoneracion)
        cmbExoneracion.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarInstitucion()
        ConexionDB.Conectar()
        ' LIMIT 13 pairs with the institution mapping, where position 13 means code "99".
        ConexionDB.cargarCombo("institucion", "Id,Nombre", "order by Id LIMIT 13", cmbInstitucion)
        cmbInstitucion.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    ''' <summary>
    ''' The visible text of this combo is what ValidarCedula compares against its fixed type names.
    ''' </summary>
    Private Sub CargarIdentificacion()
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("tipoidentificacion", "Id,Nombre", "order by Id", cmbIdentificacion)
        cmbIdentificacion.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub


    Private Sub CargarMedioPago()
        ConexionDB.Conectar()
        ' Only the first four payment methods by Id are offered, and the selected text, not the
        ' Id, is stored with the customer.
        ConexionDB.cargarCombo("mediospago", "Id,Nombre", "order by Id LIMIT 4", cmbMedioPago)
        cmbMedioPago.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarCondicion()
        ConexionDB.Conectar()
        ' Limited to the first two sale conditions, and the chosen text is saved as the customer's
        ' condition.
        ConexionDB.cargarCombo("condicionesventa", "Id,Nombre", "order by Id LIMIT 2", cmbCondicion)
        cmbCondicion.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarPrecio()
        ConexionDB.Conectar()
        ' The text of the chosen price type is stored in the Precio column.
        ConexionDB.cargarCombo("tipoprecio", "Id,Nombre", "order by Id", cmbPrecio)
        cmbPrecio.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    Private Sub CargarPlazo()
        ConexionDB.Conectar()
        ' The combo shows the Dias column, so the customer row keeps the number of days as text.
        ConexionDB.cargarCombo("plazos", "Id,Dias", "order by Id", cmbPlazo)
        cmbPlazo.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub

    ''' <summary>
    ''' The buttons disabled here are turned back on only after a successful insert, update or
    ''' delete, which keeps a new entry from being edited or deleted before it exists.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False
    End Sub



    ''' <summary>
    ''' Shows the taxpayer data returned by the web service for the typed identification number, and
    ''' stops early with a prompt when the box is empty.
    ''' </summary>
    Private Sub GetDataFromAPI()

        If txtCedula.Text = "" Then
            MsgBox("Digite numero de cedula", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Pausa antes de la consulta
        System.Threading.Thread.Sleep(1000)

        ' URL de la API
        Dim apiUrl As String = "https://api.hacienda.go.cr/fe/ae?identificacion=" + txtCedula.Text.Trim()

        ' Setting SecurityProtocol changes the process-wide ServicePointManager setting, so every
        ' later request in the application also uses TLS 1.2.
        Try
            ' Forzar el uso de TLS 1.2
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            ' Crear la solicitud HTTP GET
            Dim request As HttpWebRequest = WebRequest.Create(apiUrl)
            request.Method = "GET"

            ' Realizar la solicitud
            Using response As HttpWebResponse = request.GetResponse()
                ' GetResponse raises a WebException for an error status, such as an unknown
                ' number, and control then goes to the Catch below without reaching this point.
                Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                    ' Leer la respuesta del servidor
                    Dim responseData As String = reader.ReadToEnd()

                    ' Deserializar el JSON en un objeto ApiResponse
                    Dim myApiResponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responseData)

                    ' Mostrar propiedades del objeto
                    Dim actividadesMessage As String = "Actividades:" & vbCrLf
                    ' If the JSON has no actividades array the list is Nothing, the loop raises an
                    ' exception, and the Catch shows the generic message instead of partial data.
                    For Each actividad As Actividad In myApiResponse.actividades
                        actividadesMessage &= "- " & actividad.descripcion & vbCrLf
                        actividadesMessage &= "- " & actividad.codigo & vbCrLf
                    Next actividad

                    ' situacion and regimen must both be present in the response; a missing object
                    ' makes this line fail into the Catch.
                    MessageBox.Show("Nombre  " & myApiResponse.nombre & vbCrLf &
                                    "Tipo Identificacion  " & myApiResponse.tipoIdentificacion & vbCrLf &
                                    "Estado " & myApiResponse.situacion.estado & vbCrLf &
                                    "Regimen " & myApiResponse.regimen.descripcion & vbCrLf &
                                    actividadesMessage,
                                    "Datos del cliente", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End Using
        Catch ex As Exception
            ' Manejar errores de la solicitud
            MessageBox.Show("Numero de cedula no está Inscrito o no tienes acceso a internet...!" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Form-level state shared by the validators, the combo handlers, CargarCliente and the save
    ''' and edit handlers. Resp carries the e-mail check result, and the EX fields hold the
    ''' exemption values in the form they are written to the database.
    ''' </summary>
    Dim Resp As Boolean
    Dim Exoneracion As Boolean

    ''' <summary>
    ''' TipoDocumentoEX and CodigoInstitucion are set only by the combo handlers and CargarCliente,
    ''' never from a text box, so they stay empty until a combo position has been mapped.
    ''' </summary>
    Dim TipoDocumentoEX As String
    Dim NumeroDocumentoEX As String
    Dim Articulo As String
    Dim Inciso As String
    Dim CodigoInstitucion As String
    Dim FechaEmisionEX As String
    Dim TarifaExonerada As String
    Dim TipoEX As String


    ''' <summary>
    ''' When the box is checked this copies the text boxes into the fields but leaves
    ''' TipoDocumentoEX and CodigoInstitucion as the combo handlers set them. When it is unchecked
    ''' it blanks every stored exemption value, so a customer saved without an exemption gets empty
    ''' strings.
    ''' </summary>
    Private Sub ValidarDatosExoneracion()
        ' VALIDACION DE EXONERACION
        If CheckExonet.Checked = True Then
            Exoneracion = True
            NumeroDocumentoEX = txtNumeroDocExoneracion.Text
            Articulo = txtArticulo.Text
            Inciso = txtInciso.Text

            TipoEX = cmbTipoExoneracion.Text


            ' Obtén solo la parte de la fecha como cadena de texto
            Dim fecha As String = dtpFecha.Value.ToString("yyyy-MM-dd")

            ' Obtén solo la parte de la hora como cadena de texto
            Dim hora As String = dtpHora.Value.ToString("HH:mm:ss")

            ' Guarda ambas partes como cadenas de texto
            FechaEmisionEX = fecha & " " & hora
            ' The date part comes from dtpFecha and the time part from dtpHora, giving text such
            ' as "yyyy-MM-dd HH:mm:ss" that CargarCliente later parses back into both pickers.
            TarifaExonerada = cmbTarifa.Text


        Else
            Exoneracion = False
            TipoDocumentoEX = ""
            NumeroDocumentoEX = ""
            Articulo = ""
            Inciso = ""
            CodigoInstitucion = ""
            FechaEmisionEX = ""
            TarifaExonerada = ""
        End If

    End Sub

    ''' <summary>
    ''' The MailAddress constructor raises an exception for empty or badly formed text, so reaching
    ''' the next line means the address parsed, and the result is left in the shared Resp field.
    ''' </summary>
    Private Sub ValidarCorreo()
        Try
            ' Verifica si la cadena es una dirección de correo electrónico válida
            Dim correoValido As New System.Net.Mail.MailAddress(txtCorreoElectronico.Text)
            Resp = True 'La cadena es un correo electrónico válido
        Catch ex As Exception
            Resp = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: e-mail, generic customer, numeric credit, required fields,
    ''' identification format, then exemption data. The first failure shows a message and stops
    ''' before any database call.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click


        ValidarCorreo()
        ValidarDatosExoneracion()
        ' ValidarDatosExoneracion has already run when Resp is tested, so the exemption fields are
        ' refreshed even when the e-mail check fails.
        If Resp = False Then
            Exit Sub
        End If

        ' Validaciones antes de guardar
        If txtCodigo.Text.Trim = "1" Then
            MessageBox.Show("Cliente generico no se puede modificar...!!!!")
            Exit Sub
        End If

        ' Verifica que el crédito máximo sea numérico antes de guardar
        If Not IsNumeric(txtCreditoMaximo.Text) Then
            MessageBox.Show("Credito no es Numerico....")
            Exit Sub
        End If
        ' Verifica que los campos básicos no estén vacíos antes de guardar
        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If


        ' Obtén el tipo y el número de cédula
        Dim tipoCedula As String = cmbIdentificacion.Text
        ' The type name comes from the combo text and the number is trimmed inside ValidarCedula,
        ' so surrounding spaces do not cause a rejection.
        Dim cedula As String = txtCedula.Text

        ' Valida el tipo y el número de cédula
        Dim isValidCedula As Boolean = ValidarCedula(tipoCedula, cedula)
        If isValidCedula Then
            ' La cédula es válida
        Else
            ' La cédula no es válida
            MessageBox.Show("Cédula no válida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Validaciones de exoneracion

        If (CheckExonet.Checked = True) Then
            ' An empty TipoDocumentoEX or CodigoInstitucion means no position of the matching
            ' combo has been mapped since the last reset.
            If TipoDocumentoEX = "" Or NumeroDocumentoEX = "" Or CodigoInstitucion = "" Then
                MessageBox.Show("Seleccione todos los datos de exoneracion n...!!")
                Exit Sub

            End If

            ' For these five document codes an article number is also required. Other codes,
            ' including "01" and "99", pass without one.
            If TipoDocumentoEX = "02" OrElse TipoDocumentoEX = "03" OrElse TipoDocumentoEX = "06" OrElse TipoDocumentoEX = "07" OrElse TipoDocumentoEX = "08" Then

                If String.IsNullOrWhiteSpace(txtArticulo.Text) Then
                    MessageBox.Show("El campo Artículo no puede estar vacío.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtArticulo.Focus()
                    Exit Sub
                End If
            End If

        End If

        ' Acciones para guardar el elemento
        If txtCodigo.TextLength = 0 Then
            ' Conexión y operación de agregar
            ConexionDB.Conectar()
            ' An empty txtCodigo marks a new customer, and the 21 values are passed in the same
            ' order as the column list. Exoneracion goes in as a Boolean, while the credit is
            ' passed as the raw text already checked by IsNumeric.
            ConexionDB.agregar("Clientes", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,MedioPago,Condicion,Precio,Plazo,CreditoMaximo,Direccion,Exoneracion,TipoDocumentoEX,NumeroDocumentoEX,Articulo,Inciso,CodigoInstitucion,FechaEmisionEX,TarifaExonerada,CodigoActividad",
                             txtNombreComercial.Text.Trim, txtRepresentante.Text.Trim, txtCedula.Text.Trim, cmbIdentificacion.Text, txtTelefono.Text.Trim, txtCorreoElectronico.Text.Trim, cmbMedioPago.Text, cmbCondicion.Text, cmbPrecio.Text, cmbPlazo.Text, txtCreditoMaximo.Text, txtDireccion.Text.Trim, Exoneracion, TipoDocumentoEX, NumeroDocumentoEX, Articulo, Inciso, CodigoInstitucion, FechaEmisionEX, TarifaExonerada, txtCodigoActividad.Text)
            ConexionDB.Desconectar()
            ' Otras acciones necesarias después de guardar
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True

            MsgBox("Cliente Creado con éxito.", MsgBoxStyle.Exclamation)
        Else
            ' A filled txtCodigo means the record came from the list, so inserting is refused and
            ' the user is sent to the edit button.
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs the same validation chain as btnGuardar_Click and ends in an update keyed on txtCodigo.
    ''' Instead of refusing the generic customer, it forces that record's payment, condition, price
    ''' and term combos to fixed texts before saving.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click

        ValidarCorreo()
        ValidarDatosExoneracion()
        If Resp = False Then
            Exit Sub
        End If
        ' Validaciones antes de editar
        If txtCodigo.Text.Trim = "1" Then
            ' Setting Text selects the matching item only if the combo holds an entry with that
            ' exact text.
            cmbMedioPago.Text = "Efectivo"
            cmbCondicion.Text = "Contado"
            cmbPrecio.Text = "Precio 1"
            cmbPlazo.Text = "0"
        End If
        ' Verifica que el crédito máximo sea numérico antes de guardar
        If Not IsNumeric(txtCreditoMaximo.Text) Then
            MessageBox.Show("Credito no es Numerico....")
            Exit Sub
        End If
        ' Verifica que los campos básicos no estén vacíos antes de guardar
        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If
        ' Obtén el tipo y el número de cédula
        Dim tipoCedula As String = cmbIdentificacion.Text
        Dim cedula As String = txtCedula.Text

        ' Valida el tipo y el número de cédula
        Dim isValidCedula As Boolean = ValidarCedula(tipoCedula, cedula)
        If isValidCedula Then
            ' La cédula es válida
        Else
            ' La cédula no es válida
            MessageBox.Show("Cédula no válida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Validaciones de exoneracion

        If (CheckExonet.Checked = True) Then
            If TipoDocumentoEX = "" Or NumeroDocumentoEX = "" Or CodigoInstitucion = "" Then
                MessageBox.Show("Seleccione todos los datos de exoneracion n...!!")
                Exit Sub

            End If

            If TipoDocumentoEX = "02" OrElse TipoDocumentoEX = "03" OrElse TipoDocumentoEX = "06" OrElse TipoDocumentoEX = "07" OrElse TipoDocumentoEX = "08" Then

                If String.IsNullOrWhiteSpace(txtArticulo.Text) Then
                    MessageBox.Show("El campo Artículo no puede estar vacío.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtArticulo.Focus()
                    Exit Sub
                End If
            End If

        End If

        ' Acciones para actualizar el elemento
        If txtCodigo.TextLength > 0 Then
            ' Conexión y operación de editar
            ConexionDB.Conectar()
            ' The Id from txtCodigo is passed after the 21 column values, so it fills the single ?
            ' in the where clause, and the value order must match the column list.
            ConexionDB.actualizar("Clientes", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,MedioPago,Condicion,Precio,Plazo,CreditoMaximo,Direccion,Exoneracion,TipoDocumentoEX,NumeroDocumentoEX,Articulo,Inciso,CodigoInstitucion,FechaEmisionEX,TarifaExonerada,CodigoActividad", "where Id = ?",
                                  txtNombreComercial.Text.Trim, txtRepresentante.Text.Trim, txtCedula.Text.Trim, cmbIdentificacion.Text, txtTelefono.Text.Trim, txtCorreoElectronico.Text.Trim, cmbMedioPago.Text, cmbCondicion.Text, cmbPrecio.Text, cmbPlazo.Text, txtCreditoMaximo.Text, txtDireccion.Text.Trim, Exoneracion, TipoDocumentoEX, NumeroDocumentoEX, Articulo, Inciso, CodigoInstitucion, FechaEmisionEX, TarifaExonerada, txtCodigoActividad.Text, txtCodigo.Text)
            ConexionDB.Desconectar()
            ' Otras acciones necesarias después de editar
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Cliente Editado con éxito.", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deletion is refused for the generic customer and for any Id that appears in one of five
    ''' document tables. Only when every check passes is the Clientes row removed.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        If txtCodigo.Text.Trim = "1" Then
            MessageBox.Show("Cliente generico no se puede eliminar...!!!!")
            Exit Sub
        End If

        ' Validar que no está en el historial
        Variables.TablaFactura = "Tiquete"
        ' IdRegistrado reads its table and column from the shared Variables module, so
        ' TablaFactura has to be set before each call. IdDetalle is set once and reused for all
        ' five tables.
        Variables.IdDetalle = "IdCliente"
        If ConsultasSQL.IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If

        ' Same check against the next table; any match ends the handler before the delete.
        Variables.TablaFactura = "Factura"
        If ConsultasSQL.IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If

        Variables.TablaFactura = "NotaCredito"
        If ConsultasSQL.IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If

        Variables.TablaFactura = "NotaDebito"
        If ConsultasSQL.IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If

        Variables.TablaFactura = "Estimado"
        If ConsultasSQL.IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        End If

        ' Acciones para borrar el elemento
        If txtCodigo.TextLength > 0 Then
            ' Conexión y operación de borrar
            ConexionDB.Conectar()
            ' The Id text fills the ? placeholder, and the length test above keeps an empty code
            ' from reaching the delete.
            ConexionDB.Eliminar("Clientes", "where Id = ?", txtCodigo.Text)
            ConexionDB.Desconectar()
            ' Otras acciones necesarias después de borrar
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Cliente Eliminado con éxito.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the form to the new-customer state. The exemption fields are blanked at the end,
    ''' after the combos are reset, so any value the index handlers wrote during the reset is wiped
    ''' and a new selection is needed before an exemption can be saved.
    ''' </summary>
    Private Sub LimpiarTextos()
        ' Limpiar los controles del formulario
        txtCodigo.Clear()
        txtNombreComercial.Clear()
        txtRepresentante.Clear()
        txtCedula.Clear()
        txtTelefono.Clear()
        txtCorreoElectronico.Clear()
        txtCreditoMaximo.Text = "0.00"
        txtDireccion.Clear()
        txtNumeroDocExoneracion.Clear()
        txtArticulo.Clear()
        txtInciso.Clear()

        ' Refills and reselects the rate list rather than only resetting its index.
        CargarTarifa()
        cmbIdentificacion.SelectedIndex = 0
        cmbMedioPago.SelectedIndex = 0
        cmbCondicion.SelectedIndex = 0
        cmbPrecio.SelectedIndex = 0
        cmbPlazo.SelectedIndex = 0
        cmbExoneracion.SelectedIndex = 0
        cmbInstitucion.SelectedIndex = 0
        cmbTipoExoneracion.SelectedIndex = 0

        dtpFecha.Value = DateTime.Now  ' Set the DateTimePicker to the current date and time
        CheckExonet.Checked = False
        txtCodigoActividad.Clear()

        ' Runs last on purpose: resetting cmbExoneracion and cmbInstitucion to index 0 can fire
        ' their SelectedIndexChanged handlers, which write codes into these fields.
        Exoneracion = False
        TipoDocumentoEX = ""
        NumeroDocumentoEX = ""
        Articulo = ""
        Inciso = ""
        CodigoInstitucion = ""
        FechaEmisionEX = ""
        TarifaExonerada = ""
    End Sub

    ''' <summary>
    ''' The form is cleared first and NombreForm tells the list form which caller it serves. That
    ''' form is shown as an MDI child of Form1 through its default instance.
    ''' </summary>
    Private Sub btnLista_Click(sender As Object, e As EventArgs) Handles btnLista.Click
        LimpiarTextos()
        Variables.NombreForm = "Clientes"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub
    ''' <summary>
    ''' Public so the list form can call it after a customer is chosen. CargarDatosCliente fills the
    ''' shared Cliente object, and its fields are copied into the controls and the form-level
    ''' exemption fields.
    ''' </summary>
    Public Sub CargarCliente()

        ConsultasSQL.CargarDatosCliente()

        ' The Id sits in txtCodigo, which switches the form into edit mode: btnGuardar refuses to
        ' insert while it has text, and btnEditar uses it as the key.
        txtCodigo.Text = Cliente.Id
        txtNombreComercial.Text = Cliente.NombreComercial
        txtRepresentante.Text = Cliente.Representante
        txtCedula.Text = Cliente.Cedula

        ' The combos are set by text, so a stored value with no matching item leaves the combo
        ' where it was.
        cmbIdentificacion.Text = Cliente.TipoCedula

        txtTelefono.Text = Cliente.Telefono
        txtCorreoElectronico.Text = Cliente.CorreoElectronico
        cmbMedioPago.Text = Cliente.MedioPago
        cmbCondicion.Text = Cliente.Condicion
        cmbPrecio.Text = Cliente.Precio
        cmbPlazo.Text = Cliente.Plazo
        ' The stored credit is formatted with two decimals, so 1500 becomes "1500.00" with the
        ' current culture's decimal separator.
        txtCreditoMaximo.Text = Cliente.CreditoMaximo.ToString("0.00")
        txtDireccion.Text = Cliente.Direccion


        'INICIO CARGA EXONERACION
        txtCodigoActividad.Text = Cliente.CodigoActividad


        ' Checking the box here happens before the dates, rate and combo positions are restored,
        ' and those steps run only for customers marked as exempt.
        Exoneracion = Cliente.Exoneracion
        CheckExonet.Checked = Cliente.Exoneracion

        ' Loaded directly from the record so the code is available even before the combo position
        ' below is restored.
        TipoDocumentoEX = Cliente.TipoDocumentoEX

        ' NUMERO DOCUMENTO EXONERACION
        txtNumeroDocExoneracion.Text = Cliente.NumeroDocumentoEX

        'ARTÍCULO Y INCISO
        txtArticulo.Text = Cliente.Articulo
        txtInciso.Text = Cliente.Inciso

        'institucion
        CodigoInstitucion = Cliente.CodigoInstitucion

        'CARGAR DATOS SOLO SI ESTA MARCADO CHECK EXONERACION
        If Exoneracion = True Then

            ' FECHA Y HORA
            Dim indice As Integer
            ' One stored string feeds both pickers, dtpFecha for its date and dtpHora for its
            ' time. If parsing fails, the rate is not restored either, because it is set inside
            ' the same Try.
            Try
                dtpFecha.Value = Convert.ToDateTime(Cliente.FechaEmisionEX)
                dtpHora.Value = Convert.ToDateTime(Cliente.FechaEmisionEX)

                ' TARIFA
                cmbTarifa.Text = Cliente.TarifaExonerada

            Catch ex As Exception
                ' Mostrar un MessageBox si la conversión no es posible
                MessageBox.Show("Formato de fecha no válido. Modifique la fecha de exoneración")
            End Try
            ' CODIGO LEY, para esto es necesario que el codigo cargado sea un numero y quitando cero si tiene

            If TipoDocumentoEX = "99" Then
                ' Code "99" is the twelfth and last entry loaded by CargarExoneracion, so its
                ' 1-based position is 12.
                indice = 1 + 11 'Es 12
            Else
                ' Elimina los ceros al principio si los hay, sin alterar el codigo guardado
                If Integer.TryParse(TipoDocumentoEX.TrimStart("0"c), indice) Then

                Else
                    ' La cadena no es convertible a un número entero
                    indice = -1 ' Valor predeterminado
                End If

            End If
            ' Converts the 1-based position to a combo index. For example, "03" trims to "3",
            ' parses to 3 and gives index 2, while "99" gives 11 and unparseable text gives -2.
            indice = indice - 1

            ' Setting SelectedIndex fires cmbExoneracion_SelectedIndexChanged, which rebuilds
            ' TipoDocumentoEX from the index. Index 2 gives back "03" and index 11 gives back
            ' "99", so the loaded code survives the round trip.
            If indice >= 0 AndAlso indice < cmbExoneracion.Items.Count Then
                cmbExoneracion.SelectedIndex = indice
            Else
                ' Manejar el caso en que el valor no es válido
                cmbExoneracion.SelectedIndex = -1
            End If

            ' Same mapping for institutions, where "99" is the thirteenth entry loaded by
            ' CargarInstitucion.
            If CodigoInstitucion = "99" Then
                indice = 1 + 12 'Es 13
            Else
                ' Elimina los ceros al principio si los hay, sin alterar el codigo guardado
                If Integer.TryParse(CodigoInstitucion.TrimStart("0"c), indice) Then

                Else
                    ' La cadena no es convertible a un número entero
                    indice = -1 ' Valor predeterminado
                End If
            End If

            ' For example, "07" gives index 6 and "99" gives index 12, and setting the index fires
            ' cmbInstitucion_SelectedIndexChanged, which writes the code back.
            indice = indice - 1

            If indice >= 0 AndAlso indice < cmbInstitucion.Items.Count Then
                cmbInstitucion.SelectedIndex = indice
            Else
                ' Manejar el caso en que el valor no es válido
                cmbInstitucion.SelectedIndex = -1
            End If

        End If

        'FIN CARGA EXONERACION

        txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Maps the chosen row's SelectedValue "1" to "11" onto two-digit codes and "12" onto "99". Any
    ''' other value leaves TipoDocumentoEX unchanged, and the index-based handler below also updates
    ''' the same field.
    ''' </summary>
    Private Sub cmbExoneracion_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbExoneracion.SelectionChangeCommitted

        If cmbExoneracion.SelectedValue = "1" Then
            TipoDocumentoEX = "01"
        ElseIf cmbExoneracion.SelectedValue = "2" Then
            TipoDocumentoEX = "02"
        ElseIf cmbExoneracion.SelectedValue = "3" Then
            TipoDocumentoEX = "03"
        ElseIf cmbExoneracion.SelectedValue = "4" Then
            TipoDocumentoEX = "04"
        ElseIf cmbExoneracion.SelectedValue = "5" Then
            TipoDocumentoEX = "05"
        ElseIf cmbExoneracion.SelectedValue = "6" Then
            TipoDocumentoEX = "06"
        ElseIf cmbExoneracion.SelectedValue = "7" Then
            TipoDocumentoEX = "07"
        ElseIf cmbExoneracion.SelectedValue = "8" Then
            TipoDocumentoEX = "08"
        ElseIf cmbExoneracion.SelectedValue = "9" Then
            TipoDocumentoEX = "09"
        ElseIf cmbExoneracion.SelectedValue = "10" Then
            TipoDocumentoEX = "10"
        ElseIf cmbExoneracion.SelectedValue = "11" Then
            TipoDocumentoEX = "11"

        ElseIf cmbExoneracion.SelectedValue = "12" Then
            TipoDocumentoEX = "99"
        End If

    End Sub

    ''' <summary>
    ''' Institution version of the same mapping: values "1" to "12" become two-digit codes and "13"
    ''' becomes "99".
    ''' </summary>
    Private Sub cmbInstitucion_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbInstitucion.SelectionChangeCommitted

        If cmbInstitucion.SelectedValue = "1" Then
            CodigoInstitucion = "01"
        ElseIf cmbInstitucion.SelectedValue = "2" Then
            CodigoInstitucion = "02"
        ElseIf cmbInstitucion.SelectedValue = "3" Then
            CodigoInstitucion = "03"
        ElseIf cmbInstitucion.SelectedValue = "4" Then
            CodigoInstitucion = "04"
        ElseIf cmbInstitucion.SelectedValue = "5" Then
            CodigoInstitucion = "05"
        ElseIf cmbInstitucion.SelectedValue = "6" Then
            CodigoInstitucion = "06"
        ElseIf cmbInstitucion.SelectedValue = "7" Then
            CodigoInstitucion = "07"
        ElseIf cmbInstitucion.SelectedValue = "8" Then
            CodigoInstitucion = "08"
        ElseIf cmbInstitucion.SelectedValue = "9" Then
            CodigoInstitucion = "09"
        ElseIf cmbInstitucion.SelectedValue = "10" Then
            CodigoInstitucion = "10"
        ElseIf cmbInstitucion.SelectedValue = "11" Then
            CodigoInstitucion = "11"
        ElseIf cmbInstitucion.SelectedValue = "12" Then
            CodigoInstitucion = "12"

        ElseIf cmbInstitucion.SelectedValue = "13" Then
            CodigoInstitucion = "99"
        End If


    End Sub

    ''' <summary>
    ''' The trimmed number is handed over through Variables.PasaCedula, and the activities form is
    ''' shown as an MDI child of Form1 through its default instance.
    ''' </summary>
    Private Sub btnGetDataFromAPI_Click(sender As Object, e As EventArgs) Handles btnGetDataFromAPI.Click

        Variables.PasaCedula = txtCedula.Text.Trim

        frmActividades.MdiParent = Form1
        frmActividades.Show()

    End Sub


    ''' <summary>
    ''' The type text from the combo picks the pattern, and any type name not listed here is
    ''' rejected. For example, "Cédula Física" with "012345678" has nine digits but starts with 0,
    ''' so it returns False.
    ''' </summary>
    Private Function ValidarCedula(tipo As String, cedula As String) As Boolean
        ' Eliminar espacios en blanco al principio y al final del número de cédula
        cedula = cedula.Trim

        If tipo = "Cédula Física" Then
            ' The pattern requires exactly nine digits, so letters, dashes or inner spaces all
            ' fail.
            If Regex.IsMatch(cedula, "^\d{9}$") Then
                ' Verifica que no empiece por 0
                Return Not cedula(0) = "0"
            Else
                Return False
            End If
        ElseIf tipo = "Cédula Jurídica" Then
            If Regex.IsMatch(cedula, "^\d{10}$") Then
                ' No se requiere validar el primer dígito para este caso
                Return True
            Else
                Return False
            End If
        ElseIf tipo = "DIMEX" Then
            ' DIMEX accepts eleven or twelve digits and, like the nine-digit types, rejects a
            ' leading zero.
            If Regex.IsMatch(cedula, "^\d{11,12}$") Then
                ' Verifica que no empiece por 0
                Return Not cedula(0) = "0"
            Else
                Return False
            End If
        ElseIf tipo = "NITE" Then
            If Regex.IsMatch(cedula, "^\d{10}$") Then
                ' No se requiere validar el primer dígito para este caso
                Return True
            Else
                Return False
            End If
        ElseIf tipo = "Extranjero No Domiciliado" Then
            ' This type only checks for 1 to 20 letters or digits, so no length or leading-digit
            ' rule applies.
            If Regex.IsMatch(cedula, "^[A-Za-z0-9]{1,20}$") Then
                ' No se requiere validar el primer dígito para este caso
                Return True
            Else
                Return False
            End If
        ElseIf tipo = "No Contribuyente" Then
            If Regex.IsMatch(cedula, "^\d{9}$") Then
                ' Verifica que no empiece por 0
                Return Not cedula(0) = "0"
            Else
                Return False
            End If
        Else
            ' Tipo no válido
            Return False
        End If
    End Function

    ''' <summary>
    ''' Requires a document number, then passes it through Variables.PasaCodigo to a new frmExonet
    ''' shown modally, so this form waits until that window closes.
    ''' </summary>
    Private Sub btnGetDataFromAPIexo_Click(sender As Object, e As EventArgs) Handles btnGetDataFromAPIexo.Click

        ' Validacion codigo Exoneración
        ' No se pasa código
        If String.IsNullOrWhiteSpace(txtNumeroDocExoneracion.Text.Trim) Then
            MessageBox.Show("digite documento Exoneración")
            Return
        End If

        Variables.PasaCodigo = txtNumeroDocExoneracion.Text.Trim
        Dim frm As frmExonet = New frmExonet()
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Works only on a saved customer, which is why an empty txtCodigo stops it. Code, name and
    ''' identification are passed through Variables to the receiver activities form.
    ''' </summary>
    Private Sub btnactividadesReceptor_Click(sender As Object, e As EventArgs) Handles btnactividadesReceptor.Click

        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            MessageBox.Show("El código del cliente no puede estar vacío", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Variables.PasaCodigo = txtCodigo.Text.Trim
        Variables.NombreCliente = txtNombreComercial.Text
        Variables.PasaCedula = txtCedula.Text.Trim

        frmRegistroActividadReceptor.MdiParent = Form1
        frmRegistroActividadReceptor.Show()

    End Sub

    ''' <summary>
    ''' Fires on user and programmatic index changes alike, including the resets in
    ''' CargarExoneracion, LimpiarTextos and CargarCliente. Index -1 clears only the label and
    ''' leaves TipoDocumentoEX as it was.
    ''' </summary>
    Private Sub cmbExoneracion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExoneracion.SelectedIndexChanged
        ' DropDownList: el SelectedIndex ya está 0-based.
        Dim idx As Integer = cmbExoneracion.SelectedIndex
        If idx < 0 Then
            lblLey.Text = ""
            Return
        End If

        ' Convertimos a 1-based
        Dim number As Integer = idx + 1

        ' For example, index 4 becomes number 5 and code "05", index 9 becomes "10", and index 11
        ' becomes the special code "99". Positions beyond 12 empty the code.
        Select Case number
            Case 1 To 9
                ' "01" .. "09"
                TipoDocumentoEX = number.ToString().PadLeft(2, "0"c)
            Case 10, 11
                ' "10", "11"
                TipoDocumentoEX = number.ToString()
            Case 12
                ' “Caso especial 99”
                TipoDocumentoEX = "99"
            Case Else
                TipoDocumentoEX = ""
        End Select

        lblLey.Text = TipoDocumentoEX
    End Sub

    ''' <summary>
    ''' Institution version of the index mapping, also fired by programmatic resets. Index -1 clears
    ''' only the label and leaves CodigoInstitucion unchanged.
    ''' </summary>
    Private Sub cmbInstitucion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInstitucion.SelectedIndexChanged
        ' Obtener SelectedIndex del DropDownList
        Dim idx As Integer = cmbInstitucion.SelectedIndex
        If idx < 0 Then
            lblInstitucion.Text = ""
            Return
        End If

        ' Convertimos a 1-based
        Dim number As Integer = idx + 1

        ' For example, index 0 becomes "01", index 11 becomes "12", and index 12 becomes "99".
        ' Anything larger empties the code.
        Select Case number
            Case 1 To 9
                ' "01" .. "09"
                CodigoInstitucion = number.ToString().PadLeft(2, "0"c)
            Case 10, 11, 12
                ' "10", "11", "12"
                CodigoInstitucion = number.ToString()
            Case 13
                ' “Caso especial 99”
                CodigoInstitucion = "99"
            Case Else
                CodigoInstitucion = ""
        End Select

        ' Actualizar el Label
        lblInstitucion.Text = CodigoInstitucion
    End Sub

#Region "Clases para API"
    ''' <summary>
    ''' The property names match the JSON keys read by JsonConvert.DeserializeObject in
    ''' GetDataFromAPI. Keys missing from the response leave the property at Nothing or zero.
    ''' </summary>
    Public Class Regimen
        Public Property codigo As Integer
        Public Property descripcion As String
    End Class

    Public Class Situacion
        Public Property moroso As String
        Public Property omiso As String
        Public Property estado As String
        Public Property administracionTributaria As String
    End Class

    Public Class Actividad
        Public Property estado As String
        Public Property tipo As String
        Public Property codigo As String
        Public Property descripcion As String
    End Class

    ''' <summary>
    ''' Root object of the taxpayer response. GetDataFromAPI reads nombre, tipoIdentificacion,
    ''' regimen, situacion and actividades from it.
    ''' </summary>
    Public Class ApiResponse
        Public Property nombre As String
        Public Property tipoIdentificacion As String
        Public Property regimen As Regimen
        Public Property situacion As Situacion
        Public Property actividades As List(Of Actividad)
    End Class
#End Region

End Class
