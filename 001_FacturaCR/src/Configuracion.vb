' Shows one row of the Empresa table in text boxes and writes part of it back. On load, the
' identification-type list is filled and then CargarDatos reads the row whose Id matches
' txtCodigo. Saving runs Actualizar, which updates only the type, location, branch, terminal,
' activity and provider columns from their boxes and then reloads the row. Choosing an entry in
' cbCedula copies its two-character prefix into txtTipoCedula, which Actualizar saves. Every query
' runs on the shared oConexion, opened with Conectar and closed with Desconectar.
Imports MySql.Data
Imports MySql.Data.Types
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class Configuracion

    ''' <summary>
    ''' The list is filled before the data is loaded, so its default selection at index 0 cannot
    ''' overwrite the TipoCedula value that CargarDatos then puts in the text box.
    ''' </summary>
    Private Sub Configuracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarCbcedula()
        CargarDatos()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Actualizar()
    End Sub

    ''' <summary>
    ''' Each value is sent as the raw text of its box, and the row is chosen by the text in
    ''' txtCodigo, the same key that CargarDatos uses to read it.
    ''' </summary>
    Private Sub Actualizar()

        Try
            Conectar()

            ' Only the cedula type, location codes, branch, terminal, activity code and systems
            ' provider are written here. Name, cedula, representative, address, phone and email are
            ' not in this statement.
            Dim query As String =
                "UPDATE Empresa SET " &
                "TipoCedula=@TipoCedula, " &
                "CodigoBarrio=@CodigoBarrio, " &
                "Barrio=@Barrio, " &
                "CodigoDistrito=@CodigoDistrito, " &
                "Distrito=@Distrito, " &
                "CodigoCanton=@CodigoCanton, " &
                "Canton=@Canton, " &
                "CodigoProvincia=@CodigoProvincia, " &
                "Provincia=@Provincia, " &
                "CodigoPais=@CodigoPais, " &
                "CasaMatriz=@CasaMatriz, " &
                "Terminal=@Terminal, " &
                "CodigoActividad=@CodigoActividad, " &
                "ProveedorSistemas=@ProveedorSistemas " &
                "WHERE Id=@Id"
            ' The Using block disposes the command before Desconectar runs, whether the update
            ' succeeds or throws.
            Using cmdUpdateEmpresa As New MySqlCommand(query, oConexion)

                cmdUpdateEmpresa.Parameters.Clear()
                cmdUpdateEmpresa.Parameters.AddWithValue("@TipoCedula", txtTipoCedula.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoBarrio", txtCodigoBarrio.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Barrio", txtBarrio.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoDistrito", txtCodigoDistrito.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Distrito", txtDistrito.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoCanton", txtCodigoCanton.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Canton", txtCanton.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoProvincia", txtCodigoProvincia.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Provincia", txtProvincia.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoPais", txtCodigoPais.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CasaMatriz", txtCasaMatriz.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Terminal", txtTerminal.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@CodigoActividad", txtCodigoActividad.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@ProveedorSistemas", txtProveedorSistemas.Text)
                cmdUpdateEmpresa.Parameters.AddWithValue("@Id", txtCodigo.Text)

                cmdUpdateEmpresa.ExecuteNonQuery()
            End Using

            Desconectar()

            MsgBox("Actualización de registro exitosa !", MsgBoxStyle.Information)

        Catch ex As MySqlException
            ' Desconectar appears in both branches because this Try has no Finally block.
            MsgBox("Error: " & ex.Message)
            Desconectar()
        End Try

        ' This runs after both the success path and a caught MySqlException, so the boxes always
        ' show what the table holds, not what was typed.
        CargarDatos()

    End Sub
    Private Sub btnApi_Click(sender As Object, e As EventArgs) Handles btnApi.Click
        Dim oFrm As New DatosAPI
        oFrm.ShowDialog()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills every box from the Empresa row keyed by txtCodigo, or clears them all when no row
    ''' matches.
    ''' </summary>
    Private Sub CargarDatos()

        Try
            Conectar()
            Dim str As String = "SELECT * FROM Empresa WHERE Id = @Id"
            Dim cmdEmpresa As New MySqlCommand(str, oConexion)
            ' The Id is sent as text, so the value is passed exactly as typed in txtCodigo.
            cmdEmpresa.Parameters.Add("@Id", MySqlDbType.VarChar).Value = txtCodigo.Text
            Dim ad As MySqlDataAdapter = New MySqlDataAdapter(cmdEmpresa)
            Dim dt As DataTable = New DataTable
            ad.Fill(dt)

            If dt.Rows.Count > 0 Then

                ' Only the first returned row is read, so any further rows with the same Id are
                ' ignored.
                Dim row As DataRow = dt.Rows(0)

                ' NULL columns become empty strings, because calling ToString on DBNull would not
                ' give a blank box.
                txtEmpresa.Text = If(IsDBNull(row("NombreComercial")), "", row("NombreComercial").ToString())
                txtRepresentante.Text = If(IsDBNull(row("Representante")), "", row("Representante").ToString())
                txtCedula.Text = If(IsDBNull(row("Cedula")), "", row("Cedula").ToString())
                txtTipoCedula.Text = If(IsDBNull(row("TipoCedula")), "", row("TipoCedula").ToString())
                txtDireccion1.Text = If(IsDBNull(row("Direccion1")), "", row("Direccion1").ToString())
                txtTelefono.Text = If(IsDBNull(row("Telefono")), "", row("Telefono").ToString())
                txtCorreo.Text = If(IsDBNull(row("CorreoElectronico")), "", row("CorreoElectronico").ToString())
                txtCodigoBarrio.Text = If(IsDBNull(row("CodigoBarrio")), "", row("CodigoBarrio").ToString())
                txtBarrio.Text = If(IsDBNull(row("Barrio")), "", row("Barrio").ToString())
                txtCodigoDistrito.Text = If(IsDBNull(row("CodigoDistrito")), "", row("CodigoDistrito").ToString())
                txtDistrito.Text = If(IsDBNull(row("Distrito")), "", row("Distrito").ToString())
                txtCodigoCanton.Text = If(IsDBNull(row("CodigoCanton")), "", row("CodigoCanton").ToString())
                txtCanton.Text = If(IsDBNull(row("Canton")), "", row("Canton").ToString())
                txtCodigoProvincia.Text = If(IsDBNull(row("CodigoProvincia")), "", row("CodigoProvincia").ToString())
                txtProvincia.Text = If(IsDBNull(row("Provincia")), "", row("Provincia").ToString())
                txtCodigoPais.Text = If(IsDBNull(row("CodigoPais")), "", row("CodigoPais").ToString())
                txtCasaMatriz.Text = If(IsDBNull(row("CasaMatriz")), "", row("CasaMatriz").ToString())
                txtTerminal.Text = If(IsDBNull(row("Terminal")), "", row("Terminal").ToString())
                txtCodigoActividad.Text = If(IsDBNull(row("CodigoActividad")), "", row("CodigoActividad").ToString())
                txtProveedorSistemas.Text = If(IsDBNull(row("ProveedorSistemas")), "", row("ProveedorSistemas").ToString())

            Else
                ' Clearing every box here keeps a missing row from leaving values from an earlier
                ' load on screen.
                txtEmpresa.Clear()
                txtRepresentante.Clear()
                txtCedula.Clear()
                txtTipoCedula.Clear()
                txtDireccion1.Clear()
                txtTelefono.Clear()
                txtCorreo.Clear()
                txtCodigoBarrio.Clear()
                txtBarrio.Clear()
                txtCodigoDistrito.Clear()
                txtDistrito.Clear()
                txtCodigoCanton.Clear()
                txtCanton.Clear()
                txtCodigoProvincia.Clear()
                txtProvincia.Clear()
                txtCodigoPais.Clear()
                txtCasaMatriz.Clear()
                txtTerminal.Clear()
                txtCodigoActividad.Clear()
                txtProveedorSistemas.Clear()
            End If


        Catch ex As MySql.Data.MySqlClient.MySqlException
            MessageBox.Show(ex.Message)
        Finally
            ' Finally closes the connection whether the fill succeeds, finds no row or throws.
            Desconectar()
        End Try

    End Sub

    ''' <summary>
    ''' Each entry starts with a two-digit code and a hyphen, which is the layout
    ''' cbCedula_SelectionChangeCommitted depends on.
    ''' </summary>
    Public Sub CargarCbcedula()
        cbCedula.Items.Clear()
        With cbCedula
            .Items.Add("01-Cedula Fisica")
            .Items.Add("02-Cedula Juridica")
            .Items.Add("03-DIMEX")
            .Items.Add("04-NITE")
        End With
        ' Setting the index in code does not raise SelectionChangeCommitted, so txtTipoCedula is
        ' left unchanged here.
        cbCedula.SelectedIndex = 0
    End Sub

    Private Sub cbCedula_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbCedula.SelectionChangeCommitted
        ' This takes the first two characters of the chosen entry, so "02-Cedula Juridica" puts
        ' "02" in txtTipoCedula. The event fires only when the user picks an entry.
        txtTipoCedula.Text = Mid(cbCedula.Text, 1, 2)
    End Sub
End Class
