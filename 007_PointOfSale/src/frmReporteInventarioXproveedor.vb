' Shows the products of one chosen supplier, with their tax and sale price, in a grid, and prints
' that grid as a paginated report. A supplier is picked through frmListaProveedores, and
' CargarProveedor copies it into the form. CargarDatos then fills the shared DataView dv from
' MySQL, and the grid shows that view. The print handlers read the grid row by row. printLine and
' Contador carry the position across PrintPage calls, so they must be reset before each print or
' preview starts.
Imports MySql.Data.MySqlClient
Public Class frmReporteInventarioXproveedor
    ''' <summary>
    ''' Its Table is replaced on every load, and the grid stays bound to this same view.
    ''' </summary>
    Public dv As New DataView
    ''' <summary>
    ''' Counts the rows printed so far. The closing rule is drawn only once this reaches the grid's
    ''' row count.
    ''' </summary>
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print. It is kept between PrintPage calls, so a new page
    ''' resumes where the last one stopped.
    ''' </summary>
    Dim printLine As Integer = 0

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer,
    ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer,
    ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmReporteProductosXproveedor_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Quitar el boton cerrar X del formulario
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' &HF060 is the Close command id, and flag &H0 selects the system menu item by command
        ' rather than by position.
        Dim menuItemCount As Integer = RemoveMenu(hMenu, &HF060, &H0)

    End Sub

    ''' <summary>
    ''' The list form opens as an MDI child of Form1, after NombreForm is set to this report's name.
    ''' </summary>
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "frmReporteProductosXproveedor"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()

    End Sub
    ''' <summary>
    ''' lblCodigoProveedor is filled here, and CargarDatos refuses to run while it is empty.
    ''' </summary>
    Public Sub CargarProveedor()
        CargarDatosProveedor()
        Me.txtNombreProveedor.Text = Proveedor.NombreComercial
        Me.lblCodigoProveedor.Text = Proveedor.Id
    End Sub

    ''' <summary>
    ''' Loads the product rows into dv and formats the grid. It does nothing but warn when no
    ''' supplier has been chosen.
    ''' </summary>
    Public Sub CargarDatos()
        If (lblCodigoProveedor.Text = "") Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try

            Conectar()
            ' Iva and Venta are computed in SQL. For example, Costo 100 with Tarifa 12 gives Iva
            ' 12 and Venta 112. The column order here is the one FormatoGrilla and the printing
            ' code index by position.
            Dim consultaSQL As New MySqlCommand("SELECT Productos.Codigo, Productos.Detalle, Productos.Costo, Productos.Existencia, Productos.Tarifa, 
                            (Productos.Costo * Productos.Tarifa / 100) AS Iva, 
                            (Productos.Costo + (Productos.Costo * Productos.Tarifa / 100)) AS Venta
                            FROM Productos
                            WHERE Productos.IdProveedor = @PasaCodigo", Conexion)
            ' The supplier filter is bound from PasaCodigo as a parameter, not spliced into the
            ' SQL text.
            consultaSQL.Parameters.AddWithValue("@PasaCodigo", PasaCodigo)

            Dim da As New MySqlDataAdapter(consultaSQL)
            Dim ds As New DataSet()
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            FormatoGrilla()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs after a successful fill and after a caught error alike.
            Desconectar()
        End Try

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Addresses columns 0 to 6 by position, so it only fits the seven-column result of
    ''' CargarDatos.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Costo"
            .Columns(3).HeaderText = "Existencia"
            .Columns(4).HeaderText = "Tarifa"
            .Columns(5).HeaderText = "Iva"
            .Columns(6).HeaderText = "P/Venta"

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

    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Resets both counters at the start of each print job, so the first page always begins at row
    ''' 0.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub

    ''' <summary>
    ''' Draws one page: the company header and column titles at fixed y positions, then grid rows 15
    ''' units apart from y 275. x1 runs 70 units ahead of Z and decides page breaks. With a margin
    ''' bottom of 1000, rows fit while x1 stays at or below 985, so 43 rows go on each page.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage
        Dim fntReporte As System.Drawing.Font = Nothing
        Try
            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Far
            Dim sf2 As New StringFormat
            sf2.Alignment = StringAlignment.Center
            Dim sf3 As New StringFormat
            sf3.Alignment = StringAlignment.Near


            'Agrego Titulo
            fntReporte = New System.Drawing.Font("Arial", 15, FontStyle.Bold)
            fntReporte.Dispose()
            fntReporte = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            e.Graphics.DrawString(Empresa.NombreComercial, fntReporte, Brushes.Black, 0, 85)
            fntReporte.Dispose()
            fntReporte = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, fntReporte, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, fntReporte, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, fntReporte, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, fntReporte, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, fntReporte, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, fntReporte, Brushes.Black, 0, 180)

            fntReporte.Dispose()
            fntReporte = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", fntReporte, Brushes.Black, 0, 200)
            e.Graphics.DrawString("REPORTE : ", fntReporte, Brushes.Black, 0, 215)

            Dim s As String
            ' The dd/MM/yyyy pattern yields ten characters, so Mid(s, 1, 10) keeps the whole date.
            s = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", fntReporte, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(s, 1, 10), fntReporte, Brushes.Black, 735, 215)
            e.Graphics.DrawString("==========================================================================================================================", fntReporte, Brushes.Black, 0, 230)
            e.Graphics.DrawString("CODIGO", fntReporte, Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", fntReporte, Brushes.Black, 100, 245)
            e.Graphics.DrawString("COSTO", fntReporte, Brushes.Black, 490, 245)
            e.Graphics.DrawString("EXIST.", fntReporte, Brushes.Black, 560, 245)
            e.Graphics.DrawString("TARIFA", fntReporte, Brushes.Black, 610, 245)
            e.Graphics.DrawString("IVA", fntReporte, Brushes.Black, 675, 245)
            e.Graphics.DrawString("P/VENTA.", fntReporte, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", fntReporte, Brushes.Black, 10, 260)

            ' Z restarts at 275 on every page, so the rows begin just below the repeated header.
            Y = 50
            Z = 275
            p = 100
            X = 300
            Dim x1 As Integer = 345
            While (Me.printLine < dgvDatos.Rows.Count)

                ' Leaving with HasMorePages set asks for another PrintPage call. printLine is not
                ' advanced, so the row that did not fit prints first on the next page.
                If x1 + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit Sub
                End If

                Dim codigo As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString()
                Dim detalle As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString()
                ' The cell text converts implicitly to Double. A value that doesn't parse throws,
                ' and the Catch below reports it, which ends this page.
                Dim costo As Double = dgvDatos.Rows(printLine).Cells(2).Value.ToString()
                Dim existencia As Double = dgvDatos.Rows(printLine).Cells(3).Value.ToString()
                Dim tarifa As Double = dgvDatos.Rows(printLine).Cells(4).Value.ToString()
                Dim iva As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString()
                Dim venta As Double = dgvDatos.Rows(printLine).Cells(6).Value.ToString()


                e.Graphics.DrawString(codigo, fntReporte, Brushes.Black, 0, Z)
                e.Graphics.DrawString(detalle, fntReporte, Brushes.Black, 100, Z)

                ' With sf set to Far, the x given is the right edge, so the numbers line up on
                ' their last digit.
                e.Graphics.DrawString(costo.ToString("0.00"), fntReporte, Brushes.Black, 530, Z, sf)
                e.Graphics.DrawString(existencia.ToString("0.00"), fntReporte, Brushes.Black, 600, Z, sf)
                e.Graphics.DrawString(tarifa.ToString("0.00"), fntReporte, Brushes.Black, 650, Z, sf)
                e.Graphics.DrawString(iva.ToString("0.00"), fntReporte, Brushes.Black, 700, Z, sf)
                e.Graphics.DrawString(venta.ToString("0.00"), fntReporte, Brushes.Black, 800, Z, sf)
                Z = Z + 15
                x1 = x1 + 15
                ' printLine and Contador advance together. Only printLine drives the loop, and
                ' only Contador is tested for the closing rule.
                Me.printLine += 1
                Me.Contador += 1
            End While

            ' True only on the page where the last row was printed, so the bottom rule appears
            ' once.
            If Me.Contador >= dgvDatos.Rows.Count Then
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", fntReporte, Brushes.Black, Y, Z)
                Z = Z + 15

            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposes whichever font is current when the page ends normally, breaks early or
            ' fails.
            If fntReporte IsNot Nothing Then fntReporte.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Resets the counters and shows PrintReporte in a maximised preview. BeginPrint resets them
    ''' again when the preview renders.
    ''' </summary>
    Public Sub PrintPreview()
        Contador = 0
        printLine = 0
        PrintPreviewDialog1.Document = PrintReporte
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click
        PrintPreview()

    End Sub
End Class
