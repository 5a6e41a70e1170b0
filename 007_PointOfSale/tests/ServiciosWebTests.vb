Imports MySql.Data.MySqlClient
Imports PointOfSale

' Consultas web del punto de venta contra el servidor sustituto (bash stubs/servers/start-web.sh), que responde con los
' registros de stubs/servers/web_data.json: tipo de cambio (Form1 al arrancar y frmPrecioDolar), actividades de un
' contribuyente (frmActividades) y exoneraciones (frmExonet).
' Base de datos: la compartida `pos` (POS_TEST_DB cambia el nombre).
Public Class ServiciosWebTests
    Implements IDisposable

    ''' <summary>
    ''' The database name is "pos" unless POS_TEST_DB is set. If returns its first argument whenever
    ''' it is not Nothing, so an empty variable still counts as a name.
    ''' </summary>
    Private Shared ReadOnly BaseDatos As String = If(Environment.GetEnvironmentVariable("POS_TEST_DB"), "pos")
    ''' <summary>
    ''' The program (through FijarRuta and FijarConexion) and the test's own queries in Escalar use
    ''' this one string, so both read and write the same database.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = $"server=localhost;user id=pos;password=pos;database={BaseDatos};port=3306;"
    ''' <summary>
    ''' This is the program's folder. Conf.txt is written here and the logo image is copied from its
    ''' Logo subfolder.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = Global.PointOfSale.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' Only forms opened through Abrir are recorded here, and Dispose closes only these.
    ''' </summary>
    Private ReadOnly Formas As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the path and the connection are set again
    ''' before every test. FijarRuta runs first so PathBaseDatos is in place before anything names
    ''' ConexionDB.
    ''' </summary>
    Public Sub New()
        FijarRuta()
        FijarConexion()
    End Sub

    ' Mono inicia el modulo ConexionDB al compilar el metodo que lo usa: la ruta se fija antes, en otro metodo.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarRuta()
        Variables.PathBaseDatos = Cadena
        Variables.FolderSalida = Carpeta & "/"
    End Sub

    ''' <summary>
    ''' This is kept apart and not inlined for the same reason as FijarRuta. Compiling this method
    ''' touches ConexionDB, and that must happen only after FijarRuta has set the path.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub FijarConexion()
        ConexionDB.CadenaConexion = Cadena
    End Sub

    ''' <summary>
    ''' Forms the tests reach through default instances are not in Formas and stay open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Formas
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The form is recorded for disposal before it is shown. One DoEvents pass lets its Load code
    ''' and any queued messages run before the test reads its controls.
    ''' </summary>
    Private Function Abrir(Of T As {Form, New})() As T
        Dim f As New T()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' A new connection is opened for each query. The method returns the first column of the first
    ''' row.
    ''' </summary>
    Private Shared Function Escalar(sql As String) As Object
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Return New MySqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub Form1_AlArrancar_ActualizaElTipoDeCambioDelDolar()
        ' The dollar rate is set to 1 first, so the final assertion proves Form1 wrote the new
        ' rate rather than finding a value left by an earlier run.
        Using cn As New MySqlConnection(Cadena)
            cn.Open()
            Call New MySqlCommand("UPDATE codigomoneda SET TipoCambio = 1 WHERE Id = 2", cn).ExecuteNonQuery()
        End Using
        ' Conf.txt holds three lines: the connection string, the output folder with a trailing
        ' slash, and "1".
        File.WriteAllText(Path.Combine(Carpeta, "Conf.txt"), Cadena & vbLf & Carpeta & "/" & vbLf & "1" & vbLf)
        ' The cover image is copied into StartupPath\Logo. Overwrite is true, so a copy left by an
        ' earlier run does not make File.Copy fail.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Logo"))
        File.Copy(Path.Combine(Carpeta, "Logo", "portada.PNG"), Path.Combine(Application.StartupPath, "Logo", "portada.PNG"), True)
        Using d As New Dialogs
            Abrir(Of Form1)()
            ' Textos is checked inside the Using, while the Dialogs scope that covered Form1's
            ' startup is still open.
            Assert.Empty(d.Textos)
        End Using
        ' rates.CRC de api.exchangerate-api.com/v4/latest/USD en web_data.json.
        Assert.Equal(507.35, CDbl(Escalar("SELECT TipoCambio FROM codigomoneda WHERE Id = 2")))
    End Sub

    <Fact>
    Public Sub PrecioDolar_MuestraCompraVentaYFecha()
        Using d As New Dialogs
            ' The labels are compared as text, so the assertions also fix the format: two decimals
            ' and a dd-MM-yyyy date.
            Dim f = Abrir(Of frmPrecioDolar)()
            Assert.Empty(d.Textos)
            Assert.Equal("505.12", f.lblCpmpra.Text)
            Assert.Equal("511.48", f.lblVenta.Text)
            Assert.Equal("15-12-2026", f.lblFecha.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Actividades_LlenaLasDelContribuyente_PorHaciendaYPorGometa_YAvisaSiNoEstaInscrito()
        ' The taxpayer id is set before the form opens, so the form can pick it up.
        Variables.PasaCedula = "3101123456"
        Using d As New Dialogs
            Dim f = Abrir(Of frmActividades)()
            f.btnBuscar.PerformClick()
            Assert.Equal("DISTRIBUIDORA LA PRUEBA SOCIEDAD ANONIMA", f.txtNombre.Text)
            Assert.Equal("Inscrito", f.txtEstado.Text)
            Assert.Equal("Régimen General", f.txtRegimen.Text)
            ' Column 2 of the grid holds the activity code. Both the codes and their order are
            ' checked.
            Assert.Equal({"523101", "552004"}, f.dgvActividades.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
            ' Al elegir una fila se copian codigo, descripcion y CIIU4 de la actividad.
            f.dgvActividades.CurrentCell = f.dgvActividades.Rows(1).Cells(2)
            ' The click handler is private, so it is called through reflection. The event args
            ' (column 2, row 1) match the CurrentCell set just before.
            f.GetType().GetMethod("dgvActividades_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(f, {f.dgvActividades, New DataGridViewCellEventArgs(2, 1)})
            Assert.Equal({"552004", "SERVICIO DE RESTAURANTE", "5610"}, {f.txtActividad.Text, f.txtdescripcion.Text, f.txtCIIU4.Text})

            ' Index 1 switches to the second lookup source. This person's id returns a single
            ' activity.
            f.cmbAPI.SelectedIndex = 1
            f.txtCedula.Text = "109870654"
            f.btnBuscar.PerformClick()
            Assert.Equal("MARIA FERNANDA ROJAS SOLIS", f.txtNombre.Text)
            Assert.Equal(1, f.dgvActividades.RowCount)
            Assert.Empty(d.Textos)

            ' This id is unknown to the server, which answers 404. DoEvents lets the resulting
            ' message be raised before Textos is checked.
            f.txtCedula.Text = "999999999"
            f.btnBuscar.PerformClick()
            Application.DoEvents()
            Assert.Contains(d.Textos, Function(t) t.Contains("no está inscrito") AndAlso t.Contains("404"))
        End Using
    End Sub

    <Fact>
    Public Sub Exonet_LlenaLaExoneracion_YRechazaUnaDesconocida()
        ' The exemption code is passed to frmExonet through PasaCodigo and must be set before the
        ' form opens.
        Variables.PasaCodigo = "AL-00012345-24"
        Using d As New Dialogs
            Dim f = Abrir(Of frmExonet)()
            f.btnBuscar.PerformClick()
            Assert.Empty(d.Textos)
            Assert.Equal("3101123456", f.txtIdentificacion.Text)
            Assert.Equal("13", f.txtPorcentajeExon.Text)
            Assert.Equal("03", f.txtTipoDocCodigo.Text)
            Assert.Equal("Ministerio de Hacienda", f.txtNombreInstitucion.Text)
            Assert.True(f.chkExoneracion.Checked)
            ' Each CABYS code of the exemption fills its own line of the rich text box, in this
            ' order.
            Assert.Equal({"2391001000000", "2399000000000"}, f.rtbCabys.Lines)

            Variables.PasaCodigo = "AL-99999999-24"
            ' A second form is used because this case checks that the form disposes itself after
            ' reporting the unknown code.
            Dim g = Abrir(Of frmExonet)()
            g.btnBuscar.PerformClick()
            Application.DoEvents()
            Assert.Contains(d.Textos, Function(t) t.StartsWith("Error:") AndAlso t.Contains("404"))
            Assert.True(g.IsDisposed)
        End Using
    End Sub
End Class
