Imports MySql.Data.MySqlClient

Public Class BackupTests
    ''' <summary>
    ''' Fills every field of Backup.Form2 and saves it through btnGuardar, so forms opened later in
    ''' the same test load these values. Both tests depend on it running before the form under check
    ''' is created.
    ''' </summary>
    Private Shared Sub Guardar(bd As String)
        Dim f As New Backup.Form2()
        f.Show()
        f.txtServer.Text = "localhost"
        f.txtUser.Text = "pos"
        f.txtPass.Text = "pos"
        f.txtPort.Text = "3306"
        f.txtBd.Text = bd
        f.txtRuta.Text = "/respaldos/"
        f.CheckBox1.Checked = True
        f.CheckBox3.Checked = False
        f.btnGuardar.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub Ajustes_SeGuardanYSeLeenAlAbrir()
        ' Backup.txt is removed from the assembly folder so that the first form opens with no
        ' saved settings.
        File.Delete(Path.Combine(Path.GetDirectoryName(GetType(Backup.Form2).Assembly.Location), "Backup.txt"))
        Using d As New Dialogs()
            ' Opening a form while nothing is saved is the step that yields the "El archivo no
            ' existe!!" text asserted at the end.
            Dim vacio As New Backup.Form2()
            vacio.Show()
            vacio.Close()
            Guardar("pos_t005")
            Dim f As New Backup.Form2()
            f.Show()
            Assert.Equal("localhost", f.txtServer.Text)
            Assert.Equal("pos_t005", f.txtBd.Text)
            Assert.Equal("/respaldos/", f.txtRuta.Text)
            Assert.True(f.CheckBox1.Checked)
            Assert.False(f.CheckBox3.Checked)
            f.Close()
            Assert.Contains("El archivo no existe!!", d.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub Restaurar_CargaElRespaldoEnLaBaseDeDatos()
        Dim dump = Path.Combine(Path.GetTempPath(), "t005.sql")
        ' The dump includes an accented name and a multi-row INSERT. After the restore they are
        ' checked by reading the name back and counting two product rows.
        File.WriteAllText(dump,
            "DROP TABLE IF EXISTS clientes;" & vbLf &
            "CREATE TABLE clientes (Id int PRIMARY KEY, Nombre varchar(50));" & vbLf &
            "INSERT INTO clientes VALUES (1,'José Peña');" & vbLf &
            "DROP TABLE IF EXISTS productos;" & vbLf &
            "CREATE TABLE productos (Codigo varchar(20), Existencia double);" & vbLf &
            "INSERT INTO productos VALUES ('P1',5),('P2',7);" & vbLf)
        Using c As New MySqlConnection("server=localhost;user id=pos;password=pos")
            c.Open()
            ' After the drop, the later connection with database=pos_t005 can only succeed if the
            ' restore recreated the database and its tables.
            Call New MySqlCommand("DROP DATABASE IF EXISTS pos_t005", c).ExecuteNonQuery()
        End Using
        Using d As New Dialogs()
            Guardar("pos_t005")
            d.Archivo = dump
            Dim f As New Backup.Form2()
            f.Show()
            f.btnRestaurar.PerformClick()
            f.Close()
            Assert.Contains("Información restaurada con exito", d.Textos)
        End Using
        ' The connection asks for utf8mb4 so that the accented name read back equals the literal
        ' written in the dump.
        Using c As New MySqlConnection("server=localhost;user id=pos;password=pos;database=pos_t005;charset=utf8mb4")
            c.Open()
            Assert.Equal("José Peña", New MySqlCommand("SELECT Nombre FROM clientes WHERE Id=1", c).ExecuteScalar())
            ' COUNT(*) comes back as a 64-bit integer, hence the comparison with 2L.
            Assert.Equal(2L, New MySqlCommand("SELECT COUNT(*) FROM productos", c).ExecuteScalar())
        End Using
    End Sub
End Class
