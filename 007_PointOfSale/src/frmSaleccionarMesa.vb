' Shows the restaurant's tables grouped by zone and, when one is clicked, copies that table's data
' into frmRestaurante and then closes. At load, LlenarMapa reads every zone and then each zone's
' tables, and builds one panel per zone with a coloured image button per table. A click runs a
' two-step lookup: first the table joined to an open temp row, then the plain table row. On
' success it stores the Id in the idmesa field, which CargarComanda then reads to fill the waiter
' label. LlenaBotonMesas builds a flat button list with the same colour rules and sends clicks to
' btn_done_clicked, which follows the same path.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class frmSaleccionarMesa

    ''' <summary>
    ''' idmesa is set by the click handlers before CargarComanda runs, because CargarComanda reads
    ''' it as its query parameter. estado holds the temp status value that CargarComanda filters on.
    ''' </summary>
    Dim idmesa, estado As Integer
    ''' <summary>
    ''' Win32 user32 imports that the Load handler uses to change the window's system menu; handles
    ''' are declared as Integer here.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmSaleccionarMesa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim dl2 As Integer
        ' Passing False for bRevert returns the window's own copy of the system menu, which can
        ' then be changed.
        hMenu = GetSystemMenu(Me.Handle, False)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of the item removed from this window's
        ' system menu (Close), not a position.
        dl2 = RemoveMenu(hMenu, &HF060, 0)

        'Llenamos las mesas
        LlenarMapa()
    End Sub

    ''' <summary>
    ''' Rebuilds the panel as one 90x90 button per row of mesas, with no grouping by zone. Each
    ''' button's Tag carries the row Id that btn_done_clicked reads back.
    ''' </summary>
    Public Sub LlenaBotonMesas()
        Try
            Dim NombreImagen, CarpetaImagenes, RutaImagen As String
            CarpetaImagenes = (Variables.FolderSalida + "Imagen" + "\")

            If FlowLayoutPanelZonas.Controls.Count > 0 Then
                For Each Control As Control In FlowLayoutPanelZonas.Controls
                    FlowLayoutPanelZonas.Controls.Remove(Control)
                Next
            End If

            ' Empties the panel so repeated calls do not stack a second set of buttons after the
            ' first.
            FlowLayoutPanelZonas.Controls.Clear()

            ConexionDB.Conectar()
            ' With no WHERE clause, every table in mesas becomes a button, whatever its zone or
            ' state.
            Dim MySqlDA As New MySqlDataAdapter("select * from mesas", ConexionDB.Conexion)
            Dim dts As New DataSet

            MySqlDA.Fill(dts)

            If dts.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dts.Tables(0).Rows
                    Dim btn As New Button
                    Dim font As New Font("Verdana", 12, FontStyle.Bold)

                    ' Text shows the table name. Tag keeps the raw Id, which the click handler
                    ' converts to Integer.
                    btn.Text = row("Nombre")
                    btn.Tag = row("Id")
                    btn.Width = 90
                    btn.Height = 90
                    btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
                    btn.Font = font
                    btn.ForeColor = Color.Black
                    btn.TextAlign = System.Drawing.ContentAlignment.TopLeft
                    ' Estado 0, 1 and 2 give green, red and yellow. Any other value leaves the
                    ' button's default BackColor, whereas ObtenerColorPorEstado returns gray.
                    If row("Estado") = 0 Then
                        btn.BackColor = Color.Green
                    ElseIf row("Estado") = 1 Then
                        btn.BackColor = Color.Red
                    ElseIf row("Estado") = 2 Then
                        btn.BackColor = Color.Yellow
                    End If


                    'Verificar y cargar la imagen personalizada
                    NombreImagen = "\mesa.JPG"
                    ' NombreImagen never changes, so every button gets the same mesa.JPG picture
                    ' from the Imagen folder under Variables.FolderSalida.
                    RutaImagen = (CarpetaImagenes + NombreImagen)

                    If System.IO.File.Exists(RutaImagen) Then
                        Try
                            ' A file that exists but cannot be decoded is written to the console
                            ' only, so the button stays without an image and the loop goes on.
                            btn.BackgroundImage = System.Drawing.Bitmap.FromFile(RutaImagen)
                        Catch ex As Exception
                            Console.WriteLine("Error al cargar la imagen: " & ex.Message)
                        End Try
                    End If

                    FlowLayoutPanelZonas.Controls.Add(btn)
                    ' The handler is attached per button, so it receives the clicked button as
                    ' sender.
                    AddHandler btn.Click, AddressOf btn_done_clicked
                Next
            End If

        Catch ex As MySqlException
            MessageBox.Show("Error en la conexión con la base de datos: " & ex.Message)
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error: " & ex.Message)
        Finally
            ' Runs on success and on both catch paths, so the connection opened at the start is
            ' always released.
            ConexionDB.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked table into frmRestaurante. The join query is tried first so the waiter
    ''' from temp is included; if it finds nothing, the plain mesas query loads the table without a
    ''' waiter. Only a successful load goes on to CargarComanda and closes this form.
    ''' </summary>
    Private Sub btn_done_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag holds the row Id set in LlenaBotonMesas and is converted to Integer here.
        Dim IdMesaSel As Integer = DirectCast(sender, Button).Tag
        Dim sql As String = "" ' Definir en un ámbito superior
        Dim isValid As Boolean = False

        Try
            ConexionDB.Conectar()

            ' The inner join keeps only tables that have a temp row and Estado=True. In MySQL TRUE
            ' equals 1, the code ObtenerColorPorEstado marks as occupied.
            sql = "SELECT mesas.Id, mesas.IdZona, mesas.Estado, mesas.ImpServicio, temp.IdMesero
                 FROM mesas 
                 INNER JOIN temp ON mesas.Id = temp.IdMesa
                 WHERE mesas.Id=@Id AND mesas.Estado=True"

            Using adapter As New MySqlDataAdapter(sql, ConexionDB.Conexion)
                adapter.SelectCommand.Parameters.AddWithValue("@Id", IdMesaSel)

                Dim dts As New DataSet
                adapter.Fill(dts)

                ' If a table has several temp rows, only the first returned row is used.
                If dts.Tables(0).Rows.Count > 0 Then
                    Dim row As DataRow = dts.Tables(0).Rows(0)
                    idmesa = row("Id")

                    frmRestaurante.lblCodigoMesa.Text = row("Id").ToString()
                    frmRestaurante.lblCodigoZona.Text = row("IdZona").ToString()
                    frmRestaurante.lblCodigoMesero.Text = row("IdMesero").ToString()
                    frmRestaurante.txtImpServ.Text = row("ImpServicio").ToString()

                    ' The blink is stopped before it is restarted in orange, so frmRestaurante
                    ' ends with a single orange blink whatever its state was before.
                    frmRestaurante.DetenerParpadeo()
                    frmRestaurante.IniciarParpadeo(Color.Orange)

                    frmRestaurante.lblParpadeo.Text = "2"

                    isValid = True
                End If
            End Using

            ' Si no encontró ningún resultado, realizar la otra consulta
            If Not isValid Then
                sql = "SELECT * FROM mesas WHERE Id = @Id"
                Using adapter As New MySqlDataAdapter(sql, ConexionDB.Conexion)
                    adapter.SelectCommand.Parameters.AddWithValue("@Id", IdMesaSel)

                    Dim dts As New DataSet
                    adapter.Fill(dts)

                    If dts.Tables(0).Rows.Count > 0 Then
                        Dim row As DataRow = dts.Tables(0).Rows(0)
                        idmesa = row("Id")

                        frmRestaurante.lblCodigoMesa.Text = row("Id").ToString()
                        frmRestaurante.lblCodigoZona.Text = row("IdZona").ToString()
                        frmRestaurante.txtImpServ.Text = row("ImpServicio").ToString()

                        frmRestaurante.DetenerParpadeo()
                        frmRestaurante.IniciarParpadeo(Color.Orange)

                        frmRestaurante.lblParpadeo.Text = "2"

                        isValid = True
                    End If
                End Using
            End If

        Catch ex As Exception
            ' An error before isValid is set leaves it False, so the form stays open for another
            ' choice.
            MessageBox.Show("Error: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try

        ' CargarComanda runs after the Finally has closed the connection, because it opens its
        ' own.
        If isValid = True Then
            CargarComanda()
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Looks up the temp row for idmesa with Estado 1 and, if one exists, writes the first row's
    ''' IdMesero into frmRestaurante. For example, idmesa 4 with a temp row (IdMesa 4, Estado 1,
    ''' IdMesero 7) shows 7.
    ''' </summary>
    Private Sub CargarComanda()
        ' The status filter is fixed at 1 for every call.
        estado = 1
        Dim query As String = "SELECT temp.Id, temp.IdMesa, temp.IdZona, temp.IdMesero, temp.Estado, temp.Total FROM temp WHERE temp.IdMesa = @IdMesa AND temp.Estado = @Estado"

        Try
            ConexionDB.Conectar()

            Using cmd As New MySqlCommand(query, ConexionDB.Conexion)
                cmd.Parameters.AddWithValue("@IdMesa", idmesa)
                cmd.Parameters.AddWithValue("@Estado", estado)

                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        frmRestaurante.lblCodigoMesero.Text = reader("IdMesero").ToString
                    End If
                End Using
            End Using

            ConexionDB.Desconectar()
        Catch ex As Exception
            ' Errors are swallowed after closing the connection, so a failed lookup leaves the
            ' waiter label as the click handler set it.
            ConexionDB.Desconectar()
        End Try
    End Sub


    ''' <summary>
    ''' First reads all zones into a dictionary and closes the connection. Then, for each zone, it
    ''' reopens the connection to read that zone's tables and builds a zone panel with a name label
    ''' and one sub-panel per table.
    ''' </summary>
    Private Sub LlenarMapa()
        Dim CarpetaImagenes As String = (Variables.FolderSalida + "Imagen" + "\")
        ' Keyed by zone id. A duplicate id from the query makes Add throw, which the catch below
        ' turns into a message, and no zones are drawn.
        Dim diccionarioZonas As New Dictionary(Of Integer, String)

        ' Limpiar el FlowLayoutPanel
        FlowLayoutPanelZonas.Controls.Clear()

        ' Configurar el FlowLayoutPanel para que tenga scroll y se ajuste automáticamente
        FlowLayoutPanelZonas.AutoScroll = True
        FlowLayoutPanelZonas.FlowDirection = FlowDirection.LeftToRight
        FlowLayoutPanelZonas.WrapContents = True

        ' Conectar a la base de datos MySQL y obtener las zonas disponibles
        Try
            ConexionDB.Conectar()

            Dim cmdzones As New MySqlCommand("SELECT id, nombre FROM zonas", ConexionDB.Conexion)
            Using readerz As MySqlDataReader = cmdzones.ExecuteReader()
                While readerz.Read()
                    Dim idzona As Integer = readerz.GetInt32(0)
                    Dim nombre As String = readerz.GetString(1)
                    diccionarioZonas.Add(idzona, nombre)
                End While
            End Using

            ' The connection is closed here because each zone below opens its own connection for
            ' its table query.
            ConexionDB.Desconectar()
        Catch ex As Exception
            ConexionDB.Desconectar()
            MessageBox.Show("Error al conectar con la base de datos: " & ex.Message)
            ' Returning here leaves the main panel empty, since it was cleared above.
            Return
        End Try

        ' Recorrer las zonas y mostrar sus mesas en el FlowLayoutPanel
        For Each kvp As KeyValuePair(Of Integer, String) In diccionarioZonas
            ' AutoSize lets each zone panel grow to fit its tables, stacked top-down under the
            ' zone label.
            Dim panelZona As New FlowLayoutPanel() With {
            .FlowDirection = FlowDirection.TopDown,
            .AutoSize = True,
            .Padding = New Padding(10),
            .BackColor = Color.LightGray,
            .Margin = New Padding(10)
        }

            ' Crear un Label para mostrar el nombre de la zona
            Dim labelZona As New Label() With {
                .Text = kvp.Value,
                .Font = New Font("Segoe UI", 14, FontStyle.Bold),
                .Width = 200,
                .TextAlign = ContentAlignment.MiddleCenter,
                .ForeColor = Color.DarkSlateGray
            }
            panelZona.Controls.Add(labelZona)

            ' Obtener las mesas asociadas a la zona actual
            Dim mesas As New List(Of Mesa)

            Try
                ConexionDB.Conectar()
                Dim cmd As New MySqlCommand("SELECT Id, Nombre, Estado FROM mesas WHERE IdZona = @IdZona", ConexionDB.Conexion)
                cmd.Parameters.AddWithValue("@IdZona", kvp.Key)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        ' All three columns are kept as strings in Mesa. Estado is converted to
                        ' Integer at the ObtenerColorPorEstado call, and Numero is converted when
                        ' read back from Tag.
                        Dim id As String = reader.GetString(0)
                        Dim nombre As String = reader.GetString(1)
                        Dim estado As String = reader.GetString(2)
                        mesas.Add(New Mesa(id, nombre, estado))
                    End While
                End Using

                ConexionDB.Desconectar()
            Catch ex As Exception
                ConexionDB.Desconectar()
                MessageBox.Show("Error al obtener las mesas de la base de datos: " & ex.Message)
                ' Exits the whole method: zones already added stay visible, and the current zone
                ' and all later zones are not shown.
                Return
            End Try

            ' Recorrer las mesas y mostrar cada una en un Panel personalizado
            For Each mesa As Mesa In mesas
                Dim mesaPanel As New Panel() With {
                .Width = 120,
                .Height = 150,
                .Margin = New Padding(5)
            }

                ' Determinar el color del Panel basado en el estado de la mesa
                Dim estadoColor As Color = ObtenerColorPorEstado(mesa.Estado)

                ' Crear un Label para mostrar el nombre de la mesa
                Dim labelMesa As New Label() With {
                .Text = mesa.Nombre,
                .Width = 120,
                .Height = 25,
                .TextAlign = ContentAlignment.MiddleCenter,
                .Font = New Font("Segoe UI", 10, FontStyle.Bold),
                .BackColor = estadoColor,
                .ForeColor = Color.Black
            }

                ' Crear un Button para la imagen y la interacción
                Dim btnMesa As New Button() With {
                .Width = 120,
                .Height = 120,
                .Margin = New Padding(5),
                .Tag = mesa.Numero,
                .Font = New Font("Segoe UI", 12, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleCenter,
                .FlatStyle = FlatStyle.Flat,
                .ForeColor = Color.Black,
                .BackColor = estadoColor,
                .Cursor = Cursors.Hand
            }

                ' Eliminar el borde del botón para hacerlo sin bordes
                btnMesa.FlatAppearance.BorderSize = 0

                ' Limits the button's drawing and hit area to its own 120x120 rectangle.
                btnMesa.Region = New Region(New Rectangle(0, 0, btnMesa.Width, btnMesa.Height))

                ' Cargar la imagen si existe
                Dim NombreImagen As String = (CarpetaImagenes + "\mesa.JPG")

                Try
                    If System.IO.File.Exists(NombreImagen) Then
                        btnMesa.BackgroundImage = System.Drawing.Bitmap.FromFile(NombreImagen)
                        btnMesa.BackgroundImageLayout = ImageLayout.Zoom
                    End If
                Catch ex As Exception
                    ' Unlike LlenaBotonMesas, an unreadable image here raises one message box per
                    ' table.
                    MessageBox.Show("Error al cargar la imagen de la mesa: " & ex.Message)
                End Try

                ' Asociar el evento de clic a los controles de la mesa
                AddHandler btnMesa.Click, AddressOf Mesa_Click

                ' Agregar el Label y el Button al Panel de la mesa
                mesaPanel.Controls.Add(labelMesa)
                mesaPanel.Controls.Add(btnMesa)

                ' Agregar el Panel de la mesa al Panel de la zona
                panelZona.Controls.Add(mesaPanel)
            Next

            ' Agregar el Panel de la zona al FlowLayoutPanel principal
            FlowLayoutPanelZonas.Controls.Add(panelZona)
        Next
    End Sub

    ' Función auxiliar para obtener el color según el estado de la mesa
    Private Function ObtenerColorPorEstado(ByVal estado As Integer) As Color
        ' Same colours as LlenaBotonMesas, but any other value, for example 3, falls through to
        ' gray instead of keeping the control's default colour.
        Select Case estado
            Case 0 ' libre
                Return Color.Green
            Case 1 ' ocupada
                Return Color.Red
            Case 2 'reservada
                Return Color.Yellow
            Case Else
                Return Color.Gray ' Color por defecto para cualquier otro estado
        End Select
    End Function

    ' Evento que se activa al hacer clic en una mesa
    Private Sub Mesa_Click(sender As Object, e As EventArgs)
        ' Same two-step lookup, labels, blink and close as btn_done_clicked, but it serves the
        ' buttons built by LlenarMapa, whose Tag holds Mesa.Numero. frmRestaurante is reached
        ' through its default form instance, so the changes land on that shared form.
        Dim IdMesaSel As Integer = DirectCast(sender, Button).Tag
        Dim sql As String = "" ' Definir en un ámbito superior
        Dim isValid As Boolean = False

        Try
            ConexionDB.Conectar()

            sql = "SELECT mesas.Id, mesas.IdZona, mesas.Estado, mesas.ImpServicio, temp.IdMesero
                 FROM mesas 
                 INNER JOIN temp ON mesas.Id = temp.IdMesa
                 WHERE mesas.Id=@Id AND mesas.Estado=True"

            Using adapter As New MySqlDataAdapter(sql, ConexionDB.Conexion)
                adapter.SelectCommand.Parameters.AddWithValue("@Id", IdMesaSel)

                Dim dts As New DataSet
                adapter.Fill(dts)

                If dts.Tables(0).Rows.Count > 0 Then
                    Dim row As DataRow = dts.Tables(0).Rows(0)
                    ' idmesa must be set before CargarComanda runs, since that query uses it.
                    idmesa = row("Id")

                    frmRestaurante.lblCodigoMesa.Text = row("Id").ToString()
                    frmRestaurante.lblCodigoZona.Text = row("IdZona").ToString()
                    frmRestaurante.lblCodigoMesero.Text = row("IdMesero").ToString()
                    frmRestaurante.txtImpServ.Text = row("ImpServicio").ToString()

                    frmRestaurante.DetenerParpadeo()
                    frmRestaurante.IniciarParpadeo(Color.Orange)

                    frmRestaurante.lblParpadeo.Text = "2"

                    isValid = True
                End If
            End Using

            ' Si no encontró ningún resultado, realizar la otra consulta
            If Not isValid Then
                ' This fallback loads the table even when it has no open temp row or its Estado is
                ' not true.
                sql = "SELECT * FROM mesas WHERE Id = @Id"
                Using adapter As New MySqlDataAdapter(sql, ConexionDB.Conexion)
                    adapter.SelectCommand.Parameters.AddWithValue("@Id", IdMesaSel)

                    Dim dts As New DataSet
                    adapter.Fill(dts)

                    If dts.Tables(0).Rows.Count > 0 Then
                        Dim row As DataRow = dts.Tables(0).Rows(0)
                        idmesa = row("Id")

                        frmRestaurante.lblCodigoMesa.Text = row("Id").ToString()
                        frmRestaurante.lblCodigoZona.Text = row("IdZona").ToString()
                        frmRestaurante.txtImpServ.Text = row("ImpServicio").ToString()

                        frmRestaurante.DetenerParpadeo()
                        frmRestaurante.IniciarParpadeo(Color.Orange)

                        frmRestaurante.lblParpadeo.Text = "2"

                        isValid = True
                    End If
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            ConexionDB.Desconectar()
        End Try

        ' A failed or empty lookup keeps this form open. Success fills the waiter label and closes
        ' it.
        If isValid = True Then
            CargarComanda()
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' With the system-menu Close item removed at load, this button closes the form without
    ''' choosing a table and leaves frmRestaurante unchanged.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Holds one row read in LlenarMapa. The Id, name and state are all kept as strings exactly as
    ''' read.
    ''' </summary>
    Public Class Mesa
        Public Property Numero As String
        Public Property Nombre As String
        Public Property Estado As String

        Public Sub New(numero As String, nombre As String, estado As String)
            Me.Numero = numero
            Me.Nombre = nombre
            Me.Estado = estado
        End Sub
    End Class
End Class
