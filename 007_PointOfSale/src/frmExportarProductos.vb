' Loads every row of the Productos table into the grid through a form-level DataView and shows its
' row count. It also removes the Close command from the window menu, so the form is left through
' its exit button. The export button copies the grid's column names and cell values into a new
' Excel workbook through COM interop, then shows Excel. Export reads only the grid, so it relies
' on the load having filled it.
Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmExportarProductos

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Dim dv As New DataView
    Private Sub frmExportarProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ID As Integer
        Dim i As Integer
        ' A bRevert of 0 returns the handle of the window menu itself, so the removal below
        ' changes this form's menu.
        ID = GetSystemMenu(CInt(Me.Handle), 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE), not a position.
        i = RemoveMenu(ID, &HF060, 0)

        Try
            Conectar()
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM Productos", Conexion)
            Dim ds As New DataSet

            da.Fill(ds)
            dv.Table = ds.Tables(0)
            DGVReport.DataSource = dv
            lblRowCount.Text = DGVReport.RowCount()
            ' The disconnect runs on both the success and failure paths, so the connection is
            ' released either way.
            Desconectar()
        Catch ex As Exception
            Desconectar()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar productos")
        End Try
    End Sub
    Public Sub ExportarReporteExell()
        Dim aplication As New Excel.Application
        Try
            Dim libro As Excel.Workbook
            Dim hoja As Excel.Worksheet
            libro = aplication.Workbooks.Add()
            hoja = libro.Worksheets(1)
            Dim ColCount As Integer
            Dim RowCount As Integer
            ColCount = DGVReport.ColumnCount
            RowCount = DGVReport.RowCount

            ' Excel cells are 1-based and grid indexes 0-based, so headers go in row 1 and grid
            ' row k goes to sheet row k+2; grid cell (0,0) lands in cell (2,1).
            For j As Integer = 1 To ColCount
                hoja.Cells(1, j) = DGVReport.Columns(j - 1).Name.ToString
            Next
            For k As Integer = 0 To RowCount - 1
                For l As Integer = 0 To ColCount - 1
                    ' The text format is set before the value is assigned, so Excel stores each
                    ' value as text rather than converting it.
                    hoja.Cells(k + 2, l + 1).NumberFormat = "@"
                    hoja.Cells(k + 2, l + 1) = DGVReport.Rows(k).Cells(l).Value
                    ' Overwrites that count with the number of rows written so far.
                    lblRowCount.Text = k + 1
                Next
            Next
            hoja.Rows(1).Font.Bold = 1
            hoja.Rows(1).HorizontalAlignment = 3
            hoja.Columns.AutoFit()
            ' Excel is left open with the unsaved workbook; the references are dropped without
            ' calling Quit.
            aplication.Application.Visible = True
            hoja = Nothing
            libro = Nothing
            aplication = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
            ' Alerts are turned off before Quit so the unsaved workbook does not raise a save
            ' prompt.
            If aplication IsNot Nothing Then
                aplication.DisplayAlerts = False
                aplication.Quit()
                aplication = Nothing
            End If
        End Try
    End Sub

    Private Sub cmdEportar_Click(sender As Object, e As EventArgs) Handles cmdEportar.Click
        ExportarReporteExell()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
