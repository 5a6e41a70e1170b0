''' <summary>
''' Lists the products of one category in a grid and prints them as a paged report with a company
''' header. Choosing a category opens frmListaCategorias, CargarCategoria copies the chosen
''' Categoria into the form, and cmdFiltrar runs CargarDatos, which queries by the id in
''' Variables.PasaCodigo and binds the result through dv. PrintPreview and the PrintPage handler
''' then read the rows back from dgvDatos rather than from the database. The fields printLine and
''' Contador carry the print position from one page to the next, so they must be reset to zero
''' before each preview or print run.
''' </summary>
Public Class frmReporteInventarioXcategoria
    ''' <summary>
    ''' Passing 0 as bRevert returns a handle to the window menu that may be changed, instead of
    ''' restoring the default menu.
    ''' </summary>
    Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Bound to dgvDatos as its DataSource; each CargarDatos call replaces its Table with the
    ''' latest query result.
    ''' </summary>
    Dim dv As New DataView
    ''' <summary>
    ''' Rows printed so far in the current run; once it reaches the grid's row count, PrintPage
    ''' draws the closing rule.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print; it persists between PrintPage calls so a new page
    ''' resumes where the last one stopped.
    ''' </summary>
    Dim printLine As Integer = 0

    Private Sub frmReporteInventarioXcategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----ELIMINAR LA OPCION CERRAR DE TU FORMULARIO----
        Dim hMenu As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        Dim Retval As Integer
        ' &H0 is MF_BYCOMMAND, so &HF060 (SC_CLOSE) is the command ID of the Close item, not a
        ' position.
        Retval = RemoveMenu(hMenu, &HF060, &H0)
    End Sub
    ''' <summary>
    ''' Stores this form's name in the shared Variables.NombreForm before opening the category list
    ''' as an MDI child of Form1.
    ''' </summary>
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Variables.NombreForm = "frmReporteInventarioXcategoria"
        frmListaCategorias.MdiParent = Form1
        frmListaCategorias.Show()
    End Sub
    ''' <summary>
    ''' CargarDatosCategoria runs first so the Categoria fields are filled before they are copied
    ''' into the label and textbox.
    ''' </summary>
    Public Sub CargarCategoria()
        CargarDatosCategoria()
        lblIdCategoria.Text = Categoria.Id
        txtNombreCategoria.Text = Categoria.Nombre
    End Sub
    ''' <summary>
    ''' Iva and Venta are computed in SQL from Costo and Tarifa (a percentage). For Costo 100 and
    ''' Tarifa 13: Iva = 100*13/100 = 13 and Venta = 100+13 = 113.
    ''' </summary>
    Public Sub CargarDatos()
        Try
            Conectar()
            Dim DataAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT Productos.Codigo, Productos.Detalle, Productos.Costo, Productos.Existencia, Productos.Tarifa, 
                                          (Productos.Costo * Productos.Tarifa / 100) AS Iva, 
                                          (Productos.Costo + (Productos.Costo * Productos.Tarifa / 100)) AS Venta
                                          FROM Productos
                                          WHERE Productos.IdCategoria = @IdCategoria;", Conexion)
            ' The filter value comes from Variables.PasaCodigo, not from lblIdCategoria.
            DataAdapter.SelectCommand.Parameters.AddWithValue("@IdCategoria", Variables.PasaCodigo)
            Dim DataSet As New DataSet
            DataAdapter.Fill(DataSet)

            ' Fill creates table 0 with its columns even when the category has no products, so the
            ' grid still gets its seven columns.
            dv.Table = DataSet.Tables(0)

            dgvDatos.DataSource = dv
            ' FormatoGrilla addresses columns by position, so it depends on the SELECT order
            ' Codigo, Detalle, Costo, Existencia, Tarifa, Iva, Venta.
            FormatoGrilla()
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Desconectar()
        End Try
    End Sub
    Private Sub FormatoGrilla()
        With dgvDatos
            'formato alternado de color filas
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            'no permite multiseleccion
            .MultiSelect = False
            'permite seleccion de filas
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            'titulo a las columnas
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Costo"
            .Columns(3).HeaderText = "Existencia"
            .Columns(4).HeaderText = "Tarifa"
            .Columns(5).HeaderText = "Iva"
            .Columns(6).HeaderText = "P/Venta"
            ' These formats change only how the grid displays values; the bound data keeps its
            ' full precision.
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(6).DefaultCellStyle.Format = "0.00"  'NUMERICA
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            .Columns(0).Width = 110
            .Columns(1).Width = 425
            .Columns(2).Width = 100
            .Columns(3).Width = 60
            .Columns(4).Width = 50
            .Columns(5).Width = 50
            .Columns(6).Width = 120
        End With
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click
        CargarDatos()
    End Sub
    
    ''' <summary>
    ''' Draws the header on every page, then prints grid rows starting at printLine until the page
    ''' is full, setting HasMorePages so the next call continues.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try

            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Far
            Dim sfalinear As New StringFormat
            sfalinear.Alignment = StringAlignment.Center
            Dim sfDetalle As New StringFormat
            sfDetalle.Alignment = StringAlignment.Near


            'ENCABEZADO_________________________________________________________________________________________________

            Dim Drawfont As New Font("Arial", 15, FontStyle.Bold)
            Drawfont.Dispose()
            Drawfont = New Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, Drawfont, Brushes.Black, 0, 85)
            Drawfont.Dispose()
            Drawfont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, Drawfont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, Drawfont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, Drawfont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, Drawfont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, Drawfont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, Drawfont, Brushes.Black, 0, 180)
            Drawfont.Dispose()
            Drawfont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", Drawfont, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", Drawfont, Brushes.Black, 0, 215)
            ' Formatted as dd/MM/yyyy, which is ten characters long, so Mid(Fecha, 1, 10) below
            ' prints the whole date.
            Dim Fecha As String = Format(Now.Date, "dd/MM/yyyy")

            e.Graphics.DrawString("FECHA :", Drawfont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(Fecha, 1, 10), Drawfont, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", Drawfont, Brushes.Black, 0, 230)
            e.Graphics.DrawString("CODIGO", Drawfont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", Drawfont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("COSTO", Drawfont, Brushes.Black, 490, 245)
            e.Graphics.DrawString("EXIST.", Drawfont, Brushes.Black, 560, 245)
            e.Graphics.DrawString("TARIFA", Drawfont, Brushes.Black, 610, 245)
            e.Graphics.DrawString("IVA", Drawfont, Brushes.Black, 675, 245)
            e.Graphics.DrawString("P/VENTA.", Drawfont, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", Drawfont, Brushes.Black, 10, 260)

            Variables.Y = 50
            ' Z is the y position of each product row and restarts at 275 on every page, just
            ' below the column titles.
            Variables.Z = 275 'VARIABLE DE ESPACIO PARA EL DETALLE DE PRODUCTOS
            Variables.p = 100
            Variables.X = 300


            ' The page-break test uses Linea, which stays 70 above Z. With the default Letter page
            ' and margins (MarginBounds.Bottom 1000), rows stop once Linea reaches 990, so Linea
            ' ends at 975, the last row is drawn at Z 905, and 43 rows fit on each page.
            Dim Linea As Integer = 345
            While (printLine < dgvDatos.Rows.Count)
                If (Linea + 15 > e.MarginBounds.Bottom) Then
                    e.HasMorePages = True
                    Exit While
                End If

                Dim Codigo As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString()
                Dim Detalle As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString()
                ' Numeric cells are read through their text; a cell with no value gives an empty
                ' string, CDbl throws, and the Catch reports the error while the rows already
                ' drawn stay on the page.
                Dim Costo As Double = CDbl(dgvDatos.Rows(printLine).Cells(2).Value.ToString())
                Dim Existencia As Double = CDbl(dgvDatos.Rows(printLine).Cells(3).Value.ToString())
                Dim Tarifa As Double = CDbl(dgvDatos.Rows(printLine).Cells(4).Value.ToString())
                Dim Iva As Double = CDbl(dgvDatos.Rows(printLine).Cells(5).Value.ToString())
                Dim Venta As Double = CDbl(dgvDatos.Rows(printLine).Cells(6).Value.ToString())


                e.Graphics.DrawString(Codigo, Drawfont, Brushes.Black, 0, Variables.Z)
                e.Graphics.DrawString(Detalle, Drawfont, Brushes.Black, 100, Variables.Z)
                ' With sf set to StringAlignment.Far, the x coordinate is the right edge, so each
                ' number ends at 530, 600, 650, 700 or 800.
                e.Graphics.DrawString(Costo.ToString("0.00"), Drawfont, Brushes.Black, 530, Variables.Z, sf)
                e.Graphics.DrawString(Existencia.ToString("0.00"), Drawfont, Brushes.Black, 600, Variables.Z, sf)
                e.Graphics.DrawString(Tarifa.ToString("0.00"), Drawfont, Brushes.Black, 650, Variables.Z, sf)
                e.Graphics.DrawString(Iva.ToString("0.00"), Drawfont, Brushes.Black, 700, Variables.Z, sf)
                e.Graphics.DrawString(Venta.ToString("0.00"), Drawfont, Brushes.Black, 800, Variables.Z, sf)

                ' Z and Linea move together by one 15-unit row, which keeps the 70-unit gap
                ' between them.
                Variables.Z += 15
                Linea += 15
                printLine += 1
                Contador += 1
            End While

            ' True only after the last row has been drawn, so the closing rule appears once, at x
            ' 10 just below the final row.
            If Contador >= dgvDatos.Rows.Count Then
                Variables.Y = 10

                e.Graphics.DrawString("=========================================================================================================================", Drawfont, Brushes.Black, Variables.Y, Variables.Z)
                Variables.Z += 15
            End If

            Drawfont.Dispose()
            sf.Dispose()
            sfalinear.Dispose()
            sfDetalle.Dispose()




        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The preview renders every page, so both counters are cleared first; otherwise a second
    ''' preview would begin after the last row and print only the header.
    ''' </summary>
    Public Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Printing from the preview dialog runs the document again, so this handler restarts the rows
    ''' at zero for that run too.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub
    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click

        PrintPreview()
    End Sub
End Class
