''' <summary>
''' Tests two behaviours of BackupUtility.Form1 on real folders. The first is its shared async copy,
''' which adds files missing at the destination, subfolders included. The second is saving the
''' source and destination paths to datos.txt, which a freshly shown form then reads back. Carpeta
''' gives each call its own unique temp folder, and nothing here deletes those folders afterwards.
''' </summary>
Public Class BackupUtilityTests
    Private Shared Function Carpeta() As String
        Dim ruta = Path.Combine(Path.GetTempPath(), "bu" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ruta)
        Return ruta
    End Function

    <Fact>
    Public Sub RespaldarSoloNuevos_CopiaLosNuevosYDejaLosExistentes()
        Dim origen = Carpeta(), destino = Carpeta()
        Directory.CreateDirectory(Path.Combine(origen, "sub"))
        File.WriteAllText(Path.Combine(origen, "a.txt"), "nuevo")
        File.WriteAllText(Path.Combine(origen, "sub", "b.txt"), "sub")
        File.WriteAllText(Path.Combine(origen, "c.txt"), "cambiado")
        ' c.txt already exists at the destination with different content. Keeping "viejo" shows
        ' that an existing file is skipped, not compared or overwritten.
        File.WriteAllText(Path.Combine(destino, "c.txt"), "viejo")

        BackupUtility.Form1.RespaldarSoloNuevosAsync(origen, destino).Wait()

        Assert.Equal("nuevo", File.ReadAllText(Path.Combine(destino, "a.txt")))
        Assert.Equal("sub", File.ReadAllText(Path.Combine(destino, "sub", "b.txt")))
        Assert.Equal("viejo", File.ReadAllText(Path.Combine(destino, "c.txt")))
    End Sub

    <Fact>
    Public Sub DatosTxt_SeGuardanYSeLeenAlAbrir()
        Dim datos = Path.Combine(Application.StartupPath, "datos.txt")
        ' With datos.txt deleted first, the second form can only get its paths from what
        ' btnGuardarDatos wrote.
        File.Delete(datos)
        Using d As New Dialogs()
            Dim f As New BackupUtility.Form1()
            f.Show()
            f.txtOrigen.Text = "/origen"
            f.txtDestino.Text = "/destino"
            f.btnGuardarDatos.PerformClick()
            f.Close()
            Dim g As New BackupUtility.Form1()
            g.Show()
            Assert.Equal("/origen", g.txtOrigen.Text)
            Assert.Equal("/destino", g.txtDestino.Text)
            g.Close()
        End Using
        Assert.Equal({"/origen", "/destino"}, File.ReadAllLines(datos))
    End Sub
End Class
