' Maintains the customer table through a Windows form: a grid lists Id, Representante, Cedula and
' Telefono and can be narrowed by a name prefix, while text boxes hold one customer for creating
' or editing. Clicking a grid row or searching by cédula loads the whole record into the boxes,
' with txtCodigo holding its Id; an empty Id means a new customer and a filled one means an
' update. Saving runs email, duplicate, required-field and cédula-format checks in turn, passing
' results back through the shared Resp flag. Each database step brackets its work between
' ConexionDB.Conectar and Desconectar. A second path looks up a cédula in the tax web service and
' shows the returned taxpayer data.
Option Strict Off
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.Net
Imports System.Text.RegularExpressions

Public Class frmRegistroClientesNuevo

    ''' <summary>
    ''' Backs dgvDatos so that txtFiltro can narrow rows through RowFilter without another query;
    ''' CargarGrilla swaps in a fresh table after each save or edit.
    ''' </summary>
    Private dv As New DataView
    ''' <summary>
    ''' Shared result of the last validation call: ValidarCorreo sets it True for a well-formed
    ''' address and ValidarRegistroCedula sets it True when the cédula already exists, so callers
    ''' must read it right after the call it belongs to.
    ''' </summary>
    Private Resp As Boolean
    ''' <summary>
    ''' Exemption data written on insert; LimpiarTextos resets these fields to False or empty, so
    ''' each insert after a clear starts from those values.
    ''' </summary>
    Private Exoneracion As Boolean = False
    Private TipoDocumentoEX As String = ""
    Private NumeroDocumentoEX As String = ""
    Private Articulo As String = ""
    Private Inciso As String = ""
    Private CodigoInstitucion As String = ""
    Private FechaEmisionEX As String = ""
    Private TarifaExonerada As String = ""
    ''' <summary>
    ''' Inserted as the credit limit of each new customer; nothing in this class changes it from 0.
    ''' </summary>
    Private CreditoMaximo As Double = 0

    ' Valores por omisión
    Private MedioPago As String = "Efectivo"
    ''' <summary>
    ''' These defaults, with MedioPago above, are written only by the insert in btnGuardar_Click;
    ''' btnEditar_Click leaves those columns untouched.
    ''' </summary>
    Private Condicion As String = "Contado"
    Private Precio As String = "Precio 1"
    Private Plazo As String = "0"


    ' Quitar el botón cerrar de la ventana
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal HWnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal HMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Removes the Close item from the window's system menu, then fills the identification combo
    ''' before the grid.
    ''' </summary>
    Private Sub frmRegistroClientesNuevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim HMenu As Integer
        Dim lResult As Integer
        ' A bRevert of 0 returns the window's own menu so it can be changed.
        HMenu = GetSystemMenu(Handle, 0)
        ' &HF060 is SC_CLOSE and 0 is MF_BYCOMMAND, so the Close command is removed by its ID.
        lResult = RemoveMenu(HMenu, &HF060, 0)

        CargarIdentificacion()
        CargarGrilla()
    End Sub

    ''' <summary>
    ''' ValidarCedula compares the combo's text against six fixed type names, so a type whose shown
    ''' text differs from all of them fails validation on every save.
    ''' </summary>
    Private Sub CargarIdentificacion()
        ConexionDB.Conectar()
        ConexionDB.cargarCombo("tipoidentificacion", "Id,Nombre", "order by Id", cmbIdentificacion)
        ' Index 0 exists only if the table returned at least one row; otherwise this assignment
        ' throws.
        cmbIdentificacion.SelectedIndex = 0
        ConexionDB.Desconectar()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole list from the database; on an error the message is shown and the grid
    ''' keeps its previous contents.
    ''' </summary>
    Private Sub CargarGrilla()
        Dim ds As DataSet
        Try
            ConexionDB.Conectar()
            ' The column order here fixes the indexes used in FormatoGrilla and in
            ' dgvDatos_CellClick, which reads the Id from column 0.
            Dim da As New MySqlDataAdapter("select Id,Representante,Cedula,Telefono from clientes order by Id", Conexion)
            ds = New DataSet
            da.Fill(ds)

            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            FormatoGrilla()
            ConexionDB.Desconectar()
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Indexes 0 to 3 rely on the four columns selected in CargarGrilla; adding or reordering
    ''' columns there shifts these headers and widths.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Cedula"
            .Columns(3).HeaderText = "Telefono"
            .Columns(0).Width = 100
            .Columns(1).Width = 365
            .Columns(2).Width = 100
            .Columns(3).Width = 100
        End With
    End Sub

    ''' <summary>
    ''' Fills every box, txtCodigo included, from the first row with a matching cédula; afterwards
    ''' btnEditar_Click updates that record, while btnGuardar_Click refuses because the cédula
    ''' already exists. Nothing happens when the box is empty.
    ''' </summary>
    Private Sub BuscarXCedula()
        If txtCedula.TextLength > 0 Then
            Dim read As MySqlDataReader
            ConexionDB.Conectar()
            ' The cédula goes in as a separate argument for the ? placeholder instead of being
            ' joined into the condition text.
            read = ConexionDB.buscar("clientes", "*", "where Cedula=?", txtCedula.Text.Trim)
            If ConexionDB.hayDatos(read) Then
                read.Read()
                txtCodigo.Text = read.Item("Id").ToString
                txtNombreComercial.Text = read.Item("NombreComercial").ToString
                txtRepresentante.Text = read.Item("Representante").ToString
                txtCedula.Text = read.Item("Cedula").ToString
                txtTelefono.Text = read.Item("Telefono").ToString
                cmbIdentificacion.Text = read.Item("TipoCedula").ToString
                txtCorreoElectronico.Text = read.Item("CorreoElectronico").ToString
                txtDireccion.Text = read.Item("Direccion").ToString
                txtCodigoActividad.Text = read.Item("CodigoActividad").ToString
            Else
                MessageBox.Show("Registro no existe....", "Atención", MessageBoxButtons.OK)
            End If
            ConexionDB.Desconectar()
        End If
    End Sub


    ''' <summary>
    ''' Relies on the MailAddress constructor throwing for a malformed or empty address; the
    ''' exception text is shown first, and the caller may then show its own message.
    ''' </summary>
    Private Sub ValidarCorreo()
        Try
            Dim mail As New System.Net.Mail.MailAddress(txtCorreoElectronico.Text)
            Resp = True
        Catch ex As Exception
            Resp = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing txtCodigo puts btnGuardar on its insert path; Nuevo and Editar stay disabled until
    ''' a save or edit succeeds.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()
        btnNuevo.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub ValidarRegistroCedula() 'Validar que no exista la cedula
        Dim read As MySqlDataReader
        ' Starting False makes an empty cédula count as not found; btnGuardar_Click then stops at
        ' its required-field check instead.
        Resp = False
        If txtCedula.TextLength > 0 Then
            Conectar()
            read = ConexionDB.buscar("clientes", "*", "where Cedula=?", txtCedula.Text.Trim)
            If hayDatos(read) Then
                read.Read()
                ' Only the presence of a row decides the result; the row's values are not read.
                Resp = True
            End If
            Desconectar()
        End If
    End Sub

    Private Sub LimpiarTextos()
        txtCodigo.Clear()
        txtNombreComercial.Clear()
        txtRepresentante.Clear()
        txtCedula.Clear()
        txtTelefono.Clear()
        txtCorreoElectronico.Clear()
        txtDireccion.Clear()
        txtCodigoActividad.Clear()
        Exoneracion = False
        TipoDocumentoEX = ""
        NumeroDocumentoEX = ""
        Articulo = ""
        Inciso = ""
        CodigoInstitucion = ""
        FechaEmisionEX = ""
        TarifaExonerada = ""
        txtNombreComercial.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and each stops the save with its own message: email format,
    ''' existing cédula, required fields, then cédula format for the chosen type. For example, a
    ''' blank email fails first even when every other box is empty.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ValidarCorreo()
        If Resp = False Then
            MessageBox.Show("Correo electrónico no es valido", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ValidarRegistroCedula()
        If Resp = True Then
            MessageBox.Show("Esta cedula ya existe utilice opción editar", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Or evaluates every comparison, and any one of these six boxes left empty blocks the
        ' save; txtCodigoActividad is not required.
        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos básicos sin datos....", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim tipoCedula As String = cmbIdentificacion.Text
        Dim cedula As String = txtCedula.Text

        ' The empty Then branch means only a False result acts.
        If ValidarCedula(tipoCedula, cedula) Then
        Else
            MessageBox.Show("Cédula no válida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            ' An Id in txtCodigo means a loaded record, which has to go through btnEditar instead.
            If txtCodigo.TextLength = 0 Then
                ConexionDB.Conectar()
                ' Columns and values pair by position, twenty-one of each; adding a column needs a
                ' value at the same place in the list.
                ConexionDB.agregar("Clientes", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,MedioPago,Condicion,Precio,Plazo,CreditoMaximo,Direccion,Exoneracion,TipoDocumentoEX,NumeroDocumentoEX,Articulo,Inciso,CodigoInstitucion,FechaEmisionEX,TarifaExonerada,CodigoActividad", _
                                   txtNombreComercial.Text.Trim, txtRepresentante.Text.Trim, txtCedula.Text.Trim, cmbIdentificacion.Text, txtTelefono.Text.Trim, txtCorreoElectronico.Text.Trim, MedioPago, Condicion, Precio, Plazo, CreditoMaximo, txtDireccion.Text.Trim, Exoneracion, TipoDocumentoEX, NumeroDocumentoEX, Articulo, Inciso, CodigoInstitucion, FechaEmisionEX, TarifaExonerada, txtCodigoActividad.Text)
                ConexionDB.Desconectar()
                ' Clearing before CargarGrilla leaves the form ready for another customer; the new
                ' row appears once the grid reloads.
                LimpiarTextos()
                btnNuevo.Enabled = True
                btnEditar.Enabled = True
                MessageBox.Show("Cliente Creado con éxito.", "Atención", MessageBoxButtons.OK)
                CargarGrilla()
            Else
                MessageBox.Show("Si quiere guardar este elemento, use el botón actualizar.", "Atención", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure, so Desconectar also runs when agregar throws.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same checks as saving except the duplicate-cédula test, so a record may keep its
    ''' own cédula; an invalid email exits after only the exception message.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ValidarCorreo()
        If Resp = False Then Exit Sub

        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos basicos si datos....", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim tipoCedula As String = cmbIdentificacion.Text
        Dim cedula As String = txtCedula.Text

        If ValidarCedula(tipoCedula, cedula) Then
        Else
            MessageBox.Show("Cédula no válida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Try
            If txtCodigo.TextLength > 0 Then
                ConexionDB.Conectar()

                ' Only these eight columns change; payment defaults, credit limit and exemption
                ' fields keep their stored values. The Id from txtCodigo is the last value,
                ' matching the ? in the where clause.
                ConexionDB.actualizar("clientes", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,Direccion,CodigoActividad", _
                                      "where Id = ?", txtNombreComercial.Text.Trim, txtRepresentante.Text.Trim, txtCedula.Text.Trim, cmbIdentificacion.Text, txtTelefono.Text.Trim, txtCorreoElectronico.Text.Trim, txtDireccion.Text.Trim, txtCodigoActividad.Text, txtCodigo.Text)
                ConexionDB.Desconectar()

                LimpiarTextos()
                btnNuevo.Enabled = True
                btnEditar.Enabled = True
                MessageBox.Show("Cliente Editado con éxito.", "Atención", MessageBoxButtons.OK)
                CargarGrilla()
            Else
                MessageBox.Show("Si quiere guardar este elemento, use el botón agregar.", "Atención", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Also runs when actualizar throws, so Desconectar is called on both paths.
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub btnBuscarXCedula_Click(sender As Object, e As EventArgs) Handles btnBuscarXCedula.Click
        BuscarXCedula()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Doubling the quote escapes it inside the expression literal. For example, O'NEIL becomes
        ' 'O''NEIL%', a prefix match on Representante. A *, %, [ or ] typed in the filter is
        ' matched literally.
        dv.RowFilter = "Representante LIKE '" & System.Text.RegularExpressions.Regex.Replace(txtFiltro.Text.Replace("'", "''"), "[*%\[\]]", "[$0]") & "%'"
    End Sub

    Private Sub dgvDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellClick
        ' A click on an empty grid has no current row to read, so it is ignored.
        If Not dgvDatos.RowCount > 0 Then Exit Sub
        ' Column 0 is the Id selected in CargarGrilla; BuscarXCodigo then reloads the full record,
        ' since the grid holds only four columns.
        txtCodigo.Text = Convert.ToString(dgvDatos.CurrentRow.Cells(0).Value)
        BuscarXCodigo()
    End Sub

    ''' <summary>
    ''' Same field mapping as BuscarXCedula but keyed on Id; both need changing together when a
    ''' column is added to the form.
    ''' </summary>
    Private Sub BuscarXCodigo()
        If txtCodigo.TextLength > 0 Then
            Dim read As MySqlDataReader
            ConexionDB.Conectar()
            read = ConexionDB.buscar("clientes", "*", "where Id=?", txtCodigo.Text.Trim)
            If ConexionDB.hayDatos(read) Then
                read.Read()
                txtCodigo.Text = read.Item("Id").ToString
                txtNombreComercial.Text = read.Item("NombreComercial").ToString
                txtRepresentante.Text = read.Item("Representante").ToString
                txtCedula.Text = read.Item("Cedula").ToString
                txtTelefono.Text = read.Item("Telefono").ToString
                cmbIdentificacion.Text = read.Item("TipoCedula").ToString
                txtCorreoElectronico.Text = read.Item("CorreoElectronico").ToString
                txtDireccion.Text = read.Item("Direccion").ToString
                txtCodigoActividad.Text = read.Item("CodigoActividad").ToString
            Else
                MessageBox.Show("Registro no existe....", "Atención", MessageBoxButtons.OK)
            End If
            ConexionDB.Desconectar()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the trimmed cédula fits the pattern for its type; an unknown type or
    ''' a non-matching value falls to the final False. For example, Cédula Física 112345678 passes,
    ''' while 012345678 matches the nine-digit pattern but fails the leading-zero test.
    ''' </summary>
    Private Function ValidarCedula(tipo As String, cedula As String) As Boolean
        ' Quitar espacios en blanco
        cedula = cedula.Trim()

        If tipo = "Cédula Física" Then
            ' Validar 9 dígitos numéricos y que no comience por cero
            If Regex.IsMatch(cedula, "^\d{9}$") Then
                ' cedula(0) is the first Char; with Option Strict Off it compares against the
                ' string "0".
                Return cedula(0) <> "0"
            End If
        ElseIf tipo = "Cédula Jurídica" Then
            ' Validar 10 dígitos numéricos
            If Regex.IsMatch(cedula, "^\d{10}$") Then
                Return True
            End If
        ElseIf tipo = "DIMEX" Then
            ' Validar 11 o 12 dígitos numéricos y que no comience con cero
            If Regex.IsMatch(cedula, "^\d{11,12}$") Then
                Return cedula(0) <> "0"
            End If
        ElseIf tipo = "NITE" Then
            ' Validar 10 dígitos numéricos
            If Regex.IsMatch(cedula, "^\d{10}$") Then
                Return True
            End If
        ElseIf tipo = "Extranjero No Domiciliado" Then
            ' Validar números y letras, hasta 20 caracteres
            If Regex.IsMatch(cedula, "^[A-Za-z0-9]{1,20}$") Then
                ' Unlike the other types, letters are accepted here, so AB12 passes.
                Return True
            End If
        ElseIf tipo = "No Contribuyente" Then
            ' Validar 9 dígitos numéricos y que no comience por cero
            If Regex.IsMatch(cedula, "^\d{9}$") Then
                Return cedula(0) <> "0"
            End If
        End If

        ' Si no coincide con ninguna validación, retornar False
        Return False
    End Function

    ''' <summary>
    ''' Hands the trimmed cédula to frmActividades through PasaCedula, set before Show, and opens
    ''' that form inside Form1.
    ''' </summary>
    Private Sub btnGetDataFromAPI_Click(sender As Object, e As EventArgs) Handles btnGetDataFromAPI.Click
        PasaCedula = txtCedula.Text.Trim
        frmActividades.MdiParent = Form1
        frmActividades.Show()

    End Sub

    ''' <summary>
    ''' Queries the tax web service with the cédula and shows name, identification type, status,
    ''' regime and each activity in one message box. Any failure, whether network, HTTP error status
    ''' or a missing section in the reply, lands in the catch and is reported as not registered or
    ''' offline.
    ''' </summary>
    Private Sub GetDataFromAPI()
        If txtCedula.Text = "" Then
            MsgBox("Digite numero de cedula", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Definir la URL de la API
        Dim apiUrl As String = "https://api.hacienda.go.cr/fe/ae?identificacion=" & txtCedula.Text.Trim

        Try
            ' Crear la solicitud GET
            Dim request As HttpWebRequest = CType(WebRequest.Create(apiUrl), HttpWebRequest)
            request.Method = "GET"

            ' Obtener la respuesta
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using reader As New IO.StreamReader(response.GetResponseStream())
                    Dim json As String = reader.ReadToEnd()

                    ' Deserializar el JSON en objetos
                    Dim apiResponseObj As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(json)

                    ' Utilizar los datos en tu lógica
                    Dim actividadesTexto As String = "Actividades:" & vbCrLf
                    ' Each activity adds two lines, its description and then its code, both
                    ' prefixed with a dash.
                    For Each act As Actividad In apiResponseObj.actividades
                        actividadesTexto &= "- " & act.descripcion & vbCrLf
                        actividadesTexto &= "- " & act.codigo & vbCrLf
                    Next

                    ' Mostrar los datos en un MessageBox
                    MessageBox.Show("Nombre  " & apiResponseObj.nombre &
                            vbCrLf & "Tipo Identificacion  " & apiResponseObj.tipoIdentificacion &
                            vbCrLf & "Estado " & apiResponseObj.situacion.estado &
                            vbCrLf & "Regimen " & apiResponseObj.regimen.descripcion & vbCrLf &
                            actividadesTexto,
                            "Datos del cliente",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Numero de cedula no está Inscrito o no tienes acceso a internet...!" & ex.Message)
        End Try
    End Sub

    ' Clases para deserializar el JSON
    Public Class Regimen
        ''' <summary>
        ''' Regime part of the reply; only descripcion is shown.
        ''' </summary>
        Public Property codigo As Integer
        Public Property descripcion As String
    End Class

    ''' <summary>
    ''' Status part of the reply; GetDataFromAPI shows only estado from it.
    ''' </summary>
    Public Class Situacion
        Public Property moroso As String
        Public Property omiso As String
        Public Property estado As String
        Public Property administracionTributaria As String
    End Class

    ''' <summary>
    ''' One registered activity; its descripcion and codigo are shown, while estado and tipo are
    ''' filled but not displayed.
    ''' </summary>
    Public Class Actividad
        Public Property estado As String
        Public Property tipo As String
        Public Property codigo As String
        Public Property descripcion As String
    End Class

    ''' <summary>
    ''' Root of the reply; if regimen, situacion or actividades is absent, reading into it throws,
    ''' and the catch reports a failed lookup.
    ''' </summary>
    Public Class ApiResponse
        Public Property nombre As String
        Public Property tipoIdentificacion As String
        Public Property regimen As Regimen
        Public Property situacion As Situacion
        Public Property actividades As List(Of Actividad)
    End Class
End Class
