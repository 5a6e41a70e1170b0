' Keeps a program named FacturaCR running: a one-second timer counts ticks in the shared Segundos
' field and, on every 300th tick, looks for a process with that name and starts the executable if
' none exists. Main hides the console and blocks on ReadLine so the timer keeps firing.
Imports System
Imports System.Timers
Imports System.Diagnostics.Process

Module Module1
    Private Const SW_SHOWMINNOACTIVE As Integer = 7
    Private Const SW_SHOWNORMAL As Integer = 1
    Private Const SW_HIDE As Integer = 0
    Private Declare Function GetConsoleWindow Lib "kernel32.dll" () As IntPtr
    Private Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    Public Segundos As Integer

    Sub Main()
        ShowWindow(GetConsoleWindow(), SW_HIDE)
        Dim t As New Timer

        t.Interval = 1000
        t.Enabled = True
        AddHandler t.Elapsed, AddressOf TimerEvent
        Console.ReadLine()
    End Sub

    Private Sub TimerEvent(sender As Object, e As ElapsedEventArgs)


        Segundos += 1
        ' Tick 301 resets the count to 0, clears the screen and becomes 1, so the count cycles
        ' from 1 to 300 and the check runs every 300 seconds.
        If Segundos = 301 Then
            Segundos = 0
            Console.Clear()
            Segundos += 1
        End If
        Console.WriteLine("Revisando el proceso FacturaCR  " & Segundos)
        If (Segundos = 300) Then
            Call VerificarProceso()
        End If
    End Sub
    Private Sub VerificarProceso()
        Try
            Dim processes As Process()
            processes = Process.GetProcessesByName("FacturaCR")
            If processes.Length > 0 Then
                Console.WriteLine("La aplicacion se esta ejecutando")
            Else
                Call EjecutarProceso()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

    End Sub

    Private Sub EjecutarProceso()
        Dim proceso As New Process

        Try

            ' The executable must sit in this program's own directory; a failed start is only
            ' printed, and the next check tries again.
            proceso.StartInfo.FileName = My.Application.Info.DirectoryPath + "\FacturaCR.exe"
            proceso.Start()

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        Finally
            ' Disposing releases only this Process object; the started program keeps running.
            proceso.Dispose()
        End Try

    End Sub
End Module
