Imports System.Math
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop


Public Class frmExportarProveedores
    Dim dv As New System.Data.DataView

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmExportarProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Menu As Integer
        Dim Ret As Integer
        Menu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position; the result is not checked.
        Ret = RemoveMenu(Menu, &HF060, 0)

        Try
            Conectar()
            Dim cmd As New MySqlDataAdapter("SELECT * FROM Proveedores", Conexion)
            Dim DS As New DataSet
            cmd.Fill(DS)

            dv.Table = DS.Tables(0)
            DGVReport.DataSource = dv

            ' Display the total number of rows 
            lblRowCount.Text = DGVReport.RowCount
            Desconectar()
        Catch ex As Exception
            ' A failed load is reported; the connection is still closed and the grid stays
            ' empty.
            Desconectar()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar proveedores")
        End Try
    End Sub

    Public Sub ExportarReporteExell()
        ' Creamos el Libro de trabajo y la hoja que vamos a usar
        Dim oApp As New Excel.Application
        Try

            Dim oBook As Excel.Workbook = oApp.Workbooks.Add()
            ' The first sheet is taken by position, so Excel in any language finds it.
            Dim oSheet As Excel.Worksheet = oBook.Worksheets(1)

            Dim intNumCols As Integer = DGVReport.ColumnCount 'Numero de columnas
            Dim intNumRows As Integer = DGVReport.RowCount 'Numero de filas

            'Agregamos los encabezados de las columnas
            For i As Integer = 1 To intNumCols
                ' Excel cells are 1-based while grid columns are 0-based; row 1 holds the headers,
                ' so data starts at row 2.
                oSheet.Cells(1, i) = DGVReport.Columns(i - 1).Name.ToString

            Next

            'Ciclamos cada una de las filas en el datagrid y las vamos pasando

            For Fila As Integer = 0 To intNumRows - 1
                For Columna As Integer = 0 To intNumCols - 1
                    ' The text format must be set before the value so Excel stores each cell as
                    ' typed text rather than converting it to a number or date.
                    oSheet.Cells(Fila + 2, Columna + 1).NumberFormat = "@"
                    oSheet.Cells(Fila + 2, Columna + 1) = DGVReport.Rows(Fila).Cells(Columna).Value
                    lblRowCount.Text = Fila + 1
                Next

            Next

            'Damos formato a las columnas
            'Dejamos en negritas el encabezado de la hoja
            oSheet.Rows.Item(1).Font.Bold = 1
            'Centramos el texto en las columnas
            oSheet.Rows.Item(1).HorizontalAlignment = 3
            'Autoajustamos el tamaño de las columnas
            oSheet.Columns.AutoFit()
            'Mostramos la hoja de Excel
            oApp.Application.Visible = True
            'Regresamos el control de Excel
            oSheet = Nothing
            oBook = Nothing
            oApp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
            oApp.DisplayAlerts = False
            oApp.Quit()
            oApp = Nothing
        End Try

    End Sub

    Private Sub cmdEportar_Click(sender As Object, e As EventArgs) Handles cmdEportar.Click
        ExportarReporteExell()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
