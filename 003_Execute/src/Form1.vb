' About every five minutes, checks whether a process named FacturaCR is running and, if not,
' starts FacturaCR.exe from the program's own folder. A one-second timer advances the shared
' counter Segundos, which schedules the check and clears the log list each cycle. The window stays
' hidden in the tray until the icon is double-clicked.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' Runs from 1 to 300 between checks.
    ''' </summary>
    Private Segundos As Integer = 0
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Hide()

        Me.ShowInTaskbar = False
        NotifyIcon1.Visible = True

        Timer1.Interval = 1000
        Timer1.Start()
    End Sub
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Load runs before the form is first displayed, so it is hidden again here.
        Me.Hide()
    End Sub
    Private Sub VerificarProceso()
        Try
            Dim Procesos() As Process
            ' Any process with this name counts, whatever its path.
            Procesos = Process.GetProcessesByName("FacturaCR")
            If Procesos.Length > 0 Then
                ListBox1.Items.Add("La aplicación se está ejecutando")
            Else
                EjecutarProceso()
            End If

        Catch ex As Exception

            ListBox1.Items.Add("Error: " & ex.Message)

        End Try
    End Sub
    Private Sub EjecutarProceso()
        Dim proceso As New Process()
        Try
            Dim appPath As String = Path.Combine(Application.StartupPath, "FacturaCR.exe")
            proceso.StartInfo.FileName = appPath

            proceso.Start()

            ListBox1.Items.Add("FacturaCR.exe iniciado")

        Catch ex As Exception

            ListBox1.Items.Add("Error al iniciar FacturaCR.exe: " & ex.Message)

        Finally
            ' Only releases the Process object; the started program keeps running.
            proceso.Dispose()
        End Try

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Segundos += 1

        ' After the check at 300, the next tick gives 301, which resets to 0, clears the list and
        ' resumes at 1.
        If Segundos = 301 Then
            Segundos = 0
            ListBox1.Items.Clear()
            Segundos += 1
        End If


        ListBox1.Items.Add("Revisando el proceso FacturaCR  " & Segundos.ToString)
        ListBox1.TopIndex = ListBox1.Items.Count - 1


        If Segundos = 300 Then


            VerificarProceso()

        End If


    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Closing by the user only hides the window; the program keeps running.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Other close reasons, such as Windows shutdown, still close the form.
            e.Cancel = True
            Me.Hide()
            Me.ShowInTaskbar = False
        End If
    End Sub
End Class
