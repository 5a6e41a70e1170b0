Imports System.Data.OleDb


Public Class frmImportarClientes

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Dim dv As New DataView

    Private Sub frmImportarClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hwnd As Integer
        Dim lResMenu As Integer
        Dim hMenu As Integer
        hwnd = Me.Handle
        ' Passing 0 returns the window's own copy of the system menu for editing. 0 (MF_BYCOMMAND)
        ' makes &HF060 the command id of Close (SC_CLOSE) rather than a position.
        hMenu = GetSystemMenu(hwnd, 0)
        lResMenu = RemoveMenu(hMenu, &HF060, 0)
    End Sub

#Region "Import Excell"

    Function ImportExcellToDataGridView(ByRef path As String, ByVal Datagrid As DataGridView)
        Dim libroexcell As DataSet

        Try


            Dim Conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & path & ";Extended Properties=""Excel 12.0;Xml;HDR=YES;IMEX=2"";")
            Conexion.Open() ' Abre conexion


            Dim query As New OleDbCommand("Select * From [Hoja1$]") ' Consulta
            query.Connection = Conexion

            ' Extrae los datos y los almacena en un DataSet
            Dim da As New OleDbDataAdapter
            Dim tbl As New DataTable
            libroexcell = New DataSet
            da.SelectCommand = query
            da.Fill(libroexcell)
            tbl = libroexcell.Tables(0)

            Datagrid.Columns.Clear() ' Limpia las columnas de los posibles "bulgos anteriores"

            Datagrid.DataSource = tbl ' Asigna el origen de los datos

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")

        End Try

        Return (True)
    End Function


#End Region

#Region "Import Excel"

    Private Sub ImportarExcel(tabla As DataGridView)
        'Componente necesario para poder cargar un archivo
        'OJO debemos tener instalado office 2007 o 2010
        Dim opcarchivo As New OpenFileDialog
        Dim Hoja As String = ""

        With opcarchivo
            .Filter = "Excel Files |*.xlsx"
            .Title = "Open File"
            .ShowDialog()
        End With

        ' Cancelling the dialog leaves FileName empty, so nothing is loaded.
        If Not opcarchivo.FileName = "" Then
            Dim NombreArchivo As String = opcarchivo.FileName

            'Definimos un dataset que albergara las tablas de datos
            Dim DtSet As New DataSet

            'Pedimos el nombre de la hoja que se quiere importar ojo que el
            'nombre se debe escribir de forma correcta tal cual como esta en el archivo
            Hoja = InputBox("Digite el nombre de la Hoja que desea importar",
                "Complete", "Hoja1")

            'Definimos una nueva conexion a la base excel que deseamos abrir 
            'fijaze que nos importa el CabeceraDeTabla=SI
            Dim Conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;data source=" & NombreArchivo & "; Extended Properties='Excel 12.0 Xml;HDR=Yes'")
            Try
                'Se llena el DataSet desde el DataAdapter
                'tomamos datos de la Hoja que existe en el workbook
                'CABECERA_DE_TABLA puede dar problemas si tiene espacios
                'entre las palabras use siempre el guion bajo _
                'Un nombre de hoja no puede contener corchetes
                Dim Adaptador As New OleDbDataAdapter("SELECT * FROM  [" & Replace(Hoja, "]", "") & "$]", Conexion)
                Conexion.Open()
                ' With HDR=Yes the first row becomes the column names that GuardarDatosClientes
                ' looks up.
                Adaptador.Fill(DtSet, "MyData")
                'Asignamos al datagrid como origen de datos el dataset
                tabla.DataSource = DtSet
                tabla.DataMember = "MyData"
                MsgBox("Se ha cargado la importacion correctamente", MsgBoxStyle.Information, "Importado con exito")
            Catch
                MsgBox("Inserte un nombre valido de la Hoja que desea importar", MsgBoxStyle.Information, "Informacion")
            Finally
                ' Runs even when Open failed, and closing an unopened connection does nothing.
                Conexion.Close()
            End Try
        End If
    End Sub

#End Region

#Region "Parametrizacion"
    Private Sub GuardarDatosClientes()
        Try
            'Asegúrese de que desea guardar los datos en la base 
            'Este proceso guardará el contenido del datagrid sobre la BD
            'OJO si los campos son diferentes el proceso fallara 

            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim conexion As New MySql.Data.MySqlClient.MySqlConnection(ConexionDB.CadenaConexion)
                ' With no column list, the placeholder order must match the column order of the
                ' Clientes table.
                Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO Clientes VALUES(@Id, @NombreComercial, @Representante, @Cedula, @TipoCedula, @Telefono, @CorreoElectronico, @MedioPago, @Condicion, @Precio, @Plazo, @CreditoMaximo, @Direccion)", conexion)
                ' Each cell is looked up by column name, so the sheet's header row must carry
                ' these exact names. A missing one throws and ends the whole import.
                Cmd.Parameters.AddWithValue("@Id", row.Cells("Id").Value)
                Cmd.Parameters.AddWithValue("@NombreComercial", row.Cells("NombreComercial").Value)
                Cmd.Parameters.AddWithValue("@Representante", row.Cells("Representante").Value)
                Cmd.Parameters.AddWithValue("@Cedula", row.Cells("Cedula").Value)
                Cmd.Parameters.AddWithValue("@TipoCedula", row.Cells("TipoCedula").Value)
                Cmd.Parameters.AddWithValue("@Telefono", row.Cells("Telefono").Value)
                Cmd.Parameters.AddWithValue("@CorreoElectronico", row.Cells("CorreoElectronico").Value)
                Cmd.Parameters.AddWithValue("@MedioPago", row.Cells("MedioPago").Value)
                Cmd.Parameters.AddWithValue("@Condicion", row.Cells("Condicion").Value)
                Cmd.Parameters.AddWithValue("@Precio", row.Cells("Precio").Value)
                Cmd.Parameters.AddWithValue("@Plazo", row.Cells("Plazo").Value)
                Cmd.Parameters.AddWithValue("@CreditoMaximo", row.Cells("CreditoMaximo").Value)
                Cmd.Parameters.AddWithValue("@Direccion", row.Cells("Direccion").Value)
                conexion.Open()
                Cmd.ExecuteNonQuery()
                conexion.Close()
            Next

            MessageBox.Show("CLIENTES GUARDADOS CON EXITO")
        Catch ex As Exception
            MessageBox.Show("Error..." & ex.ToString())
        End Try
    End Sub


#End Region

#Region "botones"

    Private Sub cmdCargarExel_Click(sender As Object, e As EventArgs) Handles cmdCargarExel.Click
        ImportarExcel(DataGridView1)
    End Sub

    Private Sub cmdGuardarAcess_Click(sender As Object, e As EventArgs) Handles cmdGuardarAcess.Click
        GuardarDatosClientes()
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

#End Region

End Class
