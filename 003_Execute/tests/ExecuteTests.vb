Imports System.CodeDom.Compiler

Public Class ExecuteTests
    <Fact>
    Public Sub Timer1_Tick_ALos300TicksIniciaFacturaCRDeSuCarpeta()
        ' A small FacturaCR.exe beside the watchdog that leaves a mark when it runs.
        Dim marca = Path.Combine(Path.GetTempPath(), "facturacr" & Guid.NewGuid().ToString("N"))
        ' The compiled program becomes FacturaCR.exe in Application.StartupPath and replaces any
        ' file already at that path.
        Dim opciones As New CompilerParameters With {.GenerateExecutable = True, .OutputAssembly = Path.Combine(Application.StartupPath, "FacturaCR.exe")}
        Dim r = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(opciones,
            "class P { static void Main() { System.IO.File.WriteAllText(@""" & marca & """, ""ok""); } }")
        Assert.Empty(r.Errors)

        Dim f As New Execute.Form1()
        f.Show()
        ' A 1 ms interval lets the 300 ticks the assertions expect run well within the 60-second
        ' limit.
        f.Timer1.Interval = 1
        Dim limite = DateTime.Now.AddSeconds(60)
        ' DoEvents pumps this thread's message loop. Without it the Tick handler never runs,
        ' because the loop is busy spinning.
        While Not f.ListBox1.Items.Contains("FacturaCR.exe iniciado") AndAlso DateTime.Now < limite
            Application.DoEvents()
        End While
        ' The timer is stopped first so that no more Tick handlers run. The mark is written by a
        ' separate process, so the second wait can simply sleep.
        f.Timer1.Stop()
        While Not File.Exists(marca) AndAlso DateTime.Now < limite
            Threading.Thread.Sleep(100)
        End While

        Assert.Contains("Revisando el proceso FacturaCR  300", f.ListBox1.Items.Cast(Of String))
        Assert.Contains("FacturaCR.exe iniciado", f.ListBox1.Items.Cast(Of String))
        Assert.True(File.Exists(marca))
        f.Dispose()
    End Sub
End Class
