' Imports product rows from an Excel workbook into a grid, then inserts each grid row into the
' MySQL Productos table. The import button has the user pick an .xlsx file and a sheet name, reads
' that sheet through the ACE OLE DB provider and binds the result to DataGridView1. The save
' button then walks DataGridView1 and inserts one row per grid row, looking cells up by column
' name. The column names come from the sheet's first row, so the header row must use the names the
' save step reads.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Windows.Forms
Imports System.Xml
Imports System.Data.Common
Imports System.Data.OleDb


Public Class frmImportarProductos

    Dim dv As New DataView
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Runs once when the form loads and takes the Close command out of the window's system menu,
    ''' so the form is closed through its own exit button.
    ''' </summary>
    Private Sub frmImportarProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SGet As Integer = GetSystemMenu(Me.Handle, 0)

        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        Dim iRemove As Integer = RemoveMenu(SGet, &HF060, 0)
    End Sub

    ''' <summary>
    ''' Reads the fixed sheet Hoja1 into a DataTable and binds it to the given grid. HDR=YES turns
    ''' the first sheet row into column names. Existing grid columns are cleared first so designer
    ''' columns do not sit beside the bound ones. The function returns True on both paths, so errors
    ''' show up only in the message box.
    ''' </summary>
    Public Function ImportExcellToDataGridView(ByRef path As String, ByVal Datagrid As DataGridView)
        Dim StrConn As String

        Try

            StrConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & path & ";Extended Properties=""Excel 12.0;Xml;HDR=YES;IMEX=2"";"
            Dim Cn As New System.Data.OleDb.OleDbConnection(StrConn)
            Dim cmd As New System.Data.OleDb.OleDbCommand("Select * From [Hoja1$]")

            Dim ds As New DataSet
            Dim adapter As New OleDb.OleDbDataAdapter
            Dim dt As New DataTable

            Cn.Open()
            cmd.Connection = Cn

            adapter.SelectCommand = cmd
            adapter.Fill(ds)

            dt = ds.Tables(0)

            Datagrid.Columns.Clear()
            Datagrid.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' If the file dialog is cancelled, FileName stays empty and the method does nothing.
    ''' </summary>
    Private Sub ImportarExcel(ByVal tabla As DataGridView)
        Dim xlsOpenFileDialog As New OpenFileDialog
        Dim Hoja As String = ""

        With xlsOpenFileDialog
            .Filter = "Excel Files |*.xlsx"
            .Title = "Open File"
            .ShowDialog()
        End With
        If xlsOpenFileDialog.FileName <> "" Then

            Dim xlsStrPath As String = xlsOpenFileDialog.FileName
            Dim ds As New DataSet
            ' InputBox returns an empty string on Cancel, which yields the query "[$]"; that fails
            ' and is reported as an invalid sheet name.
            Hoja = InputBox("Digite el nombre de la Hoja que desea importar", "Complete", "Hoja1")
            Dim CnStr As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;data source=" & xlsStrPath & "; Extended Properties='Excel 12.0 Xml;HDR=Yes'")

            Try
                ' Doubling "]" keeps a bracket in the sheet name inside the quoted identifier; for
                ' example, the name Ventas]2 becomes [Ventas]]2$].
                Dim objDataAdapter = New OleDbDataAdapter("SELECT * FROM  [" & Hoja.Replace("]", "]]") & "$]", CnStr)

                CnStr.Open()

                objDataAdapter.Fill(ds, "MyData")

                ' Binding the DataSet plus the DataMember "MyData" makes the grid show the table
                ' that Fill just created under that name.
                tabla.DataSource = ds
                tabla.DataMember = "MyData"
                MsgBox("Se ha cargado la importacion correctamente", MsgBoxStyle.Information, "Importado con exito")
            Catch ex As Exception
                ' Every failure lands here, including an unreadable file or a missing provider,
                ' but the message only mentions the sheet name.
                MsgBox("Inserte un nombre valido de la Hoja que desea importar", MsgBoxStyle.Information, "Informacion")
            Finally
                ' Runs whether or not Open succeeded; closing a connection that is not open does
                ' nothing.
                CnStr.Close()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Inserts each row with its own connection, opened just before and closed just after the
    ''' command runs. Cells are read by column name, so a grid without one of the 28 names throws on
    ''' the first row. A single Try wraps the whole loop, so an error stops at the failing row. Rows
    ''' inserted before it stay in the table because no transaction spans the loop.
    ''' </summary>
    Private Sub GuardarDatosProductos()
        Try
            For Each Row As DataGridViewRow In DataGridView1.Rows
                Dim M As New MySqlConnection(ConexionDB.CadenaConexion)
                ' With no column list, the 28 values must match the order and count of the
                ' Productos columns.
                Dim Comando = New MySqlCommand("INSERT INTO Productos VALUES(@Codigo, @Detalle, @Cabys, @Costo, @Utilidad1, @Utilidad2, @Utilidad3, @Tarifa, @Precio1, @Precio2, @Precio3, @Pvp, @Existencia, @Minimo, @Maximo, @Descuento, @Factsinexistencia, @Estado, @UnidadMedida, @CodigoTarifa, @CodigoImpuesto,  @CodigoPs, @IdProveedor, @IdCategoria, @Peso, @Foto, @RegistroMedicamento, @FormaFarmaceutica)", M)
                Comando.Parameters.AddWithValue("@Codigo", Row.Cells("Codigo").Value)
                Comando.Parameters.AddWithValue("@Detalle", Row.Cells("Detalle").Value)
                Comando.Parameters.AddWithValue("@Cabys", Row.Cells("Cabys").Value)
                Comando.Parameters.AddWithValue("@Costo", Row.Cells("Costo").Value)
                Comando.Parameters.AddWithValue("@Utilidad1", Row.Cells("Utilidad1").Value)
                Comando.Parameters.AddWithValue("@Utilidad2", Row.Cells("Utilidad2").Value)
                Comando.Parameters.AddWithValue("@Utilidad3", Row.Cells("Utilidad3").Value)
                Comando.Parameters.AddWithValue("@Tarifa", Row.Cells("Tarifa").Value)
                Comando.Parameters.AddWithValue("@Precio1", Row.Cells("Precio1").Value)
                Comando.Parameters.AddWithValue("@Precio2", Row.Cells("Precio2").Value)
                Comando.Parameters.AddWithValue("@Precio3", Row.Cells("Precio3").Value)
                Comando.Parameters.AddWithValue("@Pvp", Row.Cells("Pvp").Value)
                Comando.Parameters.AddWithValue("@Existencia", Row.Cells("Existencia").Value)
                Comando.Parameters.AddWithValue("@Minimo", Row.Cells("Minimo").Value)
                Comando.Parameters.AddWithValue("@Maximo", Row.Cells("Maximo").Value)
                Comando.Parameters.AddWithValue("@Descuento", Row.Cells("Descuento").Value)
                Comando.Parameters.AddWithValue("@Factsinexistencia", Row.Cells("Factsinexistencia").Value)
                Comando.Parameters.AddWithValue("@Estado", Row.Cells("Estado").Value)
                Comando.Parameters.AddWithValue("@UnidadMedida", Row.Cells("UnidadMedida").Value)
                Comando.Parameters.AddWithValue("@CodigoTarifa", Row.Cells("CodigoTarifa").Value)
                Comando.Parameters.AddWithValue("@CodigoImpuesto", Row.Cells("CodigoImpuesto").Value)
                Comando.Parameters.AddWithValue("@CodigoPs", Row.Cells("CodigoPs").Value)
                Comando.Parameters.AddWithValue("@IdProveedor", Row.Cells("IdProveedor").Value)
                Comando.Parameters.AddWithValue("@IdCategoria", Row.Cells("IdCategoria").Value)
                Comando.Parameters.AddWithValue("@Peso", Row.Cells("Peso").Value)
                Comando.Parameters.AddWithValue("@Foto", Row.Cells("Foto").Value)
                Comando.Parameters.AddWithValue("@RegistroMedicamento", Row.Cells("RegistroMedicamento").Value)
                Comando.Parameters.AddWithValue("@FormaFarmaceutica", Row.Cells("FormaFarmaceutica").Value)

                M.Open()
                Comando.ExecuteNonQuery()
                M.Close()
            Next
            ' Shown only when every row was inserted without an exception.
            MessageBox.Show("PRODUCTOS GUARDADOS CON EXITO")
        Catch ex As Exception
            MessageBox.Show("Eroor..." & ex.ToString)
        End Try

    End Sub

    Private Sub cmdCargarExel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargarExel.Click
        ImportarExcel(DataGridView1)
    End Sub

    ''' <summary>
    ''' Saves whatever DataGridView1 currently holds, so an import must be loaded first.
    ''' </summary>
    Private Sub cmdGuardarAcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardarAcess.Click
        GuardarDatosProductos()
    End Sub

    ''' <summary>
    ''' Because the system-menu Close was removed on load, this button gives the user a way to close
    ''' the form.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
