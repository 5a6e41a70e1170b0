' Stand-in for Microsoft Excel as reached through Microsoft.Office.Interop.Excel (early bound) and
' CreateObject("Excel.Application") (late bound). Excel is a host program and is not rebuilt here:
' this plain stand-in holds the cells the export screens write and, when the application is made
' Visible, saves each sheet as a CSV file beside the program (LibroN.csv) so the export can be seen.
' Only the members the screens call: Application.Workbooks.Add, .Application, .Visible, .UserControl,
' .DisplayAlerts, .Quit;
' Workbook.Worksheets(1) / .Worksheets.Item(1); Worksheet.Cells(r, c), .Rows(1) /
' .Rows.Item(1), .Columns; Range default Item, .NumberFormat, .Font.Bold, .HorizontalAlignment, .AutoFit().
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _Workbooks As New Workbooks
        Private _Visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _Workbooks
            End Get
        End Property

        ''' <summary>The application itself, as Excel gives it from any of its objects.</summary>
        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Making Excel visible shows the workbooks: here each sheet is saved as a CSV file.</summary>
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                If value Then
                    For Each libro In _Workbooks.Libros
                        libro.GuardarCsv()
                    Next
                End If
            End Set
        End Property

        ''' <summary>Whether the user keeps Excel open after the program lets it go; only held.</summary>
        Public Property UserControl As Boolean

        ''' <summary>Whether Excel asks before closing unsaved workbooks; only held.</summary>
        Public Property DisplayAlerts As Boolean

        ''' <summary>Closes Excel: its workbooks are dropped unsaved.</summary>
        Public Sub Quit()
            _Workbooks.Libros.Clear()
        End Sub
    End Class

    Public Class Workbooks
        ' Workbooks are named Libro1, Libro2... taking the first number whose CSV file is not there yet.
        Private Shared Ultimo As Integer
        Friend ReadOnly Libros As New List(Of Workbook)

        ''' <summary>A new workbook with one empty sheet, Hoja1.</summary>
        Public Function Add() As Workbook
            SyncLock GetType(Workbooks)
                Do
                    Ultimo += 1
                Loop While File.Exists(Workbook.RutaCsv("Libro" & Ultimo))
                Dim libro As New Workbook("Libro" & Ultimo)
                Libros.Add(libro)
                Return libro
            End SyncLock
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _Worksheets As New Sheets
        Public ReadOnly Property Name As String

        Friend Sub New(nombre As String)
            Name = nombre
            _Worksheets.Hojas.Add(New Worksheet("Hoja1"))
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _Worksheets
            End Get
        End Property

        Friend Shared Function RutaCsv(nombre As String) As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, nombre & ".csv")
        End Function

        ''' <summary>Writes each sheet: LibroN.csv for the first, LibroN-Hoja.csv for any other.</summary>
        Friend Sub GuardarCsv()
            For i As Integer = 0 To _Worksheets.Hojas.Count - 1
                Dim hoja = _Worksheets.Hojas(i)
                Dim ruta = RutaCsv(If(i = 0, Name, Name & "-" & hoja.Name))
                File.WriteAllText(ruta, hoja.ComoCsv(), New UTF8Encoding(True))
            Next
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Hojas As New List(Of Worksheet)

        ''' <summary>A sheet by its name or its 1-based position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each hoja In Hojas
                        If String.Equals(hoja.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return hoja
                    Next
                Else
                    Dim posicion As Integer = CInt(Index)
                    If posicion >= 1 AndAlso posicion <= Hojas.Count Then Return Hojas(posicion - 1)
                End If
                ' Excel answers an unknown sheet with DISP_E_BADINDEX.
                Throw New COMException("Índice no válido.", &H8002000B)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Name As String
        ' The cells, rows and columns touched, each kept so its value and format stay with it.
        Friend ReadOnly Celdas As New Dictionary(Of String, Range)
        Private ReadOnly _Cells As Range
        Private ReadOnly _Rows As Range
        Private ReadOnly _Columns As Range

        Friend Sub New(nombre As String)
            Name = nombre
            _Cells = New Range(Me, TipoRango.Celdas, 1, 1)
            _Rows = New Range(Me, TipoRango.Filas, 1, 1)
            _Columns = New Range(Me, TipoRango.Columnas, 1, 1)
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return _Cells
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return _Rows
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return _Columns
            End Get
        End Property

        Friend Function Obtener(tipo As TipoRango, fila As Integer, columna As Integer) As Range
            Dim clave = tipo & ":" & fila & ":" & columna
            Dim rango As Range = Nothing
            If Not Celdas.TryGetValue(clave, rango) Then
                rango = New Range(Me, tipo, fila, columna)
                Celdas.Add(clave, rango)
            End If
            Return rango
        End Function

        ''' <summary>Rows 1 to the last row written, columns 1 to the last column written, in the
        ''' culture's list separator; a cell's value as text, quoted where it holds the separator,
        ''' a quote or a line break.</summary>
        Friend Function ComoCsv() As String
            Dim escritas = Celdas.Values.Where(Function(c) c.Tipo = TipoRango.Celda AndAlso c.Value IsNot Nothing).ToList()
            Dim ultimaFila = If(escritas.Count = 0, 0, escritas.Max(Function(c) c.Fila))
            Dim ultimaColumna = If(escritas.Count = 0, 0, escritas.Max(Function(c) c.Columna))
            Dim separador = CultureInfo.CurrentCulture.TextInfo.ListSeparator
            Dim texto As New StringBuilder
            For fila = 1 To ultimaFila
                Dim valores As New List(Of String)
                For columna = 1 To ultimaColumna
                    Dim celda As Range = Nothing
                    Dim valor As String = ""
                    If Celdas.TryGetValue(TipoRango.Celda & ":" & fila & ":" & columna, celda) Then
                        valor = Convert.ToString(celda.Value, CultureInfo.CurrentCulture)
                    End If
                    If valor.Contains(separador) OrElse valor.Contains("""") OrElse valor.Contains(vbCr) OrElse valor.Contains(vbLf) Then
                        valor = """" & valor.Replace("""", """""") & """"
                    End If
                    valores.Add(valor)
                Next
                texto.Append(String.Join(separador, valores)).Append(vbCrLf)
            Next
            Return texto.ToString()
        End Function
    End Class

    Friend Enum TipoRango
        Celdas      ' every cell of the sheet (Worksheet.Cells)
        Filas       ' every row (Worksheet.Rows)
        Columnas    ' every column (Worksheet.Columns)
        Celda
        Fila
        Columna
    End Enum

    Public Class Range
        Private ReadOnly Hoja As Worksheet
        Friend ReadOnly Tipo As TipoRango
        Friend ReadOnly Fila As Integer
        Friend ReadOnly Columna As Integer
        Private ReadOnly _Font As New Font

        Friend Sub New(hoja As Worksheet, tipo As TipoRango, fila As Integer, columna As Integer)
            Me.Hoja = hoja
            Me.Tipo = tipo
            Me.Fila = fila
            Me.Columna = columna
        End Sub

        ''' <summary>Cells(r, c) is the cell at row r, column c counted from this range's first cell;
        ''' Rows(n) is the n-th row and Columns(n) the n-th column. Setting it writes the cell's value.</summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If ColumnIndex Is Nothing Then
                    Select Case Tipo
                        Case TipoRango.Filas
                            Return Hoja.Obtener(TipoRango.Fila, Fila + CInt(RowIndex) - 1, 0)
                        Case TipoRango.Columnas
                            Return Hoja.Obtener(TipoRango.Columna, 0, Columna + CInt(RowIndex) - 1)
                    End Select
                    Throw New ArgumentException("Falta el índice de columna.", NameOf(ColumnIndex))
                End If
                Return Hoja.Obtener(TipoRango.Celda, Fila + CInt(RowIndex) - 1, Columna + CInt(ColumnIndex) - 1)
            End Get
            Set(value As Object)
                Dim celda As Range = Item(RowIndex, ColumnIndex)
                celda.Value = value
            End Set
        End Property

        ''' <summary>The value of a single cell.</summary>
        Public Property Value As Object

        ''' <summary>Held for the cell; with "@" Excel keeps the value as text, as the CSV does anyway.</summary>
        Public Property NumberFormat As Object

        Public Property HorizontalAlignment As Object

        Public ReadOnly Property Font As Font
            Get
                Return _Font
            End Get
        End Property

        ''' <summary>A CSV file carries no column widths, so there is nothing to fit.</summary>
        Public Function AutoFit() As Object
            Return True
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class

End Namespace
