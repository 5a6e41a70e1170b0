' Maintains supplier records in the Proveedores table: it adds, edits or deletes the row shown in
' the form's fields, and it can fill those fields from the shared Proveedor object. On load it
' removes Close from the window menu and fills four combo boxes from lookup tables. Every database
' step is wrapped in Conectar and Desconectar around a shared helper (cargarCombo, agregar,
' actualizar, Eliminar). An empty txtCodigo marks a new supplier and a filled one marks an
' existing row. Save and edit run the same checks in the same order: email first, then the credit
' amount, then the required fields.
Imports System.Data.Odbc

Public Class frmRegistroProveedores
    ''' <summary>
    ''' Result of the last ValidarCorreo call. It is only meaningful right after that call, because
    ''' callers read it instead of a return value.
    ''' </summary>
    Dim Resp As Boolean
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wflags As Integer) As Integer

    Private Sub frmRegistroProveedores_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu As Integer
        Dim menuitemCount As Integer

        hMenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position. The result is nonzero on success, not an item count.
        menuItemCount = RemoveMenu(hMenu, &HF060, 0)

        ' Each loader assumes its table returns at least one row, because setting SelectedIndex to
        ' 0 on an empty combo throws ArgumentOutOfRangeException.
        CargarPlazo()
        CargarMedioPago()
        CargarCondicion()
        CargarIdentificacion()
    End Sub

    Private Sub CargarIdentificacion()
        Conectar()
        cargarCombo("tipoidentificacion", "Id,Nombre", "order by Id", cmbIdentificacion)
        cmbIdentificacion.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub CargarMedioPago()
        Conectar()
        ' LIMIT 4 offers only the four lowest-Id payment methods, not every row in mediospago.
        cargarCombo("mediospago", "Id,Nombre", "order by Id LIMIT 4", cmbMedioPago)
        cmbMedioPago.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub CargarCondicion()
        Conectar()
        ' LIMIT 2 offers only the first two sale conditions by Id.
        cargarCombo("condicionesventa", "Id,Nombre", "order by Id LIMIT 2", cmbCondicion)
        cmbCondicion.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub CargarPlazo()
        Conectar()
        cargarCombo("plazos", "Id,Dias", "order by Id", cmbPlazo)
        cmbPlazo.SelectedIndex = 0
        Desconectar()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarTextos()

        ' Only Guardar stays usable while a new supplier is typed; the three disabled buttons come
        ' back after a successful save, edit or delete.
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnEditar.Enabled = False

    End Sub

    Private Sub ValidarCorreo()
        Try
            ' The MailAddress constructor is used only for its parsing: it throws on a malformed
            ' address, so "abc" (no @) lands in the Catch and its message is shown.
            Dim email As New System.Net.Mail.MailAddress(txtCorreoElectronico.Text)
            Resp = True
        Catch ex As Exception
            Resp = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ValidarCorreo()
        If Not Resp Then
            Exit Sub
        End If

        ' IsNumeric accepts the "0.00" that LimpiarTextos puts in, so the credit field only fails
        ' if the user types non-numeric text.
        If Not IsNumeric(txtCreditoMaximo.Text) Then
            MessageBox.Show("Credito no es Numerico....")
            Exit Sub
        End If

        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or
            txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If


        ' An empty code means the supplier has no database Id yet, so this inserts; a loaded
        ' supplier must go through btnEditar instead.
        If txtCodigo.TextLength = 0 Then
            Conectar()
            ' The eleven values follow the column list position by position; the combos store
            ' their displayed Text, not a selected value.
            agregar("Proveedores", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,MedioPago,Condicion,Plazo,CreditoMaximo,Direccion",
                    txtNombreComercial.Text.Trim(), txtRepresentante.Text.Trim(), txtCedula.Text.Trim(),
                    cmbIdentificacion.Text, txtTelefono.Text.Trim(), txtCorreoElectronico.Text.Trim(),
                    cmbMedioPago.Text, cmbCondicion.Text, cmbPlazo.Text, txtCreditoMaximo.Text, txtDireccion.Text.Trim())
            Desconectar()
            ' Clearing txtCodigo returns the form to new-supplier mode for the next entry.
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Proveedor Creado con éxito.", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Si quiere guardar este elemento, use el botón actualizar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click

        ValidarCorreo()
        If Not Resp Then
            Exit Sub
        End If

        If Not IsNumeric(txtCreditoMaximo.Text) Then
            MessageBox.Show("Credito no es Numerico....")
            Exit Sub
        End If

        If txtNombreComercial.Text = "" Or txtRepresentante.Text = "" Or txtCedula.Text = "" Or
            txtTelefono.Text = "" Or txtCorreoElectronico.Text = "" Or txtDireccion.Text = "" Then
            MessageBox.Show("Existen campos basicos si datos....")
            Exit Sub
        End If

        If txtCodigo.TextLength > 0 Then
            Conectar()
            ' The twelfth argument, txtCodigo.Text, binds to the single ? in the where clause
            ' after the eleven column values.
            actualizar("Proveedores", "NombreComercial,Representante,Cedula,TipoCedula,Telefono,CorreoElectronico,MedioPago,Condicion,Plazo,CreditoMaximo,Direccion", "where Id = ?",
                       txtNombreComercial.Text.Trim(), txtRepresentante.Text.Trim(), txtCedula.Text.Trim(),
                       cmbIdentificacion.Text, txtTelefono.Text.Trim(), txtCorreoElectronico.Text.Trim(),
                       cmbMedioPago.Text, cmbCondicion.Text, cmbPlazo.Text, txtCreditoMaximo.Text, txtDireccion.Text.Trim(), txtCodigo.Text)

            Desconectar()
            LimpiarTextos()
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnEditar.Enabled = True
            MsgBox("Proveedor Editado con éxito.", MsgBoxStyle.Exclamation)
        Else
            ' An empty code here means nothing has been loaded, so there is no row to update.
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        ' IdRegistrado reads TablaFactura and IdDetalle, so both must be set before each call;
        ' IdDetalle stays "IdProveedor" for all four tables.
        TablaFactura = "Compra"
        IdDetalle = "IdProveedor"
        ' The four lookups run in order: Compra, Cotizacion, Ingreso, Salida. The first table that
        ' still references this supplier stops the delete, so a row is removed only when none of
        ' them do.
        If IdRegistrado(txtCodigo.Text) Then
            MsgBox("El id está registrada en facturas no se puede eliminar")
            Exit Sub
        Else
            TablaFactura = "Cotizacion"
            If IdRegistrado(txtCodigo.Text) Then
                MsgBox("El id está registrada en facturas no se puede eliminar")
                Exit Sub
            Else
                TablaFactura = "Ingreso"
                If IdRegistrado(txtCodigo.Text) Then
                    MsgBox("El id está registrada en facturas no se puede eliminar")
                    Exit Sub
                Else
                    TablaFactura = "Salida"
                    If IdRegistrado(txtCodigo.Text) Then
                        MsgBox("El id está registrada en facturas no se puede eliminar")
                        Exit Sub
                    Else
                        ' The delete itself also requires a non-empty code, so pressing Borrar on
                        ' a blank form changes nothing in Proveedores.
                        If txtCodigo.TextLength > 0 Then
                            Conectar()
                            Eliminar("Proveedores", "where Id = ?", txtCodigo.Text)
                            Desconectar()
                            LimpiarTextos()
                            btnNuevo.Enabled = True
                            btnBorrar.Enabled = True
                            btnEditar.Enabled = True
                            MsgBox("Proveedor Eliminado con éxito.", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub LimpiarTextos()
        txtCodigo.Clear()
        txtNombreComercial.Clear()
        txtRepresentante.Clear()
        txtCedula.Clear()
        txtTelefono.Clear()
        txtCorreoElectronico.Clear()
        ' The credit field is reset to a numeric default rather than cleared, so the IsNumeric
        ' check passes unless the user changes it.
        txtCreditoMaximo.Text = "0.00"
        txtDireccion.Clear()

        ' Resetting the combos to their first item relies on the load step having filled each of
        ' them.
        cmbIdentificacion.SelectedIndex = 0
        cmbMedioPago.SelectedIndex = 0
        cmbCondicion.SelectedIndex = 0
        cmbPlazo.SelectedIndex = 0
    End Sub

    Private Sub btnLista_Click(sender As Object, e As EventArgs) Handles btnLista.Click
        ' NombreForm is a shared value set before the list form opens; the list is shown as an MDI
        ' child of the Form1 instance.
        NombreForm = "RegistroProveedores"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub

    Public Sub CargarProveedor_old()
        ' Copies the shared Proveedor into the controls without a Try, so any error raised here
        ' goes to the caller.
        CargarDatosProveedor()
        txtCodigo.Text = Proveedor.Id
        txtNombreComercial.Text = Proveedor.NombreComercial
        txtRepresentante.Text = Proveedor.Representante
        txtCedula.Text = Proveedor.Cedula
        cmbIdentificacion.Text = Proveedor.TipoCedula
        txtTelefono.Text = Proveedor.Telefono
        txtCorreoElectronico.Text = Proveedor.CorreoElectronico
        cmbMedioPago.Text = Proveedor.MedioPago
        cmbCondicion.Text = Proveedor.Condicion
        cmbPlazo.Text = Proveedor.Plazo
        txtCreditoMaximo.Text = Proveedor.CreditoMaximo.ToString("0.00")
        txtDireccion.Text = Proveedor.Direccion
        txtCodigo.Focus()
    End Sub




    Public Sub CargarProveedor()
        Try
            ' CargarDatosProveedor runs first because every following line reads Proveedor. If any
            ' step throws, the Catch shows the message, and fields already assigned keep their new
            ' values.
            CargarDatosProveedor()
            txtCodigo.Text = Proveedor.Id

            txtNombreComercial.Text = Proveedor.NombreComercial
            txtRepresentante.Text = Proveedor.Representante
            txtCedula.Text = Proveedor.Cedula
            cmbIdentificacion.Text = Proveedor.TipoCedula
            txtTelefono.Text = Proveedor.Telefono
            txtCorreoElectronico.Text = Proveedor.CorreoElectronico
            cmbMedioPago.Text = Proveedor.MedioPago
            cmbCondicion.Text = Proveedor.Condicion
            cmbPlazo.Text = Proveedor.Plazo
            ' The credit is shown with two decimals, for example 1500 becomes "1500.00", matching
            ' the "0.00" default.
            txtCreditoMaximo.Text = Proveedor.CreditoMaximo.ToString("0.00")
            txtDireccion.Text = Proveedor.Direccion

            txtCodigo.Focus()
        Catch ex As Exception
            MessageBox.Show("Error al cargar datos del proveedor:" & ex.Message)
        End Try
    End Sub
End Class
