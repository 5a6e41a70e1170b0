' Event handlers for a touch sales screen built around the dgvDatos line grid. They delete lines
' and recompute totals, and they run a chain of checks before handing the sale to frmCobroTactil.
' They also block closing while lines remain and open helper forms for the issuer and receiver
' activities. The shared NombreForm is set to "GestionTactil" before another form opens.
' PasaCodigo carries a client id out and an activity back: the two public Cargar methods copy
' whatever PasaCodigo holds when they are called.
Imports MySql.Data.MySqlClient
Imports PointOfSale.ConsultasSQL
Imports ZXing
Imports PointOfSale.VariablesConfiguracion

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the row that holds the current cell, then calls SumarTotales so the totals match the
    ''' remaining rows. Any exception, such as having no current cell, is caught and reported.
    ''' </summary>
    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs) Handles btnBorrarLinea.Click
        Try
            If dgvDatos.RowCount > 0 Then
                dgvDatos.Rows.RemoveAt(dgvDatos.CurrentCell.RowIndex)
                SumarTotales()
                txtCodigo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("No se pudo eliminar la fila...!!!", "Atención", MessageBoxButtons.OK)
        End Try
        ' Focus returns to the code box whether the removal succeeded or failed.
        txtCodigo.Focus()
    End Sub
    ''' <summary>
    ''' The dollar price dialog is modal, so focus returns to txtCodigo only after it closes.
    ''' </summary>
    Private Sub btnDolar_Click(sender As Object, e As EventArgs) Handles btnDolar.Click
        NombreForm = "GestionTactil"
        Dim frm As New frmPrecioDolar
        frm.ShowDialog()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Each failed check shows a message and exits, so frmCobroTactil opens only after every check
    ''' passes.
    ''' </summary>
    Private Sub btnCobro_Click(sender As Object, e As EventArgs) Handles btnCobro.Click
        PasaCodigo = Cliente.Id
        If String.IsNullOrWhiteSpace(lblActividadEmisor.Text) Then
            MessageBox.Show("La actividad del emisor no puede estar vacía", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The credit limit is checked only for a client other than "1" whose condition is
        ' "Crédito". After SumarPendientes runs, the current total is added to SaldoPendiente. For
        ' example, 80,000 pending plus a 20,000 sale gives 100,000, which is blocked when
        ' CreditoMaximo is 100,000 because the test uses >=.
        If Cliente.Id <> "1" And Cliente.Condicion = "Crédito" Then
            SumarPendientes()
            SaldoPendiente += Convert.ToDouble(Me.txtTotal)
            If SaldoPendiente >= Cliente.CreditoMaximo Then
                MessageBox.Show("Crédito Excedido...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If
        ' The sale total is stored in MontoFactura before the document-type checks run.
        MontoFactura = Convert.ToDouble(Me.txtTotal)
        ' Document value "3" with reference code "03" is rejected, and both reference labels are
        ' cleared so a new reference must be chosen.
        If cmbDocumento.SelectedValue = "3" And lblCodigoReferencia.Text = "03" Then
            MessageBox.Show("A Nota de crédito no se puede hacer Nota de crédito...!!!", "Atención", MessageBoxButtons.OK)
            lblCodigoReferencia.Text = ""
            lblClaveReferencia.Text = ""
            Exit Sub
        End If
        ' Client "1" cannot take document value "1", and any other client cannot take document
        ' value "04".
        If lblCodigoCliente.Text = "1" And Me.cmbDocumento.SelectedValue = "1" Then
            MessageBox.Show("Cliente Genérico no se puede realizar factura...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lblCodigoCliente.Text <> "1" And Me.cmbDocumento.SelectedValue = "04" Then
            MessageBox.Show("Cliente no se puede realizar Tiquete electrónico..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Document value "3" needs a reference code before checkout.
        If cmbDocumento.SelectedValue = "3" And lblCodigoReferencia.Text = "" Then
            MessageBox.Show("Faltan Datos de Referencia..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' This case is matched by the combo's display text rather than by its value.
        If cmbDocumento.Text = "Nota de débito electrónica" Then
            MessageBox.Show("Opción Nota Debito no está disponible..!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The reference option is validated only when a reference key has been set.
        If Not String.IsNullOrEmpty(lblClaveReferencia.Text) Then
            If Not ValidarReferenciaSeleccionada() Then
                Exit Sub
            End If
        End If
        NombreForm = "GestionTactil"
        frmCobroTactil.MdiParent = Form1
        ' The total is formatted with thousands separators and two decimals, so 12345.6 shows as
        ' "12,345.60".
        frmCobroTactil.lblTotal.Text = txtTotal.ToString("###,##0.00")
        frmCobroTactil.lblOperacion.Text = Me.cmbDocumento.Text
        frmCobroTactil.lblMoneda.Text = Me.cmbMoneda.Text
        frmCobroTactil.lblTipoPago.Text = Me.cmbPago.Text
        frmCobroTactil.txtPago.Focus()
        frmCobroTactil.Show()
    End Sub

    ''' <summary>
    ''' Closing is refused while the grid has any rows, so the user must delete every line first.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        If dgvDatos.RowCount > 0 Then
            MessageBox.Show("La factura esta con datos, elimine todas las líneas para poder salir..!!!", "Atención", MessageBoxButtons.OK)
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the selected reference parses to 1 or 2. A non-numeric value or any
    ''' other number shows a message and returns False, which stops btnCobro_Click.
    ''' </summary>
    Private Function ValidarReferenciaSeleccionada() As Boolean
        Dim referenciaValue As Integer

        If Not Integer.TryParse(cmbReferencia.SelectedValue.ToString(), referenciaValue) Then
            ' Manejo del caso en que SelectedValue no es un número válido
            MessageBox.Show("Opción seleccionada no es válida.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' For example, "2" returns True, "3" gives a warning and False, and "14" falls to Case
        ' Else.
        Select Case referenciaValue
            Case 1
                Return True

            Case 2
                Return True
            Case 3
                MessageBox.Show("La opción 'Sin descripción' no es válida.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 4
                MessageBox.Show("La opción 'Referencia a otro documento' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 5
                MessageBox.Show("La opción 'Sustituye comprobante provisional por contingencia' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 6
                MessageBox.Show("La opción 'Devolución de mercancía' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 7
                MessageBox.Show("La opción 'Sustituye comprobante electrónico' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 8
                MessageBox.Show("La opción 'Factura Endosada' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 9
                MessageBox.Show("La opción 'Nota de crédito financiera' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 10
                MessageBox.Show("La opción 'Nota de débito financiera' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 11
                MessageBox.Show("La opción 'Proveedor No Domiciliado' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 12
                MessageBox.Show("La opción 'Crédito por exoneración posterior a la facturación' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case 13
                MessageBox.Show("La opción 'Otros(99)' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            Case Else
                ' Tratamiento cuando la referencia no coincide con ninguna de las condiciones
                MessageBox.Show("Código de referencia no reconocido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Only user types 1 and 2 may open the administration login. It opens as an MDI child of Form1
    ''' and is brought to the front.
    ''' </summary>
    Private Sub btnActividadEmisor_Click(sender As Object, e As EventArgs) Handles btnActividadEmisor.Click
        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then
            NombreForm = "GestionTactil"
            With frmLoginAdministracion
                .MdiParent = Form1
                .Show()
                .BringToFront()
            End With
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Public so another form can call it; it fills the issuer activity label that btnCobro_Click
    ''' requires to be non-blank.
    ''' </summary>
    Public Sub CargarOtraActividadEmisor()
        lblActividadEmisor.Text = PasaCodigo
    End Sub
    ''' <summary>
    ''' Copies the current PasaCodigo into the receiver activity label.
    ''' </summary>
    Public Sub CargarOtraActividaReceptor()
        lblActividadReceptor.Text = PasaCodigo
    End Sub

    Private Sub btnActividadReceptor_Click(sender As Object, e As EventArgs) Handles btnActividadReceptor.Click
        ' Leaves the client id in PasaCodigo for the activity list opened below.
        PasaCodigo = Cliente.Id
        Try
            ConexionDB.Conectar()
            Dim reader As MySqlDataReader
            Dim tieneDatos As Integer = 0
            ' Counts this client's rows in actividadesreceptor through a "?" placeholder.
            ' tieneDatos stays 0 if no row is read.
            reader = ConexionDB.buscar("actividadesreceptor", "COUNT(*) AS TieneDatos", "WHERE IdCliente = ?", Cliente.Id)
            If ConexionDB.hayDatos(reader) Then
                If reader.Read() Then
                    tieneDatos = reader("TieneDatos")
                End If
            End If
            ' The connection is closed before any form opens, and the Catch block closes it again
            ' after a failure.
            ConexionDB.Desconectar()
            ' The list opens only when the client has at least one activity; otherwise an
            ' informational message is shown.
            If tieneDatos > 0 Then
                With frmListaActividadReceptor
                    .MdiParent = Form1
                    .Show()
                    .BringToFront()
                End With
            Else
                MessageBox.Show("Cliente no tiene actividades económicas...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show("Error al consultar actividades: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
