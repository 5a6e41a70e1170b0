Imports MySql.Data.MySqlClient

Public Class frmConfiguracionTpv
    Private Index As Integer
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmConfiguracionTpv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim result As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        result = RemoveMenu(hMenu, &HF060, 0)

        ' CargarCMB must run before CargarDatos so that the 58MM and 80MM items already exist when
        ' the saved paper size is assigned to cmdMedida.Text. CargarDatos must run before
        ' PoblarComboBoxConValoresYTexto, which reads Index.
        CargarCMB()
        CargarDatos()
        PoblarComboBoxConValoresYTexto()
    End Sub



    Sub CargarCMB()

        cmdMedida.Items.Clear()

        With cmdMedida
            .Items.Add("58MM")
            .Items.Add("80MM")
        End With
        cmdMedida.SelectedIndex = 0
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' txtCodigo is hidden and read-only with "1" from the designer, so the update targets the
        ' row with Id 1.
        If txtCodigo.TextLength > 0 Then    ' Editando
            ConexionDB.Conectar()
            ' The values must follow the column order, with the Id last for the "where Id = ?"
            ' placeholder. The mode is saved from txtModo, not from cmbModo.
            ConexionDB.actualizar("configuracion",
                                  "HttpURL,ModoUso,ImpresoraCocina,Medida",
                                  "where Id = ?",
                                  New Object() {txtUrl.Text.Trim, txtModo.Text.Trim, txtImpresora.Text.Trim, cmdMedida.Text, txtCodigo.Text})
            ConexionDB.Desconectar()
            MsgBox("Registro actualizado con éxito. Cierre el programa y vuelva a abrirlo para que los cambios tengan efecto..!", MsgBoxStyle.Exclamation)
            ConsultasSQL.CargarDatosCofiguracion()
        Else
            MsgBox("Si quiere guardar este elemento, use el botón agregar.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub PoblarComboBoxConValoresYTexto()
        ' Limpiar el ComboBox antes de agregar los nuevos elementos
        cmbModo.Items.Clear()

        ' Crear una lista de elementos
        Dim elementos As New List(Of ComboBoxItem) From {
            New ComboBoxItem(1, "Pos-Punto venta"),
            New ComboBoxItem(2, "Pos-Restaurante"),
            New ComboBoxItem(3, "Pos-Gestión táctil"),
            New ComboBoxItem(4, "Pos-Ferreteria")
        }

        ' Agregar los elementos al ComboBox
        cmbModo.Items.AddRange(elementos.ToArray())

        ' Devolver el control.selectIndex a sus valores correspondientes. La BD inicia en 1 y el combo en 0
        Index = Index - 1
        ' Seleccionar el elemento del modo de uso grabado
        cmbModo.SelectedIndex = Index

    End Sub

    Sub CargarDatos()
        ' Carga los elementos grabados existente (recupera el Url api, el modo de funcionamiento. de la tabla configuración
        Try
            Index = Variables.ModoUso
            txtUrl.Text = Variables.httpURL
            txtModo.Text = Variables.ModoUso
            txtImpresora.Text = Variables.ImpresoraCocina
            cmdMedida.Text = Variables.ImpPapel
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message)
        End Try
    End Sub

    Private Sub cmbModo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbModo.SelectionChangeCommitted

        ' Evento que se desencadena cuando se hace clic
        ' Obtener el elemento seleccionado (objeto ComboBoxItem)       
        Dim elementoSeleccionado As ComboBoxItem = CType(cmbModo.SelectedItem, ComboBoxItem)

        ' Asignar el valor del elemento seleccionado al TextBox
        txtModo.Text = elementoSeleccionado.Valor.ToString()

    End Sub


    Private Sub btnBuscar_Click_1(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Buscar la ruta de la impresora compartida
        Dim frm As New frmListaImpresorasCompartidas
        ' ShowDialog blocks, so PasaCodigo is read only after the list closes.
        frm.ShowDialog()

        ' Asignar el nombre de la impresora compartida al TextBox
        Me.txtImpresora.Text = Variables.PasaCodigo
    End Sub

    Public Class ComboBoxItem
        Property Valor As Integer
        Property Texto As String

        Public Sub New(valor As Integer, texto As String)
            Me.Valor = valor
            Me.Texto = texto
        End Sub

        ''' <summary>
        ''' The combo shows ToString, so it lists Texto, while Valor is the code that gets saved.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Texto
        End Function
    End Class

End Class
