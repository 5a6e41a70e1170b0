Imports MySql.Data.MySqlClient
Public Class frmLogin

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' La licencia se revisa en cada intento: sin licencia vigente nadie entra.
        Licencia = False
        ' Licencia was set to False just above, so only VerificaLicencia setting it back to True
        ' lets this attempt go on.
        Funciones.LeerArchivoLicencia()
        Funciones.VerificaLicencia()
        If Licencia = False Then
            MessageBox.Show("Licencia vencida o no válida, fecha de vencimiento: " & FechaVence, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        IniciarSeccion()

    End Sub

    ''' <summary>
    ''' Runs behind the licence check: checks user and key against usuarios, then loads Usuario,
    ''' Terminal (the terminales row of Conf.txt's terminal number) and Empresa, and opens the
    ''' cashier choice.
    ''' </summary>
    Friend Sub IniciarSeccion()

        ' Both fields are trimmed, so input made only of spaces counts as blank and stops the
        ' login before the database is touched.
        If txtUsuario.Text.Trim() = "" Or txtClave.Text.Trim() = "" Then
            MessageBox.Show("Digite usuario y clave...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim Entrar As Boolean = False
        Conectar()
        ' The trimmed user name is bound to the ? placeholder. Only the first row returned is
        ' read.
        Dim Cursor As MySqlDataReader = buscar("usuarios", "*", "WHERE Nombre=?", New Object() {txtUsuario.Text.Trim()})

        If hayDatos(Cursor) Then
            Cursor.Read()
            ' UCase on both sides makes the key match whatever its letter case. Entrar becomes
            ' True only in this branch, and only here is Usuario replaced with data from the row.
            If UCase(Cursor("Clave").ToString()) = UCase(txtClave.Text.Trim()) Then
                Entrar = True
                Usuario = New clsUsuario
                Usuario.Codigo = Cursor("Id")
                Usuario.Nombre = Cursor("Nombre").ToString()
                Usuario.Tipo = Cursor("Tipo").ToString()
                Usuario.Clave = Cursor("Clave").ToString()
                Usuario.Parametros = Cursor("Parametros")
                Usuario.Facturacion = Cursor("Facturacion")
                Usuario.Compras = Cursor("Compras")
                Usuario.Inventario = Cursor("Inventario")
                Usuario.Clientes = Cursor("Clientes")
                Usuario.Proveedores = Cursor("Proveedores")
                Usuario.Estimados = Cursor("Estimados")
                Usuario.CuentasXcobrar = Cursor("CuentasXcobrar")
                Usuario.CuentasXpagar = Cursor("CuentasXpagar")
                Usuario.ReportesCompras = Cursor("ReportesCompras")
                Usuario.ReportesInventario = Cursor("ReportesInventario")
                Usuario.ReportesVentas = Cursor("ReportesVentas")
            Else
                MsgBox("Clave incorrecta!", vbExclamation)
            End If
        Else
            MsgBox("Usuario no encontrado!", vbExclamation)
        End If
        ' Desconectar is reached on all three outcomes (match, wrong key, unknown user) before
        ' Entrar decides whether the login continues.
        Desconectar()

        If Entrar = False Then
            ' On a failed attempt only the key box is cleared; the user name stays for the next
            ' try.
            txtClave.Clear()
            txtClave.Focus()
            Exit Sub
        End If

        ' La terminal es la que indica la tercera línea de Conf.txt.
        Terminal = New clsTerminales
        Conectar()
        ' If no row matches, only the message is shown and the login still goes on, with Terminal
        ' left as the new clsTerminales that the table never filled.
        Dim Datos As MySqlDataReader = buscar("terminales", "*", "WHERE Id=?", New Object() {TerminalTXT})
        If hayDatos(Datos) Then
            Datos.Read()
            Terminal.Id = Datos("Id")
            Terminal.Nombre = Datos("Nombre").ToString()
            Terminal.NombreEquipo = Datos("NombreEquipo").ToString()
            Terminal.ImpPtoVenta = Datos("Impresora").ToString()
        Else
            MessageBox.Show("Terminal no registrada...!!!", "Atención", MessageBoxButtons.OK)
        End If
        Desconectar()

        ConsultasSQL.CargarDatosEmisor()

        ' Seccion = 1 marks the session as open; frmMenuPrincipal's Salir puts it back to 0. The
        ' cashier choice opens inside Form1 before this form closes itself.
        Variables.Seccion = 1
        frmSelelecionarCajero.MdiParent = Form1
        frmSelelecionarCajero.Show()
        Me.Close()

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
