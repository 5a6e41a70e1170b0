' Loads every row of the Clientes table into a grid when the form opens, and copies the grid's
' contents into a new Excel workbook on request. The load handler fills a DataSet, wraps its first
' table in the form-level DataView and binds that view to the grid. The export reads back from the
' grid, not the database, so it copies exactly what the grid holds. Both paths write a row count
' to the same label and report errors in a message box.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Public Class frmExportarClientes
    Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Keeps the loaded Clientes table for the form's lifetime; the grid is bound to this view
    ''' rather than to the table itself.
    ''' </summary>
    Dim dv As New DataView
    Private Sub frmExportarClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim nReturn As Integer = RemoveMenu(hMenu, &HF060, 0)
        Try
            Conectar()
            Dim DA As MySqlDataAdapter
            Dim ds As DataSet

            DA = New MySqlDataAdapter("SELECT * FROM Clientes", Conexion)

            ds = New DataSet()
            DA.Fill(ds)
            dv.Table = ds.Tables(0)
            DGVReport.DataSource = dv
            lblRowCount.Text = DGVReport.RowCount
            Desconectar()
        Catch ex As Exception
            ' Desconectar is called on both the success and error paths, so a failed query never
            ' leaves the Conectar call unmatched.
            Desconectar()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar clientes")
        End Try
    End Sub
    Public Sub ExportarReporteExell()
        Dim oExcel As Object
        Dim oBook As Object
        Dim oSheet As Object
        Try

            'Start a new workbook in Excel.
            oExcel = CreateObject("Excel.Application")
            oBook = oExcel.Workbooks.Add

            'Add data to cells of the first worksheet in the new workbook.
            oSheet = oBook.Worksheets(1)

            Dim cantidadcolumnas As Integer
            Dim cantidadfilas As Integer


            cantidadcolumnas = DGVReport.ColumnCount ' indica cantidad de columnas
            cantidadfilas = DGVReport.RowCount
            For i As Integer = 1 To cantidadcolumnas
                ' Excel cells are 1-based and grid columns 0-based, hence i - 1; sheet row 1 holds
                ' the headers.
                oSheet.Cells(1, i) = DGVReport.Columns(i - 1).Name.ToString() 'Titulo columnas
            Next
            For filas As Integer = 0 To cantidadfilas - 1

                For columnas As Integer = 0 To cantidadcolumnas - 1
                    ' Setting the text format "@" before assigning stops Excel from reinterpreting
                    ' numeric-looking values; grid row 0 lands on sheet row 2.
                    oSheet.Cells(filas + 2, columnas + 1).NumberFormat = "@"
                    oSheet.Cells(filas + 2, columnas + 1) = DGVReport.Rows(filas).Cells(columnas).Value

                    ' The label doubles as a progress counter and ends showing the number of rows
                    ' written.
                    lblRowCount.Text = filas + 1
                Next
            Next

            'Mutiple Cell Values
            oSheet.Rows(1).Font.Bold = 1
            oSheet.Rows(1).HorizontalAlignment = 3

            oSheet.Columns.AutoFit()
            'Return Control of Excel to User.
            oExcel.Application.Visible = True
            oExcel.UserControl = True
            oSheet = Nothing
            oBook = Nothing
            oExcel = Nothing

        Catch ex As Exception
            If oExcel IsNot Nothing Then
                ' With alerts off, Quit discards the unsaved workbook without a save prompt.
                oExcel.DisplayAlerts = False
                oExcel.Quit()
                oExcel = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        End Try
    End Sub

    Private Sub cmdEportar_Click(sender As Object, e As EventArgs) Handles cmdEportar.Click
        ExportarReporteExell()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
