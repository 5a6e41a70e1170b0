' Builds a reorder report for one supplier's products, showing for each product how many units to
' order (maximum minus current stock), and lets the user preview and print it. The user picks a
' supplier through frmListaProveedores, and CargarProveedor copies the chosen supplier into the
' form. cmdFiltrar runs CargarDatos, which queries the products, binds them to the grid through
' dv, formats the columns and drops rows with nothing to order. btnVer opens a print preview whose
' PrintPage handler draws straight from the grid rows. printLine and Contador carry the row
' position from one page to the next.
Imports PointOfSale.Conexion
Imports PointOfSale.ConexionDB

Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports PointOfSale.ConstantesVB

Public Class frmReporteInventarioPedido
    ''' <summary>
    ''' Holds the last query result as the grid's data source; each CargarDatos call replaces its
    ''' table.
    ''' </summary>
    Dim dv As New DataView
    ''' <summary>
    ''' Rows printed so far in the current print job; PrintPage compares it with the grid row count
    ''' to decide when to draw the closing rule.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print, kept between PrintPage calls so each page continues
    ''' where the previous one stopped.
    ''' </summary>
    Dim printLine As Integer = 0

#Region "Declaración de Variables"
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
#End Region

#Region "Formulario"
    Private Sub frmReporteInventarioPedido_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Deshabilitando el boton Cerrar de la forma
        Dim Menu, Resultado As Integer
        ' Passing 0 for bRevert returns the window menu so it can be changed rather than reset.
        Menu = GetSystemMenu(Me.Handle, 0)
        ' &HF060 is the Close command ID; flag &H0 makes nPosition a command ID rather than a position.
        Resultado = RemoveMenu(Menu, &HF060, &H0)
    End Sub
#End Region

#Region "Datos"
    Private Sub cmdBuscar_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscar.Click
        ' Stores this form's name in the shared NombreForm before opening the supplier list inside
        ' Form1.
        NombreForm = "frmReporteInventarioPedido"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()
    End Sub
    Sub CargarProveedor()
        ' CargarDatosProveedor is called before Proveedor is read. The Id label filled here is
        ' what CargarDatos checks before querying.
        CargarDatosProveedor()
        txtNombreProveedor.Text = Proveedor.NombreComercial
        lblCodigoProveedor.Text = Proveedor.Id
    End Sub
    Sub CargarDatos()
        If lblCodigoProveedor.Text = "" Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            Conectar()
            ' Pedido is worked out in SQL as Maximo minus Existencia; Maximo 50 with Existencia 30
            ' gives 20. The order of the seven columns is relied on by index in FormatoGrilla,
            ' QuitarNegativo and PrintPage.
            Dim da As New MySqlDataAdapter("SELECT Productos.Codigo, Productos.Detalle, Productos.Costo, Productos.Existencia, Productos.Minimo, Productos.Maximo, (Productos.Maximo - Productos.Existencia) AS Pedido FROM Productos WHERE Productos.IdProveedor = @IdProveedor ORDER BY Productos.Codigo;", Conexion)
            ' The supplier filter value comes from PasaCodigo, not from lblCodigoProveedor, which
            ' is only checked for being empty.
            da.SelectCommand.Parameters.AddWithValue("@IdProveedor", PasaCodigo)
            Dim ds As New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            FormatoGrilla()

            ' Must run after binding and formatting, since it works on the grid rows rather than
            ' on the query.
            QuitarNegativo()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether the query succeeded or failed, so the connection is closed either way.
            Desconectar()
        End Try
    End Sub
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Costo"
            .Columns(3).HeaderText = "Existencia"
            .Columns(4).HeaderText = "Minimo"
            .Columns(5).HeaderText = "Maximo"
            .Columns(6).HeaderText = "Pedido"

            ' Numeric columns 2 to 6 show two decimals, so a stock of 3 displays as 3.00.
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(6).DefaultCellStyle.Format = "0.00"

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
    ''' <summary>
    ''' Removes every row whose Pedido is zero or negative, leaving only products that need
    ''' ordering. For example, Maximo 20 with Existencia 25 gives -5 and is removed, while
    ''' Existencia 12 gives 8 and is kept.
    ''' </summary>
    Private Sub QuitarNegativo()
        If dgvDatos.Rows.Count > 0 Then
            ' Walks backwards so that removing a row does not shift the indexes of rows not yet
            ' visited.
            For i As Integer = dgvDatos.Rows.Count - 1 To 0 Step -1
                Dim row As DataGridViewRow = dgvDatos.Rows(i)
                If row.Cells(6).Value <= 0 Then
                    ' The grid's new-entry row cannot be removed, so it is skipped.
                    If Not row.IsNewRow Then
                        dgvDatos.Rows.Remove(row)
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdFiltrar_Click(sender As System.Object, e As System.EventArgs) Handles cmdFiltrar.Click
        CargarDatos()
    End Sub

    Private Sub btnVer_Click(sender As System.Object, e As System.EventArgs) Handles btnVer.Click
        PrintPreview()
    End Sub


#End Region

#Region "Impresión"
    Private Sub PrintReporte_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        ' Resets the row position so every print job, including each preview render, starts from
        ' the first grid row.
        Contador = 0
        printLine = 0
    End Sub
    Private Sub PrintReporte_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Try

            Dim StringFormatDerecha As New StringFormat()
            StringFormatDerecha.Alignment = StringAlignment.Far

            Dim StringFormatCentrado As New StringFormat()
            StringFormatCentrado.Alignment = StringAlignment.Center

            Dim StringFormatIzquierda As New StringFormat()
            StringFormatIzquierda.Alignment = StringAlignment.Near

            'Datos de la Empresa
            Dim drawFont As New Font("Arial", 15, System.Drawing.FontStyle.Bold)
            drawFont.Dispose()
            drawFont = New Font("Arial", 14, System.Drawing.FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, drawFont, Brushes.Black, 0, 85)
            drawFont.Dispose()
            drawFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)

            e.Graphics.DrawString(Empresa.Representante, drawFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, drawFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, drawFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, drawFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, drawFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, drawFont, Brushes.Black, 0, 180)

            drawFont.Dispose()
            drawFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", drawFont, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", drawFont, Brushes.Black, 0, 215)
            ' Formatted as dd/MM/yyyy, so the first 10 characters taken below are the whole date.
            Dim s As String = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", drawFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(s, 1, 10), drawFont, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", drawFont, Brushes.Black, 0, 230)

            ' Column headings sit at x positions that match the data columns drawn in the loop
            ' below.
            e.Graphics.DrawString("CODIGO", drawFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", drawFont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("COSTO", drawFont, Brushes.Black, 500, 245)
            e.Graphics.DrawString("EXIST.", drawFont, Brushes.Black, 565, 245)
            e.Graphics.DrawString("MINIMO", drawFont, Brushes.Black, 615, 245)
            e.Graphics.DrawString("MAXIMO", drawFont, Brushes.Black, 675, 245)
            e.Graphics.DrawString("PEDIDO", drawFont, Brushes.Black, 750, 245)

            e.Graphics.DrawString("=========================================================================================================================", drawFont, Brushes.Black, 10, 260)

            ' Z is the vertical position of the next data row, starting just below the header rule
            ' at 260.
            Y = 50
            Z = 275
            p = 100
            X = 300

            ' BASE advances with Z but starts 70 units lower, so the page-break test fires earlier
            ' than Z alone would. If MarginBounds.Bottom is 1000, rows print while BASE is 345 to
            ' 975, which is 43 rows per page.
            Dim BASE As Integer = 345
            While printLine < dgvDatos.Rows.Count
                If BASE + 15 > e.MarginBounds.Bottom Then
                    ' Asks for another page and leaves the loop; printLine still points at the
                    ' first unprinted row, so the next PrintPage call resumes there.
                    e.HasMorePages = True
                    Exit While
                End If
                Dim CODIGO As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim DETALLE As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                ' CDbl parses the cell text using the current culture, so the numeric columns must
                ' hold values that culture can read.
                Dim COSTO As Double = CDbl(dgvDatos.Rows(printLine).Cells(2).Value.ToString)
                Dim EXISTENCIA As Double = CDbl(dgvDatos.Rows(printLine).Cells(3).Value.ToString)
                Dim MINIMO As Double = CDbl(dgvDatos.Rows(printLine).Cells(4).Value.ToString)
                Dim MAXIMO As Double = CDbl(dgvDatos.Rows(printLine).Cells(5).Value.ToString)
                Dim PEDIDO As Double = CDbl(dgvDatos.Rows(printLine).Cells(6).Value.ToString)
                e.Graphics.DrawString(CODIGO, drawFont, Brushes.Black, 0, Z)
                e.Graphics.DrawString(DETALLE, drawFont, Brushes.Black, 100, Z)
                ' With StringFormatDerecha the x value is the right edge of the text, which
                ' right-aligns each numeric column at that position.
                e.Graphics.DrawString(COSTO.ToString("0.00"), drawFont, Brushes.Black, 540, Z, StringFormatDerecha)
                e.Graphics.DrawString(EXISTENCIA.ToString("0.00"), drawFont, Brushes.Black, 600, Z, StringFormatDerecha)
                e.Graphics.DrawString(MINIMO.ToString("0.00"), drawFont, Brushes.Black, 660, Z, StringFormatDerecha)
                e.Graphics.DrawString(MAXIMO.ToString("0.00"), drawFont, Brushes.Black, 725, Z, StringFormatDerecha)
                e.Graphics.DrawString(PEDIDO.ToString("0.00"), drawFont, Brushes.Black, 800, Z, StringFormatDerecha)
                Z += 15
                BASE += 15
                printLine += 1
                Contador += 1
            End While

            ' The closing rule is drawn only on the page where every row has been printed.
            If Contador >= dgvDatos.Rows.Count Then
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", drawFont, Brushes.Black, Y, Z)
                Z += 15
            End If
            drawFont.Dispose()
            StringFormatDerecha.Dispose()
            StringFormatCentrado.Dispose()
            StringFormatIzquierda.Dispose()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub PrintPreview()
        Contador = 0
        printLine = 0
        ' The preview dialog renders PrintReporte by raising its BeginPrint and PrintPage events,
        ' so the counters are reset both here and in BeginPrint.
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

#End Region

End Class
