Imports MySql.Data.MySqlClient
Public Class frmRespaldoDatos
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmRespaldoDatos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim hMenu, RetVal2 As Integer
        ' A bRevert of 0 returns the menu for editing instead of resetting it.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' Flag 1024 selects by position, so this removes the second system-menu item, whichever it
        ' is.
        RetVal2 = RemoveMenu(hMenu, 1, 1024)
    End Sub

    Private Sub btnbackup_Click(sender As Object, e As EventArgs) Handles btnbackup.Click
        ' The dump goes by default to the Backup folder that CrearDirectorios makes beside the program.
        SFD.InitialDirectory = My.Application.Info.DirectoryPath & "\Backup"
        SFD.Filter = "Archivos de sql (*.sql)|*.sql"
        SFD.FileName = "Respaldo_" & Format(DateTime.Now, "yyyyMMdd_HHmmss") & ".sql"
        If SFD.ShowDialog() = DialogResult.OK Then
            Try
                Dim mb As MySqlBackup = New MySqlBackup(ConexionDB.CadenaConexion)
                mb.ExportToFile(SFD.FileName)
                MessageBox.Show("Copia de seguridad creada con exito")
            Catch ex As Exception
                MessageBox.Show("Ocurrio un error " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnrestore_Click(sender As Object, e As EventArgs) Handles btnrestore.Click
        ' As in the Backup program: the file is asked for only after a Yes, since the import replaces the data.
        If MessageBox.Show("Estas seguro de abrir un archivo de respaldo? se remplazara toda la información en el sistema con lo que existe en el archivo de respaldo", "Confirm delete", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            OFD.InitialDirectory = My.Application.Info.DirectoryPath & "\Backup"
            OFD.Filter = "Archivos de sql (*.sql)|*.sql"
            OFD.FileName = ""
            If OFD.ShowDialog() = DialogResult.OK Then
                Try
                    ' The dump is run in the database named by the program's connection string.
                    Dim mb As MySqlBackup = New MySqlBackup(ConexionDB.CadenaConexion)
                    mb.ImportInfo.FileName = OFD.FileName
                    mb.Import()
                    MessageBox.Show("Información restaurada con exito")
                Catch ex As Exception
                    MessageBox.Show("Ocurrio un error " & ex.Message)
                End Try
            End If
        End If
    End Sub
End Class
