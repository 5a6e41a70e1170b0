' Shows a report of tickets (Tiquete) or invoices (Factura) for one cash register (Terminales)
' over a date range, and prints it. Loading fills the register combo; Filtrar runs CargarDatos,
' which binds the query result to the grid through the shared DataView and then totals column 5
' into txtTotalCosto. Printing reads straight from the grid and the total box, so the report shows
' whatever the last filter produced. printLine and Contador carry the print position across pages
' and must be reset to zero before each print run, which PrintPreview and BeginPrint both do.
Imports MySql.Data.MySqlClient
Public Class frmReporteVentasXcaja
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Holds the last query result, which is the grid's data source, so the grid keeps it between
    ''' filters.
    ''' </summary>
    Dim dv As New DataView
    'variables para impresión
    Dim Contador As Integer = 0
    ''' <summary>
    ''' Index of the next grid row to print. It is kept between PrintPage calls so that each new
    ''' page resumes where the previous one stopped.
    ''' </summary>
    Dim printLine As Integer = 0
    Private Sub frmReporteVentasXcaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hmenu As Integer
        Dim m_remove As Integer
        ' With bRevert set to 0, GetSystemMenu returns the window menu handle that RemoveMenu can
        ' then change. Removing Close leaves btnSalir as the way out of the form.
        hmenu = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        m_remove = RemoveMenu(hmenu, &HF060, 0)

        CargarCaja()
    End Sub

    Private Sub CargarCaja()
        Conectar()
        cargarCombo("Terminales", "Id,Nombre", "order by Id", cmbCaja)
        ' Starts on the first register, so a filter can run without picking one. An empty list
        ' makes this assignment throw.
        cmbCaja.SelectedIndex = 0
        Desconectar()
    End Sub

    Public Sub CargarDatos()
        Dim Qry As String
        ' Both ends go to BETWEEN, which includes them. Picking the same day twice gives a window
        ' from 00:00:00 to 23:59:59 on that day.
        Dim Inicio As String = datInicio.Value.ToString("yyyy-MM-dd 00:00:00")
        Dim Fin As String = datFinal.Value.ToString("yyyy-MM-dd 23:59:59")

        Try
            Conectar()

            ' Only the source table differs between the two branches. Both queries return the same
            ' six columns in the same order, which FormatoGrilla and the print loop index by
            ' position.
            If RadioButton1.Checked = True Then 'Tiquete
                Qry = "SELECT Tiquete.Id, Clientes.NombreComercial, Tiquete.Fecha, Tiquete.MedioPago, Tiquete.Condicion, Tiquete.Total
                                            FROM Clientes INNER JOIN Tiquete ON Clientes.Id = Tiquete.IdCliente
                                            WHERE Tiquete.Fecha Between @Inicio And @Fin AND Tiquete.IdCaja=@IdCaja"
            Else
                RadioButton2.Checked = True
                Qry = "SELECT Factura.Id, Clientes.NombreComercial, Factura.Fecha, Factura.MedioPago, Factura.Condicion, Factura.Total
                                            FROM Clientes INNER JOIN Factura ON Clientes.Id = Factura.IdCliente
                                            WHERE Factura.Fecha Between @Inicio And @Fin AND Factura.IdCaja=@IdCaja"
            End If

            Dim da As New MySqlDataAdapter(Qry, Conexion)
            da.SelectCommand.Parameters.AddWithValue("@Inicio", Inicio)
            da.SelectCommand.Parameters.AddWithValue("@Fin", Fin)
            ' SelectedValue is the register Id, since the combo was loaded with "Id,Nombre".
            da.SelectCommand.Parameters.AddWithValue("@IdCaja", cmbCaja.SelectedValue)
            Dim ds As New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            Desconectar()

            ' Runs only after a successful fill, because column indexes 0–5 and the name "Fecha"
            ' exist only once the query's columns are bound.
            FormatoGrilla()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Desconectar()
        ' Runs even when the query failed, so the total then reflects whatever the grid still
        ' holds.
        SumarTotales()
    End Sub

    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Cliente"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "M.Pago"
            .Columns(4).HeaderText = "Condicion"
            .Columns(5).HeaderText = "Total"

            ' Looked up by name, so this relies on the SELECT keeping the column alias Fecha.
            .Columns("Fecha").DefaultCellStyle.Format() = "dd/MM/yyyy"
            .Columns(5).DefaultCellStyle.Format() = "0.00"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).Width = 110
            .Columns(1).Width = 390
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

        End With
    End Sub

    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click
        CargarDatos()
    End Sub
    Private Sub SumarTotales()
        Dim Total As Double
        For Each Fila As DataGridViewRow In dgvDatos.Rows
            Total += Convert.ToDouble(Fila.Cells(5).Value)
        Next
        txtTotalCosto.Text = Total.ToString("###,##0.00")
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each call draws one page: the company header and column titles at fixed positions, then grid
    ''' rows from printLine onward, 15 units apart.
    ''' </summary>
    Private Sub PrintReporte_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintReporte.PrintPage

        Try
            Dim Srf As New StringFormat
            ' Far alignment anchors text by its right edge, so numbers drawn at x=800 line up on
            ' the right.
            Srf.Alignment = StringAlignment.Far

            Dim sfr As New StringFormat
            sfr.Alignment = StringAlignment.Center

            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Near

            'Tamanño y tipo de Letra
            Dim BaseFont = New Font("Arial", 15, FontStyle.Bold)

            BaseFont.Dispose()
            BaseFont = New Font("Arial", 14, FontStyle.Bold)
            'Datos de la empresa
            e.Graphics.DrawString(Empresa.NombreComercial, BaseFont, Brushes.Black, 0, 85)
            BaseFont.Dispose()
            BaseFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Empresa.Representante, BaseFont, Brushes.Black, 0, 105)
            e.Graphics.DrawString(Empresa.Cedula, BaseFont, Brushes.Black, 0, 120)
            e.Graphics.DrawString(Empresa.Telefono, BaseFont, Brushes.Black, 0, 135)
            e.Graphics.DrawString(Empresa.Direccion1, BaseFont, Brushes.Black, 0, 150)
            e.Graphics.DrawString(Empresa.Direccion2, BaseFont, Brushes.Black, 0, 165)
            e.Graphics.DrawString(Empresa.CorreoElectronico, BaseFont, Brushes.Black, 0, 180)

            BaseFont.Dispose()
            BaseFont = New Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString("==========================================================================================================================", BaseFont, Brushes.Black, 0, 200)
            'Encabezado Descripcion del Producto,Cant,Precio,Importe
            e.Graphics.DrawString("REPORTE : ", BaseFont, Brushes.Black, 0, 215)

            Dim txtFecha As String = Format(Now.Date, "dd/MM/yyyy")
            e.Graphics.DrawString("FECHA :", BaseFont, Brushes.Black, 650, 215)
            e.Graphics.DrawString(Mid(txtFecha, 1, 10), BaseFont, Brushes.Black, 735, 215)

            e.Graphics.DrawString("==========================================================================================================================", BaseFont, Brushes.Black, 0, 230)
            e.Graphics.DrawString("ID", BaseFont, Brushes.Black, 0, 245)
            e.Graphics.DrawString("CLIENTE", BaseFont, Brushes.Black, 100, 245)
            e.Graphics.DrawString("FECHA.", BaseFont, Brushes.Black, 450, 245)
            e.Graphics.DrawString("M.PAGO", BaseFont, Brushes.Black, 550, 245)
            e.Graphics.DrawString("CONDICION", BaseFont, Brushes.Black, 625, 245)
            e.Graphics.DrawString("TOTAL", BaseFont, Brushes.Black, 750, 245)
            e.Graphics.DrawString("=========================================================================================================================", BaseFont, Brushes.Black, 10, 260)


            Y = 50
            Z = 275
            p = 100
            X = 300
            ' sumY is the page-fit test, separate from the drawing position Z.
            Dim sumY As Integer = 345

            While printLine < dgvDatos.Rows.Count
                ' Example: if MarginBounds.Bottom is 1000, rows print while sumY is 985 or less.
                ' That is sumY = 345 + 15k for k = 0 to 42, so 43 rows fit. The 44th row sets
                ' HasMorePages and stays at printLine for the next page.
                If sumY + 15 > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit While
                End If

                Dim Id As String = dgvDatos.Rows(printLine).Cells(0).Value.ToString
                Dim Proveedor As String = dgvDatos.Rows(printLine).Cells(1).Value.ToString
                Dim Fecha As Date = dgvDatos.Rows(printLine).Cells(2).Value.ToString
                Dim MedioPago As String = dgvDatos.Rows(printLine).Cells(3).Value.ToString
                Dim Condicion As String = dgvDatos.Rows(printLine).Cells(4).Value.ToString
                ' The cell's text is converted back to a number here. A blank cell would fail, and
                ' that failure lands in the Catch below.
                Dim Total As Double = dgvDatos.Rows(printLine).Cells(5).Value.ToString

                e.Graphics.DrawString(Id, BaseFont, Brushes.Black, 0, Z)
                e.Graphics.DrawString(Proveedor, BaseFont, Brushes.Black, 100, Z)
                e.Graphics.DrawString(Format(Fecha, "dd/MM/yyyy"), BaseFont, Brushes.Black, 450, Z)
                e.Graphics.DrawString(MedioPago, BaseFont, Brushes.Black, 550, Z)
                e.Graphics.DrawString(Condicion, BaseFont, Brushes.Black, 625, Z)
                e.Graphics.DrawString(Total, BaseFont, Brushes.Black, 800, Z, Srf)

                Z += 15
                sumY += 15
                printLine += 1
                Contador += 1
            End While

            ' True only after the last row has been drawn, including when the grid is empty, so
            ' the totals appear once, on the final page.
            If Contador >= dgvDatos.Rows.Count Then
                Y = 10
                e.Graphics.DrawString("=========================================================================================================================", BaseFont, Brushes.Black, Y, Z)
                Z += 15
                e.Graphics.DrawString("TOTAL", BaseFont, Brushes.Black, 600, Z)
                ' Prints the already formatted text from txtTotalCosto rather than recalculating,
                ' so it matches the on-screen total.
                e.Graphics.DrawString(Format(txtTotalCosto.Text, ""), BaseFont, Brushes.Black, 800, Z, Srf)
                Z += 15
                e.Graphics.DrawString("==========================================================================================================================", BaseFont, Brushes.Black, 10, Z)
                Y = 0
                Z += 15

            End If

            BaseFont.Dispose()
            Srf.Dispose()
            sfr.Dispose()
            sf.Dispose()

        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message, "Administrador", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the print position before showing the preview, since the previous run left printLine
    ''' at the end of the grid.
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

    ''' <summary>
    ''' Raised at the start of every print run, including when printing from inside the preview
    ''' dialog. Without this reset a second run would begin past the last row and print only the
    ''' totals block.
    ''' </summary>
    Private Sub PrintReporte_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintReporte.BeginPrint
        Contador = 0
        printLine = 0
    End Sub

End Class
