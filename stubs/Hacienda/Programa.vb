' Stand-in for the tax authority's (Ministerio de Hacienda) token and reception API: console host.
' Uso: mono HaciendaStub.exe [puerto] [carpeta de datos] [archivo de usuarios]
Module Programa
    Sub Main(args As String())
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        Dim carpeta As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos"))
        Dim usuarios As String = If(args.Length > 2, args(2), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "usuarios.txt"))
        Dim s As New ServidorHacienda(puerto, carpeta, usuarios)
        s.Iniciar()
        Console.WriteLine("Hacienda (stand-in) escuchando en http://localhost:" & puerto & "/  token: /auth/token  recepcion: /recepcion  datos: " & carpeta)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
