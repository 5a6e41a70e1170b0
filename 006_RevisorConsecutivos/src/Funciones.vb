Imports System.IO

Module Funciones
    ' Cadena de conexión (línea 1 de Conf.txt); ConexionDB.CadenaConexion se toma de aquí.
    Public PathBaseDatos As String

    ''' <summary>
    ''' Lee Conf.txt de la carpeta del programa, el mismo archivo que usa PointOfSale.
    ''' </summary>
    Public Sub LeerConfiguracion()
        Dim ruta As String = Path.Combine(My.Application.Info.DirectoryPath, "Conf.txt")
        If File.Exists(ruta) Then
            Dim archivo As TextReader = New StreamReader(ruta)
            PathBaseDatos = archivo.ReadLine
            archivo.Close()
        Else
            MsgBox("El archivo no existe Conf..!!", MsgBoxStyle.Exclamation, ":::RevisorConsecutivos:::")
        End If
    End Sub
End Module
