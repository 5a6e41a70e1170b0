' Part of the invoice form: a button lets only user types 1 and 2 open the administration login as
' an MDI child, two public methods copy Variables.PasaCodigo into the emitter or receiver activity
' label, and an endless async loop types out a welcome word.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Threading.Tasks

Partial Public Class frmFactura
    Inherits System.Windows.Forms.Form

    Private Sub btnActividadEmisor_Click(sender As Object, e As EventArgs) Handles btnActividadEmisor.Click
        If VariablesClases.Usuario.Tipo = 1 Or VariablesClases.Usuario.Tipo = 2 Then
            Variables.NombreForm = "Factura"
            With frmLoginAdministracion
                .MdiParent = Form1
                .Show()
                .BringToFront()
            End With
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If
    End Sub

    Public Sub CargarOtraActividadEmisor()
        lblActividadEmisor.Text = Variables.PasaCodigo
    End Sub
    Public Sub CargarOtraActividaReceptor()
        lblActividadReceptor.Text = Variables.PasaCodigo
    End Sub

    Private Async Sub MostrarMensajeConPausa()
        Dim Mensaje As String = "Bienvenidos"
        Dim i As Integer = 0

        While True
            i += 1
            Me.lblDispley.Text = Mid(Mensaje, 1, i)
            Await Task.Delay(500)

            ' Mensaje has 11 characters, so i = 11 and i = 12 both show the full word before the
            ' count resets.
            If i = 12 Then
                i = 0
                Me.lblDispley.Text = ""
            End If
        End While
    End Sub
End Class
