' Shows a stock report of products with their cost, stock on hand, minimum and maximum, and prints
' it with print preview. CargarDatos loads either every product or only one supplier's products
' into a grid through the shared DataView dv. FormatoGrilla then sets captions, formats and
' widths, and ColorNegativo paints each row by comparing stock with its minimum. Printing walks
' the grid rows page by page. The fields printLine and Contador carry the position between
' PrintPage calls, so they must be reset before every print run.
Imports MySql.Data.MySqlClient
Public Class frmReporteInventarioMaxyMin

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Dim dv As New DataView
    Dim Contador As Integer = 0
    Dim printLine As Integer = 0

    Private Sub frmReporteInventarioMaxyMin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim hMenu As Integer
        Dim r As Integer
        ' With bRevert 0 the window's existing system menu is returned rather than reset to the
        ' default.
        hMenu = GetSystemMenu(Me.Handle, 0)  ' obtiene identificador del menu
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        r = RemoveMenu(hMenu, &HF060, 0)

    End Sub

    ''' <summary>
    ''' Opens the supplier list as a child of the main MDI form. NombreForm records which form asked
    ''' for it.
    ''' </summary>
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        NombreForm = "frmReporteInventarioMaxyMin"
        frmListaProveedores.MdiParent = Form1
        frmListaProveedores.Show()

    End Sub

    ''' <summary>
    ''' Copies the chosen supplier's trade name and Id from VariablesClases.Proveedor into the form
    ''' after CargarDatosProveedor runs. The label text is what CargarDatos checks to decide whether
    ''' a supplier is selected.
    ''' </summary>
    Sub CargarProveedor()

        Call CargarDatosProveedor()
        txtNombreProveedor.Text = VariablesClases.Proveedor.NombreComercial
        lblCodigoProveedor.Text = VariablesClases.Proveedor.Id

    End Sub

    Sub CargarDatos()

        ' In the supplier mode this check runs before connecting, so until a supplier has been
        ' chosen nothing is queried and the grid is left as it was.
        If Not RadioButton1.Checked AndAlso lblCodigoProveedor.Text = "" Then
            MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
            Exit Sub
        End If

        Call Conectar()



        ' RadioButton1 selects the all-products query. Otherwise the query is filtered by the
        ' supplier parameter. Both return the same six columns in the same order, which
        ' FormatoGrilla and ColorNegativo index by position.
        Dim consulta As String = ""

        If RadioButton1.Checked = True Then

            consulta = "SELECT Productos.Codigo, Productos.Detalle, Productos.Costo, Productos.Existencia, Productos.Minimo, Productos.Maximo FROM Productos;"

        Else

            If lblCodigoProveedor.Text = "" Then
                MessageBox.Show("Seleccione proveedor...!!!", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

            consulta = "SELECT Productos.Codigo, Productos.Detalle, Productos.Costo, Productos.Existencia, Productos.Minimo, Productos.Maximo
                                        FROM Productos
                                        WHERE (((Productos.IdProveedor)=@IdProveedor));"

        End If

        Try

            Dim da As New MySqlDataAdapter(consulta, Conexion)
            If Not RadioButton1.Checked Then
                ' The parameter value is taken from PasaCodigo, not from lblCodigoProveedor, so
                ' that variable must already hold the chosen supplier's code.
                da.SelectCommand.Parameters.AddWithValue("@IdProveedor", PasaCodigo)
            End If
            Dim ds As New DataSet
            da.Fill(ds)
            ' Reusing the single dv field replaces the grid's rows on every load instead of adding
            ' a new view.
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            ' The connection is closed on both the success and the error path. Formatting runs
            ' afterwards because it only touches the already filled grid.
            Desconectar()
            FormatoGrilla()
            ColorNegativo()

        Catch ex As Exception

            Desconectar()
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Relies on the columns arriving in query order: 0 Codigo, 1 Detalle, 2 Costo, 3 Existencia, 4
    ''' Minimo, 5 Maximo. Indexes 2 to 5 are the numeric ones that get two decimals and right
    ''' alignment.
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
            .Columns(4).HeaderText = "Minimo"
            .Columns(5).HeaderText = "Maximo"


            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(0).Width = 110
            .Columns(1).Width = 425
            .Columns(2).Width = 100
            .Columns(3).Width = 60
            .Columns(4).Width = 50
            .Columns(5).Width = 50

        End With

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Marks every row whose stock (column 3) is below its minimum (column 4). For example,
    ''' Existencia 3 and Minimo 5 turns the row red. Equal values, such as 5 and 5, keep it
    ''' LightCyan. Every row is set explicitly, so colours from an earlier load are overwritten.
    ''' </summary>
    Private Sub ColorNegativo()

        For i As Integer = 0 To dgvDatos.RowCount - 1

            ' The cell values are Objects, so this comparison is late bound and follows the types
            ' the data adapter produced.
            If dgvDatos.Rows(i).Cells(3).Value < dgvDatos.Rows(i).Cells(4).Value Then

                dgvDatos.Rows(i).DefaultCellStyle.BackColor = Color.Red

            Else

                dgvDatos.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan

            End If

        Next

    End Sub

    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        CargarDatos()
    End Sub

    '*****************IMPRIMIR DATOS *********************

    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage

        Try

            Dim strpost As New StringFormat
            strpost.Alignment = StringAlignment.Far

            Dim strformat As New StringFormat
            strformat.Alignment = StringAlignment.Center

            Dim StrFormatIzq As New StringFormat
            StrFormatIzq.Alignment = StringAlignment.Near

            ' Each page redraws the full header: company data, the report and date line, and the
            ' column captions. Detail rows then start at Z = 275.
            Dim printFont As New Font("Arial", 15, FontStyle.Bold)

            printFont.Dispose()
            printFont = New Font("Arial", 14, FontStyle.Bold)

            e.Graphics.DrawString(VariablesClases.Empresa.NombreComercial, printFont, System.Drawing.Brushes.Black, 0, 85)

            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)

            e.Graphics.DrawString(VariablesClases.Empresa.Representante, printFont, System.Drawing.Brushes.Black, 0, 105)
            e.Graphics.DrawString(VariablesClases.Empresa.Cedula, printFont, System.Drawing.Brushes.Black, 0, 120)
            e.Graphics.DrawString(VariablesClases.Empresa.Telefono, printFont, System.Drawing.Brushes.Black, 0, 135)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion1, printFont, System.Drawing.Brushes.Black, 0, 150)
            e.Graphics.DrawString(VariablesClases.Empresa.Direccion2, printFont, System.Drawing.Brushes.Black, 0, 165)
            e.Graphics.DrawString(VariablesClases.Empresa.CorreoElectronico, printFont, System.Drawing.Brushes.Black, 0, 180)

            printFont.Dispose()
            printFont = New Font("Arial", 8, FontStyle.Regular)

            Dim fecha As String = Format(Now.Date, "dd/MM/yyyy")

            e.Graphics.DrawString("==========================================================================================================================", printFont, System.Drawing.Brushes.Black, 0, 200)

            e.Graphics.DrawString("REPORTE : ", printFont, System.Drawing.Brushes.Black, 0, 215)
            e.Graphics.DrawString("FECHA :", printFont, System.Drawing.Brushes.Black, 650, 215)

            ' The dd/MM/yyyy format yields exactly 10 characters, so Mid keeps the whole date.
            e.Graphics.DrawString(Mid(fecha, 1, 10), printFont, System.Drawing.Brushes.Black, 735, 215)

            e.Graphics.DrawString("==========================================================================================================================", printFont, System.Drawing.Brushes.Black, 0, 230)

            e.Graphics.DrawString("CODIGO", printFont, System.Drawing.Brushes.Black, 0, 245)
            e.Graphics.DrawString("DETALLE", printFont, System.Drawing.Brushes.Black, 100, 245)
            e.Graphics.DrawString("COSTO", printFont, System.Drawing.Brushes.Black, 540, 245)
            e.Graphics.DrawString("EXIST.", printFont, System.Drawing.Brushes.Black, 615, 245)
            e.Graphics.DrawString("MINIMO", printFont, System.Drawing.Brushes.Black, 675, 245)
            e.Graphics.DrawString("MAXIMO", printFont, System.Drawing.Brushes.Black, 750, 245)

            e.Graphics.DrawString("=========================================================================================================================", printFont, System.Drawing.Brushes.Black, 10, 260)

            Y = 50
            Z = 275
            p = 100
            X = 300

            ' limitID runs 70 units ahead of the row's y position Z. It is the value checked
            ' against the bottom margin. For example, with MarginBounds.Bottom at 1000, rows print
            ' while limitID is at most 985, which is 43 rows (limitID 345 to 975, Z 275 to 905).
            ' The next row then sets HasMorePages.
            Dim limitID As Integer = 345
            ' printLine is a form field, so the next PrintPage call resumes at the first row not
            ' yet printed instead of restarting.
            While printLine < Me.dgvDatos.Rows.Count

                If limitID + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True

                    Exit While

                End If

                Dim Codigo As String = CStr(Me.dgvDatos.Rows(printLine).Cells(0).Value.ToString)
                Dim Detalle As String = CStr(Me.dgvDatos.Rows(printLine).Cells(1).Value.ToString)
                ' Numeric cells are turned to text and parsed back with CDbl. An empty or
                ' non-numeric value throws and ends in the Catch below. HasMorePages is still
                ' False at that point, so the job stops after this page.
                Dim Costo As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(2).Value.ToString)
                Dim Existencia As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(3).Value.ToString)
                Dim Minimo As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(4).Value.ToString)
                Dim Maximo As Double = CDbl(Me.dgvDatos.Rows(printLine).Cells(5).Value.ToString)

                e.Graphics.DrawString(Codigo, printFont, System.Drawing.Brushes.Black, 0, Z)
                e.Graphics.DrawString(Detalle, printFont, System.Drawing.Brushes.Black, 100, Z)

                ' strpost has Far alignment, so each number ends at the given x. This lines up the
                ' decimals of all rows under their column.
                e.Graphics.DrawString(Costo.ToString("0.00"), printFont, System.Drawing.Brushes.Black, 580, Z, strpost)
                e.Graphics.DrawString(Existencia.ToString("0.00"), printFont, System.Drawing.Brushes.Black, 650, Z, strpost)
                e.Graphics.DrawString(Minimo.ToString("0.00"), printFont, System.Drawing.Brushes.Black, 715, Z, strpost)
                e.Graphics.DrawString(Maximo.ToString("0.00"), printFont, System.Drawing.Brushes.Black, 800, Z, strpost)

                Z = Z + 15
                limitID = limitID + 15
                printLine += 1
                Contador += 1

            End While

            ' Contador reaches the row count only after the last row has been drawn. The closing
            ' rule therefore appears once, just under the final row, on the last page.
            If Contador >= Me.dgvDatos.Rows.Count Then

                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", printFont, System.Drawing.Brushes.Black, Y, Z)

                Z = Z + 15

            End If

            printFont.Dispose()
            strpost.Dispose()
            strformat.Dispose()
            StrFormatIzq.Dispose()

        Catch ex As Exception

            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' The document raises BeginPrint at the start of every print run. A preview render and a later
    ''' print from the preview window each begin again at row 0.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub

    ''' <summary>
    ''' Resets the counters, attaches PrintReporte to the preview dialog and shows it maximized and
    ''' modal. Rendering happens inside ShowDialog through the PrintPage handler.
    ''' </summary>
    Public Sub PrintPreview()
        'Set the contador to zero ' MUY IMPORTANTE
        Contador = 0
        printLine = 0

        PrintPreviewDialog1.Document = PrintReporte
        'Set the size of the form
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        'display the PrintPreviewDialog
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click

        PrintPreview()

    End Sub
End Class
