Imports System.IO

''' <summary>
''' Loads server credentials, a database name, folder paths and three checkbox flags from Backup.txt
''' beside the executable into shared public fields for other code to read.
''' </summary>
Module modFunciones
    Public Server, User, Pass, Port, Bd As String
    Public Ruta, RutaXML, RutaXMLR, RutaDump As String
    ''' <summary>
    ''' These defaults survive only when the file is missing.
    ''' </summary>
    Public chck1 As String = "False", chck2 As String = "False", chck3 As String = "False"
    Public Sub LeerArchivo()
        If File.Exists(My.Application.Info.DirectoryPath + "\Backup.txt") Then
            Dim reader As TextReader = New StreamReader(My.Application.Info.DirectoryPath + "\Backup.txt")
            Dim cnt As Integer
            cnt = 13
            Dim array(cnt - 1) As String
            For i = 1 To cnt - 1
                array(i) = reader.ReadLine()
                ' These assignments rerun on every pass. Short files leave fields Nothing.
                Server = array(1)
                User = array(2)
                Pass = array(3)
                Port = array(4)
                Bd = array(5)
                Ruta = array(6)
                RutaXML = array(7)
                RutaXMLR = array(8)
                RutaDump = array(9)
                chck1 = array(10)
                chck2 = array(11)
                chck3 = array(12)
            Next
            reader.Close()
        Else
            ' On a missing file, the fields keep their previous values.
            MessageBox.Show("El archivo no existe!!", ":::E-STOCK:::", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Module
