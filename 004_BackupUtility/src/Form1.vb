Imports System.IO
Imports System.Timers

Public Class Form1
    Private WithEvents timer6Horas As New System.Timers.Timer
    Private ultimaEjecucion As DateTime = DateTime.MinValue
    Private mensajeCompleto As String

    Private Shared Sub RespaldarSoloNuevos(origen As String, destino As String)
        Try
            If Not Directory.Exists(destino) Then
                Directory.CreateDirectory(destino)
            End If

            For Each archivoOrigen As String In Directory.GetFiles(origen)
                Try
                    Dim nombreArchivo As String = Path.GetFileName(archivoOrigen)
                    Dim archivoDestino As String = Path.Combine(destino, nombreArchivo)

                    If Not File.Exists(archivoDestino) Then
                        File.Copy(archivoOrigen, archivoDestino)
                    End If
                Catch ex As Exception
                    Console.WriteLine($"Error al copiar archivo {archivoOrigen}: {ex.Message}")
                    ' Continuar con otros archivos incluso si un archivo específico falla.
                End Try
            Next

            ' Procesar subcarpetas dinámicamente
            For Each carpetaOrigen As String In Directory.GetDirectories(origen)
                Try
                    Dim nombreCarpeta As String = Path.GetFileName(carpetaOrigen)
                    Dim carpetaDestino As String = Path.Combine(destino, nombreCarpeta)

                    ' Recursivamente copiar subcarpeta
                    RespaldarSoloNuevos(carpetaOrigen, carpetaDestino)
                Catch ex As Exception
                    Console.WriteLine($"Error en subcarpeta {carpetaOrigen}: {ex.Message}")
                    ' Continuar con otras subcarpetas
                End Try
            Next
        Catch ex As Exception
            MessageBox.Show($"Error general en respaldo: {ex.Message}")
        End Try
    End Sub

    ' Función mejorada con async/await
    Public Shared Async Function RespaldarSoloNuevosAsync(origen As String, destino As String) As Task
        Await Task.Run(Sub() RespaldarSoloNuevos(origen, destino))
    End Function

    Private Sub GuardarErrorEnLog(mensaje As String)
        Try
            Dim rutaLog As String = Path.Combine(Application.StartupPath, "errores.log")
            Using sw As New StreamWriter(rutaLog, True)
                sw.WriteLine("ERROR [" & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & "]: " & mensaje)
            End Using
        Catch
            ' Ignorar errores al escribir el log
        End Try
    End Sub

    Private Sub GuardarRegistroEjecucion()
        Try
            Dim rutaLogEjecucion As String = Path.Combine(Application.StartupPath, "log_ejecuciones.txt")
            Using sw As New StreamWriter(rutaLogEjecucion, True)
                sw.WriteLine("Ejecutado: " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss"))
            End Using
        Catch ex As Exception
            ' Ignorar errores al escribir el log
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnOrigen_Click(sender As Object, e As EventArgs) Handles btnOrigen.Click
        Try
            Dim fb As New FolderBrowserDialog
            If fb.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtOrigen.Text = fb.SelectedPath
            If Not txtOrigen.Text.EndsWith("\") Then
                txtOrigen.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnDestino_Click(sender As Object, e As EventArgs) Handles btnDestino.Click
        Try
            Dim fb As New FolderBrowserDialog
            If fb.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtDestino.Text = fb.SelectedPath
            If Not txtDestino.Text.EndsWith("\") Then
                txtDestino.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnGuardarDatos_Click(sender As Object, e As EventArgs) Handles btnGuardarDatos.Click
        GuardarDatos()
    End Sub

    Private Sub GuardarDatos()
        Try
            ' 1. Obtener la ruta de la carpeta
            Dim carpetaApp As String = Application.StartupPath

            ' 2. Obtener la ruta del archivo (en la misma carpeta)
            Dim rutaArchivo As String = Path.Combine(carpetaApp, "datos.txt")

            ' 3. Verificar si el archivo ya existe
            If File.Exists(rutaArchivo) Then
                Dim respuesta As DialogResult = MessageBox.Show(
                "El archivo ya existe. ¿Desea sobrescribirlo?",
                "Archivo existente",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)

                If respuesta = DialogResult.No Then Exit Sub
            End If

            ' 4. Escribir los datos en el archivo
            Using sw As New StreamWriter(rutaArchivo)
                sw.WriteLine(txtOrigen.Text)    ' Primera línea: Origen
                sw.WriteLine(txtDestino.Text) ' Segunda línea: Destino
            End Using

            MessageBox.Show("Datos guardados correctamente en:" & vbCrLf & rutaArchivo,
                       "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As UnauthorizedAccessException  ' Error de permisos
            MessageBox.Show("Error de permisos: No tiene acceso para escribir en esta carpeta.",
                       "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception  ' Otros errores
            MessageBox.Show("Error al guardar: " & ex.Message,
                       "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LeerDatos()        ' <--- Llama a LeerDatos() primero   
        InicializarTimer() ' <--- Luego inicia el temporizador
    End Sub

    Private Sub LeerDatos()
        Try
            Dim rutaArchivo As String = Path.Combine(Application.StartupPath, "datos.txt")

            If Not File.Exists(rutaArchivo) Then
                MessageBox.Show("El archivo no existe. Guarde datos primero.")
                Exit Sub
            End If

            Dim lineas As String() = File.ReadAllLines(rutaArchivo)

            ' Asigna directamente a los TextBox
            If lineas.Length >= 1 Then txtOrigen.Text = lineas(0) Else txtOrigen.Text = ""
            ' Verifica si el archivo tiene al menos 2 líneas  
            If lineas.Length >= 2 Then txtDestino.Text = lineas(1) Else txtDestino.Text = ""

        Catch ex As Exception
            MessageBox.Show("Error al leer: " & ex.Message)
        End Try
    End Sub
    ' Como se configura el Timer sin GUI
    Private Sub InicializarTimer()
        timer6Horas.Interval = 3 * 60 * 60 * 1000 ' ← 3 horas
        timer6Horas.AutoReset = True
        timer6Horas.Start()
    End Sub
    ' Evento del temporizador
    Private Sub Timer6Horas_Elapsed(sender As Object, e As ElapsedEventArgs) Handles timer6Horas.Elapsed
        If Me.InvokeRequired Then
            Me.Invoke(New Action(AddressOf EjecutarSubRutinaProgramada))
        Else
            EjecutarSubRutinaProgramada()
        End If
    End Sub

    Private Sub EjecutarSubRutinaProgramada()
        Try
            ultimaEjecucion = DateTime.Now
            RealizarTareaProgramada()
            GuardarRegistroEjecucion()  ' Guardar log de ejecución
        Catch ex As Exception
            GuardarErrorEnLog(ex.Message)
        End Try
    End Sub

    Private Async Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        ' 1. Deshabilitar el botón y cambiar el cursor
        btnBackup.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
            ' 2. Ejecutar el respaldo asíncrono
            Dim origen As String = txtOrigen.Text
            Dim destino As String = txtDestino.Text

            ' Llamada optimizada con Await (aquí se realiza el respaldo)
            Await RespaldarSoloNuevosAsync(origen, destino)

            ' 3. Mostrar mensaje de éxito BREVE y solo al finalizar
            MessageBox.Show(
            "Respaldo completado correctamente.",
            "Éxito",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information
        )
        Catch ex As Exception
            ' 4. Manejar errores críticos
            MessageBox.Show(
            $"Ocurrió un error durante el respaldo: {ex.Message}",
            "Error",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error
        )
        Finally
            ' 5. Rehabilitar el botón y restablecer el cursor
            btnBackup.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Async Sub RealizarTareaProgramada()
        ' 1. Cambiar el cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            ' 2. Ejecutar el respaldo asíncrono
            Dim origen As String = txtOrigen.Text
            Dim destino As String = txtDestino.Text
            ' Llamada optimizada con Await (aquí se realiza el respaldo)
            Await RespaldarSoloNuevosAsync(origen, destino)
            ' 3. Mostrar mensaje de éxito BREVE y solo al finalizar
            mensajeCompleto = "Respaldo completado correctamente."
            txtMensaje.Text = mensajeCompleto
        Catch ex As Exception
            ' 4. Manejar errores críticos
            mensajeCompleto = $"Ocurrió un error durante el respaldo: {ex.Message}"
            txtMensaje.Text = mensajeCompleto
        Finally
            ' 5. Rehabilitar el botón y restablecer el cursor
            btnBackup.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
