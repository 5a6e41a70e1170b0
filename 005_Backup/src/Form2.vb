' Lets the user edit the backup settings and restore a database from a .sql dump. On load, the
' form calls LeerArchivo and fills its boxes from the shared Server, User, Pass, Port, Bd, path
' and chck values. Saving writes those box values to Backup.txt in a fixed twelve-line order, then
' calls LeerArchivo again. Each folder button fills one path box. Restore builds its connection
' string from the modFunciones values, not from the boxes.
Imports System.IO
Imports MySql.Data.MySqlClient

Public Class Form2
    Dim SqlConnection As MySqlConnection

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' The file goes next to the executable and is overwritten on every save.
        Dim Corte As New StreamWriter(My.Application.Info.DirectoryPath & "\Backup.txt")
        ' The three check states are copied into the shared chck fields first, so those fields
        ' match what gets written.
        chck1 = CheckBox1.Checked
        chck2 = CheckBox2.Checked
        chck3 = CheckBox3.Checked
        Try
            ' Line order is the file layout: server, user, password, port, database, four folder
            ' paths, then three booleans written as True or False. Reordering these lines changes
            ' which setting lands on which line.
            Corte.WriteLine(txtServer.Text)
            Corte.WriteLine(txtUser.Text)
            Corte.WriteLine(txtPass.Text)
            Corte.WriteLine(txtPort.Text)
            Corte.WriteLine(txtBd.Text)
            Corte.WriteLine(txtRuta.Text)
            Corte.WriteLine(txtRutaXML.Text)
            Corte.WriteLine(txtRutaXMLR.Text)
            Corte.WriteLine(txtRutaDump.Text)
            Corte.WriteLine(chck1)
            Corte.WriteLine(chck2)
            Corte.WriteLine(chck3)
            ' The writer is closed before LeerArchivo runs, so the file is complete when it is
            ' read.
            Corte.Close()
            LeerArchivo()
            MsgBox("Registro modifico correctamente", MsgBoxStyle.Information, ":::E-STOCK:::")
        Catch ex As Exception
            MsgBox("Se presento un problema al escribir en el archivo: " & ex.Message, MsgBoxStyle.Critical, ":::E-STOCK:::")
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Dim dt As New DataTable
    Dim cmd As String
    Dim dtseCt As Integer
    Dim da As MySqlDataAdapter
    ''' <summary>
    ''' Rethrowing from the Catch hands any dialog error to the button handler, which shows its
    ''' message.
    ''' </summary>
    Private Sub CargaFolderSalida1()
        Try
            Dim fol As New FolderBrowserDialog
            If fol.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtRuta.Text = fol.SelectedPath()
            ' The trailing backslash lets a file name be appended straight to the path. If the
            ' dialog is cancelled, the box keeps its current path.
            If (Not txtRuta.Text.EndsWith("\")) Then
                txtRuta.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Works like CargaFolderSalida1, but for the XML folder box.
    ''' </summary>
    Private Sub CargaFolderSalida2()
        Try
            Dim fol As New FolderBrowserDialog
            If fol.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtRutaXML.Text = fol.SelectedPath()
            If (Not txtRutaXML.Text.EndsWith("\")) Then
                txtRutaXML.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Works like CargaFolderSalida1, but for the second XML folder box.
    ''' </summary>
    Private Sub CargaFolderSalida3()
        Try
            Dim fol As New FolderBrowserDialog
            If fol.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtRutaXMLR.Text = fol.SelectedPath()
            If (Not txtRutaXMLR.Text.EndsWith("\")) Then
                txtRutaXMLR.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Works like CargaFolderSalida1, but for the dump folder box.
    ''' </summary>
    Private Sub CargaFolderSalida4()
        Try
            Dim fol As New FolderBrowserDialog
            If fol.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            txtRutaDump.Text = fol.SelectedPath()
            If (Not txtRutaDump.Text.EndsWith("\")) Then
                txtRutaDump.Text &= "\"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Segundos As Integer
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LeerArchivo must run before the boxes are filled, since the boxes copy the shared values
        ' it leaves behind.
        LeerArchivo()
        txtServer.Text = Server
        txtUser.Text = User
        txtPass.Text = Pass
        txtPort.Text = Port
        txtBd.Text = Bd
        txtRuta.Text = Ruta
        txtRutaXML.Text = RutaXML
        txtRutaXMLR.Text = RutaXMLR
        txtRutaDump.Text = RutaDump
        CheckBox1.Checked = chck1
        CheckBox2.Checked = chck2
        CheckBox3.Checked = chck3
    End Sub


    ''' <summary>
    ''' Each path button only shows an error's text; the box keeps whatever it held before.
    ''' </summary>
    Private Sub btnRuta_Click(sender As Object, e As EventArgs) Handles btnRuta.Click
        Try
            CargaFolderSalida1()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRutaXML_Click(sender As Object, e As EventArgs) Handles btnRutaXML.Click
        Try
            CargaFolderSalida2()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRutaXMLR_Click(sender As Object, e As EventArgs) Handles btnRutaXMLR.Click
        Try
            CargaFolderSalida3()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRutaDump_Click(sender As Object, e As EventArgs) Handles btnRutaDump.Click
        Try
            CargaFolderSalida4()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRestaurar_Click(sender As Object, e As EventArgs) Handles btnRestaurar.Click
        ' Importing replaces existing data, so nothing happens unless the user answers Yes.
        If MessageBox.Show("Estas seguro de abrir un archivo de respaldo? se remplazara toda la información en el sistema con lo que existe en el archivo de respaldo", "Confirm delete", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Dim open As OpenFileDialog = New OpenFileDialog()
            open.InitialDirectory = "c:\"
            ' Only .sql files show in the picker. Cancelling it ends the handler without touching
            ' the database.
            open.Filter = "Archivos de sql (*.sql)|*.sql"
            open.FilterIndex = 1
            open.RestoreDirectory = True
            Dim NuevaCadena As String
            If open.ShowDialog() = DialogResult.OK Then
                Try
                    Try
                        ' The connection uses the saved modFunciones values. Edits in the boxes
                        ' that have not been saved with Guardar are ignored here.
                        NuevaCadena = "server=" & modFunciones.Server & ";Port=" & modFunciones.Port & ";User Id=" & modFunciones.User & ";Pwd=" & modFunciones.Pass & ";Persist Security Info=True;database=" & modFunciones.Bd
                        Dim ArchivoRes As String
                        ArchivoRes = open.FileName
                        Dim mb As MySqlBackup = New MySqlBackup(NuevaCadena)
                        mb.ImportInfo.FileName = ArchivoRes
                        ' The script is imported into the configured database and read as UTF-8.
                        mb.ImportInfo.SetTargetDatabase(modFunciones.Bd, MySql.Data.MySqlClient.ImportInformations.CharSet.utf8)
                        ' Import runs the whole script against the connection. Any failure is
                        ' reported by the inner Catch with its message.
                        mb.Import()
                        MessageBox.Show("Información restaurada con exito")
                    Catch ex As Exception
                        MessageBox.Show("Ocurrio un error " & ex.Message)
                    End Try
                Catch ex2 As Exception
                    MessageBox.Show("Error del Sistema: " & ex2.Message)
                End Try
            End If

        End If
    End Sub
End Class
