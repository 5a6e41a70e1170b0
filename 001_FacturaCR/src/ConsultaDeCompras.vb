' Lists the electronic invoices and debit or credit notes saved as XML in the Email folder, and
' lets the user send the tax authority an acceptance, a partial acceptance or a rejection for the
' chosen one. A double-click copies the row into text boxes. Each answer button then checks the
' respuestas table for the key, inserts a row and builds a 20-character receiver number from the
' inserted id. It then writes a MensajeReceptor XML, signs it, gets a token, posts it and stores
' the returned status. Form-level fields carry state from step to step, so the steps must run in
' that order, and an accepted document's XML is moved from Email to RespEmail and dropped from the
' list.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Math
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Text.UTF8Encoding
Imports System.IO

Public Class ConsultaDeCompras

    ''' <summary>
    ''' Path of the last response XML written by GenerarXmlMensajeReceptor4_3, which is
    ''' Respuesta\&lt;NumeroConsecutivo&gt;.xml under the application folder.
    ''' </summary>
    Dim file_path As String

    Dim ElArchivo As String
    Dim ClaveCompra As String
    Dim NombreDeXml As String
    Dim NombreDeFactura As String
    Dim NombreEmisor As String
    Dim TotalFactura As String
    Dim NombreReceptor As String
    Dim FechaEmicionDoc As String
    Dim NumeroCedulaEmisor As String
    Dim MontoTotalImpuesto As String
    Dim ElArchivoSextencion As String
    Dim NumeroCedulaReceptor As String
    Dim TipoIdentificacionEmisor As String
    Dim TipoIdentificacionReceptor As String
    Dim TipoDoc As String
    Dim FechaDelDocumento As String
    Dim Mensaje As String
    Dim DetalleMensaje As String
    Dim CondicionImpuesto As String
    Dim MontoTotalDeGastoAplicable As String
    Dim MontoTotalImpuestoAcreditar As String
    ''' <summary>
    ''' The 20-character receiver number for a new answer. Procesa uses it as the prefix of every
    ''' output file and as the consecutive it sends. InsertDocumento sets it to "" first, so an
    ''' empty value after that call means the answer must not go on.
    ''' </summary>
    Dim NumeroConsecutivo As String
    ''' <summary>
    ''' Consecutive read back from an existing respuestas row by RevizarDocumentoEnviadoHacienda; it
    ''' is used to reload and resend a stored answer.
    ''' </summary>
    Dim NumeroConsecutivo2 As String
    Dim CodigoMoneda As String
    ''' <summary>
    ''' Set to "procesando" when the send status is "aceptado", and to "" when the status is empty;
    ''' it is saved in the RespuestaHacienda column.
    ''' </summary>
    Dim EstadoCompraRespuesta_DGT As String
    ''' <summary>
    ''' Send status cut from the service message in Procesa. The buttons compare it with "aceptado"
    ''' to decide whether to move the source file.
    ''' </summary>
    Dim EstadoEnvioCompra_DGT As String
    Dim URLRespuesta As String
    Dim FacturaEnviada As String
    ''' <summary>
    ''' True when respuestas already holds a row for the key, and also when the lookup itself
    ''' failed.
    ''' </summary>
    Dim CompraEnviada As Boolean
    ''' <summary>
    ''' Stored status of that row, or "error" when the lookup failed.
    ''' </summary>
    Dim EstadoEnvio As String
    Dim TipoDocumento As String
    Dim RespuestaMsgReceptor As Boolean
    ''' <summary>
    ''' Auto-increment id of the row just inserted in respuestas; it becomes the last 10 digits of
    ''' NumeroConsecutivo.
    ''' </summary>
    Dim Consecutivo As String
    Dim FechaRespuesta As Date
    Dim FolderSalidaRespuesta As String
    ''' <summary>
    ''' Row double-clicked last. Its sub-item 11 is the source file name without extension, used to
    ''' copy and delete the file and to remove the row after acceptance.
    ''' </summary>
    Dim ItemSeleccionado As ListViewItem


    ''' <summary>
    ''' Shows the company's activity code, which goes into every response XML. It also clears
    ''' leftover attachment files from the Email folder and fills the tax condition list.
    ''' </summary>
    Private Sub ConsultaDeCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtActividad.Text = VariablesClases.Emp.CodigoActividad
        BorrarArchivoEmailExtencion()
        CargarComboCondicion()
    End Sub
    ''' <summary>
    ''' Each entry begins with a two-digit code, and the buttons keep only the first two characters;
    ''' for example "03-Bienes Capital" gives "03". Index 0 is selected so a condition is always
    ''' set.
    ''' </summary>
    Sub CargarComboCondicion()
        comCodicion.Items.Clear()
        With comCodicion

            .Items.Add("01-General Credito IVA")
            .Items.Add("02-General Credito Parcial IVA")
            .Items.Add("03-Bienes Capital")
            .Items.Add("04-Gasto Corriente no genera Credito")
            .Items.Add("05-Proporcionalidad")

        End With
        comCodicion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Int(i / 2) * 2 equals i only for even i. For i = 3, Int(1.5) * 2 = 2, which is not 3, so row
    ''' 3 gets LightCyan. This colors only the rows present, so it must run after the list is
    ''' filled.
    ''' </summary>
    Sub ColorearListView()
        Dim iFilaCliente As Integer
        For iFilaCliente = 0 To LvAcuse.Items.Count - 1
            'filas pares  comienzan en cero
            If iFilaCliente = Int(iFilaCliente / 2) * 2 Then
                LvAcuse.Items(iFilaCliente).BackColor = Color.White '(fila par)
            Else
                LvAcuse.Items(iFilaCliente).BackColor = Color.LightCyan '(fila impar)
            End If
        Next iFilaCliente
        LvAcuse.FullRowSelect = True
    End Sub

    ''' <summary>
    ''' Clears the previous document's state, then copies sub-items 1 to 10 of the focused row into
    ''' the text boxes read by the answer buttons and the XML writer. LeerFacturasXML fixes their
    ''' order: key, issuer name, issuer ID, receiver name, receiver ID, issue date, total tax,
    ''' total, issuer ID type, receiver ID type.
    ''' </summary>
    Private Sub LvAcuse_DoubleClick(sender As Object, e As EventArgs) Handles LvAcuse.DoubleClick


        LimpiaDatos()

        NombreDeFactura = LvAcuse.FocusedItem.Text
        ItemSeleccionado = LvAcuse.FocusedItem

        txtClave.Text = LvAcuse.FocusedItem.SubItems(1).Text.Trim()
        txtNombreEmisor.Text = LvAcuse.FocusedItem.SubItems(2).Text.Trim()
        txtCedulaEmisor.Text = LvAcuse.FocusedItem.SubItems(3).Text.Trim()
        txtNombreRector.Text = LvAcuse.FocusedItem.SubItems(4).Text.Trim()
        txtCedulaReceptor.Text = LvAcuse.FocusedItem.SubItems(5).Text.Trim()
        txtFechaEmision.Text = LvAcuse.FocusedItem.SubItems(6).Text.Trim()
        txtTotalImpuesto.Text = LvAcuse.FocusedItem.SubItems(7).Text.Trim()
        txtTotalDocumento.Text = LvAcuse.FocusedItem.SubItems(8).Text.Trim()
        txtTipoIdentEmisor.Text = LvAcuse.FocusedItem.SubItems(9).Text.Trim()
        txtTipoIdentReceptor.Text = LvAcuse.FocusedItem.SubItems(10).Text.Trim()


    End Sub
    ''' <summary>
    ''' Deletes the top-level .txt, .jpg, .rtf, .xls, .html, .png and .jpeg files in Email, keeping
    ''' the .xml files listed by LeerFacturasXML and the .pdf files opened by btnVer. The Email
    ''' folder must exist: GetFiles throws otherwise, and nothing here or in Load catches it.
    ''' </summary>
    Sub BorrarArchivoEmailExtencion()
        Dim NombreArchivo As String

        Dim PathFolderName As String

        '-Buscar todos los archivo TXT para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.txt", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next

        '-Buscar todos los archivo JPG para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.jpg", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next

        '-Buscar todos los archivo RTF para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.rtf", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next

        '-Buscar todos los archivo XLS para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.XLS", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next

        '-Buscar todos los archivo HTML para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.HTML", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next

        '-Buscar todos los archivo PNG para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.png", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next
        '-Buscar todos los archivo JPEG para borrar en el directorio
        For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.jpeg", SearchOption.TopDirectoryOnly)
            Dim myFile As New IO.FileInfo(foundFile)
            NombreArchivo = myFile.Name
            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
        Next


    End Sub
    ''' <summary>
    ''' For each XML in Email, reads its first Clave and then walks every row of respuestas,
    ''' deleting the file when a row with the same key has EstadoEnvio "aceptado". The connection is
    ''' opened and closed once per file. A database error on one file goes to lblMsgError and the
    ''' loop moves on, while an error loading a file ends the whole loop through the outer handler.
    ''' </summary>
    Private Sub EliminarArchivosYaEnviados()
        Dim ClaveCompra As String = ""
        Dim Clave As String = ""
        Dim EstadoEnvio As String = ""
        Dim PathFolderName As String = ""
        Dim NombreArchivo As String = ""

        Try
            For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.xml", SearchOption.TopDirectoryOnly)
                Dim myFile As New IO.FileInfo(foundFile)
                NombreArchivo = myFile.Name
                Dim xmlDoc As New XmlDocument
                xmlDoc.Load(Application.StartupPath & "\Email\" & NombreArchivo.Trim())
                If xmlDoc.GetElementsByTagName("Clave").Count > 0 Then ClaveCompra = xmlDoc.GetElementsByTagName("Clave")(0).InnerText
                ConexionBD.Conectar()
                Dim cmd As MySqlCommand
                Dim dr As MySqlDataReader

                cmd = New MySqlCommand("SELECT respuestas.Clave,respuestas.EstadoEnvio FROM respuestas", ConexionBD.oConexion)
                Try
                    dr = cmd.ExecuteReader()
                    While dr.Read()
                        Clave = dr("Clave").ToString()
                        EstadoEnvio = dr("EstadoEnvio").ToString()
                        If Clave.Trim = ClaveCompra.Trim And EstadoEnvio.Trim = "aceptado" Then
                            PathFolderName = Application.StartupPath & "\Email\" & NombreArchivo.Trim()
                            If File.Exists(PathFolderName) Then File.Delete(PathFolderName)
                        End If
                    End While
                    ' Desconectar also runs in Finally, so the connection is closed on both the
                    ' normal and the error path.
                    ConexionBD.Desconectar()
                Catch myerror As MySqlException
                    lblMsgError.Text = myerror.Message
                Finally
                    ConexionBD.Desconectar()
                    cmd = Nothing
                    dr = Nothing
                End Try
            Next
        Catch myerror As Exception
            lblMsgError.Text = myerror.Message
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the list from the Email folder and then colors it; coloring must come second
    ''' because it works on the existing rows.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        LeerFacturasXML()
        ColorearListView()
    End Sub

    ''' <summary>
    ''' Writes the MensajeReceptor document to Respuesta\&lt;NumeroConsecutivo&gt;.xml. It must run
    ''' after InsertDocumento has set NumeroConsecutivo and txtNumeroConsecutivo. Mensaje and
    ''' CondicionImpuesto come from the button that started the answer.
    ''' </summary>
    Sub GenerarXmlMensajeReceptor4_3()
        Dim dFechaF As DateTime = Date.Now()
        ' The K specifier appends the local UTC offset, such as "-06:00", so FechaEmisionDoc holds
        ' the response time with its offset. CargarXmlMensajeReceptor later reads this same value
        ' back for Procesa.
        Dim dateStringFnota As String = dFechaF.ToString("yyyy-MM-ddTHH:mm:ssK")

        FechaDelDocumento = dateStringFnota


        file_path = My.Application.Info.DirectoryPath & "\Respuesta\" & NumeroConsecutivo & ".xml"
        ' The writer creates or overwrites the file; Indented only changes the layout.
        Dim objWriter As New System.Xml.XmlTextWriter(file_path, System.Text.Encoding.UTF8)
        objWriter.Formatting = Xml.Formatting.Indented


        Try

            objWriter.WriteStartDocument()

            objWriter.WriteStartElement("MensajeReceptor")
            objWriter.WriteStartAttribute("xmlns:xsd")
            objWriter.WriteValue("http://www.w3.org/2001/XMLSchema")
            objWriter.WriteStartAttribute("xmlns:xsi")
            objWriter.WriteValue("http://www.w3.org/2001/XMLSchema-instance")
            objWriter.WriteEndAttribute()
            objWriter.WriteStartAttribute("xmlns")
            objWriter.WriteValue("https://cdn.comprobanteselectronicos.go.cr/xml-schemas/v4.3/mensajeReceptor")
            objWriter.WriteEndAttribute()
            objWriter.WriteElementString("Clave", txtClave.Text.Trim())
            objWriter.WriteElementString("NumeroCedulaEmisor", txtCedulaEmisor.Text.Trim())
            objWriter.WriteElementString("FechaEmisionDoc", FechaDelDocumento)
            objWriter.WriteElementString("Mensaje", Mensaje)
            ' DetalleMensaje is written only when the box is not empty; the reject button refuses
            ' to continue without it.
            If txtDetalleMensaje.Text.Length > 0 Then
                objWriter.WriteElementString("DetalleMensaje", txtDetalleMensaje.Text.Trim())
            End If
            objWriter.WriteElementString("MontoTotalImpuesto", txtTotalImpuesto.Text.Trim())
            objWriter.WriteElementString("CodigoActividad", txtActividad.Text.Trim())
            objWriter.WriteElementString("CondicionImpuesto", CondicionImpuesto)
            ' Both the applicable expense amount and the invoice total take the document total
            ' from the list.
            objWriter.WriteElementString("MontoTotalDeGastoAplicable", txtTotalDocumento.Text.Trim())
            objWriter.WriteElementString("TotalFactura", txtTotalDocumento.Text.Trim())
            objWriter.WriteElementString("NumeroCedulaReceptor", txtCedulaReceptor.Text.Trim().Trim())
            objWriter.WriteElementString("NumeroConsecutivoReceptor", txtNumeroConsecutivo.Text.Trim())

            objWriter.WriteEndElement()
            objWriter.WriteEndDocument()
            objWriter.Flush()
            objWriter.Close()
        Catch ex As Exception
            RespuestaMsgReceptor = False
            objWriter.Flush()
            objWriter.Close()
            lblMsgError.Text = ex.Message
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the key in respuestas. When a row is found, CompraEnviada becomes True and
    ''' EstadoEnvio and NumeroConsecutivo2 hold that row's values; with no row, all three keep their
    ''' reset values. On a database error the result is CompraEnviada True and EstadoEnvio "error",
    ''' a pair none of the button branches acts on, so nothing is sent.
    ''' </summary>
    Sub RevizarDocumentoEnviadoHacienda()

        Dim clave As String = ""

        EstadoEnvio = ""
        NumeroConsecutivo2 = ""
        CompraEnviada = False
        ConexionBD.Conectar()
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader

        cmd = New MySqlCommand("SELECT respuestas.Clave, respuestas.EstadoEnvio, respuestas.Consecutivo FROM respuestas WHERE respuestas.Clave=@Clave", ConexionBD.oConexion)
        cmd.Parameters.AddWithValue("@Clave", txtClave.Text.Trim())

        Try
            dr = cmd.ExecuteReader()
            While dr.Read()
                clave = dr("Clave").ToString()
                EstadoEnvio = dr("EstadoEnvio").ToString()
                NumeroConsecutivo2 = dr("Consecutivo").ToString()
                If clave.Trim = txtClave.Text.Trim Then
                    CompraEnviada = True
                    ' Exit Sub inside Try still runs the Finally block, so the connection is
                    ' closed on this path too.
                    Exit Sub
                End If
            End While
            ConexionBD.Desconectar()
        Catch myerror As MySqlException
            lblMsgError.Text = myerror.Message
            CompraEnviada = True
            EstadoEnvio = "error"
        Finally
            ConexionBD.Desconectar()
            cmd = Nothing
            dr = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Records a new answer. It inserts the row, reads its auto-increment id, builds the receiver
    ''' number from it and writes that number back to the row and to txtNumeroConsecutivo.
    ''' GenerarXmlMensajeReceptor4_3 later puts that number in the XML.
    ''' </summary>
    Private Sub InsertDocumento()

        ' Characters 30 and 31 of the key give the document type: "01" for an invoice, "02" for a
        ' debit note and "03" for a credit note. Any other value leaves NombreDeXml at its
        ' previous value.
        TipoDoc = Mid(txtClave.Text.Trim, 30, 2)
        If TipoDoc = "01" Then
            NombreDeXml = "Factura Electronica"
        ElseIf TipoDoc = "02" Then
            NombreDeXml = "Nota Debito Electronica"
        ElseIf TipoDoc = "03" Then
            NombreDeXml = "Nota Credito Electronica"
        End If
        ' Reset here so that any failure below leaves it empty and the calling button stops.
        NumeroConsecutivo = ""
        Try
            ConexionBD.Conectar()
            ' The row is first inserted with the text box consecutive, which LimpiaDatos has
            ' cleared. The UPDATE below corrects it once the number is built from the new id.
            Dim comm As New MySqlCommand("insert into respuestas(Clave," &
                                                  "Consecutivo," &
                                                  "FechaFactura," &
                                                  "TipoDocumento," &
                                                  "NombreEmisor," &
                                                  "MontoImpuestos," &
                                                  "MontoTotal," &
                                                  "Mensaje," &
                                                  "DetalleMensaje," &
                                                  "FechaRespuesta," &
                                                  "RespuestaHacienda," &
                                                  "URLRespuesta," &
                                                  "CedulaEmisor," &
                                                  "EstadoEnvio," &
                                                  "CodigoMoneda," &
                                                  "CodigoActividad," &
                                                  "CondicionImpuesto) values (" &
                                                  "@Clave," &
                                                  "@Consecutivo," &
                                                  "@FechaFactura," &
                                                  "@TipoDocumento," &
                                                  "@NombreEmisor," &
                                                  "@MontoImpuestos," &
                                                  "@MontoTotal," &
                                                  "@Mensaje," &
                                                  "@DetalleMensaje," &
                                                  "@FechaRespuesta," &
                                                  "@RespuestaHacienda," &
                                                  "@URLRespuesta," &
                                                  "@CedulaEmisor," &
                                                  "@EstadoEnvio," &
                                                  "@CodigoMoneda," &
                                                  "@CodigoActividad," &
                                                  "@CondicionImpuesto)", ConexionBD.oConexion)
            comm.Parameters.AddWithValue("@Clave", txtClave.Text.Trim)
            comm.Parameters.AddWithValue("@Consecutivo", txtNumeroConsecutivo.Text.Trim)
            ' The issue date from the XML is parsed with its offset and stored as "yyyy/MM/dd
            ' HH:mm:ss". Text that DateTimeOffset cannot parse throws FormatException, which the
            ' MySqlException handler does not catch, so it reaches the button.
            comm.Parameters.AddWithValue("@FechaFactura", DateTimeOffset.Parse(txtFechaEmision.Text.Trim).ToString("yyyy/MM/dd HH:mm:ss"))
            comm.Parameters.AddWithValue("@TipoDocumento", NombreDeXml.Trim)
            comm.Parameters.AddWithValue("@NombreEmisor", txtNombreEmisor.Text.Trim)
            comm.Parameters.AddWithValue("@MontoImpuestos", txtTotalImpuesto.Text.Trim)
            comm.Parameters.AddWithValue("@MontoTotal", txtTotalDocumento.Text.Trim)
            comm.Parameters.AddWithValue("@Mensaje", Mensaje)
            comm.Parameters.AddWithValue("@DetalleMensaje", txtDetalleMensaje.Text.Trim)
            comm.Parameters.AddWithValue("@FechaRespuesta", Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
            comm.Parameters.AddWithValue("@RespuestaHacienda", EstadoCompraRespuesta_DGT & " ")
            comm.Parameters.AddWithValue("@URLRespuesta", URLRespuesta.Trim)
            comm.Parameters.AddWithValue("@CedulaEmisor", txtCedulaEmisor.Text.Trim)
            comm.Parameters.AddWithValue("@EstadoEnvio", EstadoEnvioCompra_DGT)
            comm.Parameters.AddWithValue("@CodigoMoneda", CodigoMoneda.Trim)
            comm.Parameters.AddWithValue("@CodigoActividad", txtActividad.Text.Trim)
            comm.Parameters.AddWithValue("@CondicionImpuesto", CondicionImpuesto.Trim)

            comm.ExecuteNonQuery()

            ' LAST_INSERT_ID belongs to the connection, so this must run before Desconectar.
            ' ExecuteScalar keeps the first row's value even though FROM respuestas returns one
            ' row per table row.
            Dim command As MySqlCommand = New MySqlCommand("SELECT  LAST_INSERT_ID() FROM respuestas", ConexionBD.oConexion)
            Consecutivo = CStr(CInt(command.ExecuteScalar))
            ConexionBD.Desconectar()
            ' Builds NumeroConsecutivo from the id. If building fails, the message is shown inside
            ' and NumeroConsecutivo stays empty.
            CrearClave_NumeroConsecutivo()
            txtNumeroConsecutivo.Text = NumeroConsecutivo.Trim()
            URLRespuesta = ""
            ConexionBD.Conectar()
            ' The UPDATE matches on the key, so it rewrites the consecutive and URL of every row
            ' with that key.
            Dim comando As MySqlCommand = New MySqlCommand("UPDATE respuestas Set Consecutivo=@Consecutivo,URLRespuesta=@URLRespuesta WHERE Clave= @Clave", ConexionBD.oConexion)
            comando.Parameters.AddWithValue("@Consecutivo", txtNumeroConsecutivo.Text.Trim)
            comando.Parameters.AddWithValue("@URLRespuesta", URLRespuesta.Trim)
            comando.Parameters.AddWithValue("@Clave", txtClave.Text.Trim)
            comando.ExecuteNonQuery()
            ConexionBD.Desconectar()

        Catch myerror As MySqlException
            lblMsgError.Text = myerror.Message
        Finally
            ConexionBD.Desconectar()

        End Try
    End Sub

    ''' <summary>
    ''' Sets SituacionComprobante to "1" in the shared Variables class, then builds the receiver
    ''' number from the company's head office and terminal, the type chosen by the button ("05",
    ''' "06" or "07") and the inserted id.
    ''' </summary>
    Sub CrearClave_NumeroConsecutivo()
        Variables.SituacionComprobante = "1"

        'PROCESO QUE GENERA EL NUMERO DE CONSECUTIVO
        Try
            ' If building the number fails, the message box is shown and NumeroConsecutivo stays
            ' empty, so the caller stops.
            NumeroConsecutivo = CreaNumeroConsecutivo(VariablesClases.Emp.CasaMatriz, VariablesClases.Emp.Terminal, TipoDocumento, Consecutivo)
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Each part is trimmed, checked against its maximum width and left-padded with zeros to that
    ''' width, so a returned number is always 20 characters: 3 for head office, 5 for terminal, 2
    ''' for type and 10 for number. For example "1", "1", "05" and "37" give "001" + "00001" + "05"
    ''' + "0000000037" = "00100001050000000037". A part longer than its width throws with a message
    ''' naming that part.
    ''' </summary>
    Function CreaNumeroConsecutivo(CasaMatriz As String, TerminalPOS As String, TipoComprobante As String, NumeroFactura As String) As String
        Try
            If CasaMatriz.Trim.Length > 3 Then
                Throw New Exception("Casa Matiz no debe de superar los 3 caracteres")
            End If


            If TerminalPOS.Trim.Length > 5 Then
                Throw New Exception("Número de terminal no debe de superar los 5 caracteres")
            End If

            If TipoComprobante.Trim.Length > 2 Then
                Throw New Exception("Tipo Comprobante no debe de superar los 2 caracteres")
            End If

            If NumeroFactura.Trim.Length > 10 Then
                Throw New Exception("Número Factura no debe de superar los 10 caracteres")
            End If

            Dim strNumeroConsecutivo As String = ""
            strNumeroConsecutivo = CasaMatriz.Trim().PadLeft(3, "0"c)
            strNumeroConsecutivo &= TerminalPOS.Trim().PadLeft(5, "0"c)
            strNumeroConsecutivo &= TipoComprobante.Trim.PadLeft(2, "0"c)
            strNumeroConsecutivo &= NumeroFactura.Trim.PadLeft(10, "0"c)
            If strNumeroConsecutivo.Trim.Length < 20 Then
                Throw New Exception("Número de secuencia inválido, debe tener 20 caracteres")
            End If
            Return strNumeroConsecutivo
        Catch myerror As Exception
            ' Rethrows the same exception object to CrearClave_NumeroConsecutivo, which shows its
            ' message.
            Throw myerror
        End Try
    End Function

    ''' <summary>
    ''' Loads the response file just written into txtXMLSinFirma, which ProcesarDocumento requires
    ''' to be non-empty and passes to Procesa. It also copies the parties from the text boxes into
    ''' the fields Procesa reads. The date comes from the file's FechaEmisionDoc, that is, the
    ''' response time written by GenerarXmlMensajeReceptor4_3, not the invoice issue date.
    ''' </summary>
    Private Sub CargarXmlMensajeReceptor()

        txtXMLSinFirma.Clear()
        Dim xmlrdr As New XmlTextReader(Application.StartupPath & "\Respuesta\" & NumeroConsecutivo & ".xml")
        ' ReadOuterXml moves the reader past each node it returns, so the loop joins the top-level
        ' nodes into one string.
        While xmlrdr.Read
            txtXMLSinFirma.Text = txtXMLSinFirma.Text + xmlrdr.ReadOuterXml
        End While
        xmlrdr.Close()

        Dim xmlDoc1 As XmlDocument
        Dim Archivo As String = Application.StartupPath & "\Respuesta\" & NumeroConsecutivo.Trim() & ".xml"
        If File.Exists(Archivo) Then
            xmlDoc1 = New XmlDocument
            xmlDoc1.Load(Archivo)
            ' The fields are set only when the file has a Clave element; otherwise they keep their
            ' earlier values.
            If xmlDoc1.GetElementsByTagName("Clave").Count > 0 Then

                ClaveCompra = txtClave.Text.Trim
                NombreEmisor = txtNombreEmisor.Text.Trim
                TipoIdentificacionEmisor = txtTipoIdentEmisor.Text.Trim
                NumeroCedulaEmisor = txtCedulaEmisor.Text.Trim
                NombreReceptor = txtNombreRector.Text.Trim
                TipoIdentificacionReceptor = txtTipoIdentReceptor.Text.Trim
                NumeroCedulaReceptor = txtCedulaReceptor.Text.Trim
                FechaDelDocumento = xmlDoc1.GetElementsByTagName("FechaEmisionDoc")(0).InnerText

            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as CargarXmlMensajeReceptor, but for the response stored under
    ''' NumeroConsecutivo2, used when a row exists with an empty status. The file must still be in
    ''' Respuesta, because XmlTextReader opens it before the existence check below.
    ''' </summary>
    Private Sub CargarXmlMensajeReceptorRenviar()

        txtXMLSinFirma.Clear()
        Dim xmlrdr As New XmlTextReader(Application.StartupPath & "\Respuesta\" & NumeroConsecutivo2 & ".xml")
        While xmlrdr.Read
            txtXMLSinFirma.Text = txtXMLSinFirma.Text + xmlrdr.ReadOuterXml
        End While
        xmlrdr.Close()

        Dim xmlDoc1 As XmlDocument
        Dim Archivo As String = Application.StartupPath & "\Respuesta\" & NumeroConsecutivo2.Trim() & ".xml"
        If File.Exists(Archivo) Then
            xmlDoc1 = New XmlDocument
            xmlDoc1.Load(Archivo)
            If xmlDoc1.GetElementsByTagName("Clave").Count > 0 Then

                ClaveCompra = txtClave.Text.Trim
                NombreEmisor = txtNombreEmisor.Text.Trim
                TipoIdentificacionEmisor = txtTipoIdentEmisor.Text.Trim
                NumeroCedulaEmisor = txtCedulaEmisor.Text.Trim
                NombreReceptor = txtNombreRector.Text.Trim
                TipoIdentificacionReceptor = txtTipoIdentReceptor.Text.Trim
                NumeroCedulaReceptor = txtCedulaReceptor.Text.Trim
                FechaDelDocumento = xmlDoc1.GetElementsByTagName("FechaEmisionDoc")(0).InnerText

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the send status so a run that fails cannot leave an earlier "aceptado" behind. It
    ''' then checks the inputs and hands the unsigned XML to Procesa. Any exception from Procesa,
    ''' such as one from signing, the token request or sending, ends in the message box here.
    ''' </summary>
    Private Sub ProcesarDocumento()
        EstadoEnvioCompra_DGT = ""
        FolderSalidaRespuesta = Application.StartupPath & "\Respuesta\"
        Try
            'VALIDACION DE CONTROLES PARA PODER HACER EL PROCESO DE CREACION DE ARCHIVO XML
            If txtXMLSinFirma.Text.Trim.Length = 0 Then
                MsgBox("Debe ingresar el XML Sin Firmar")
                txtXMLSinFirma.Focus()
                Exit Sub
            End If

            If VariablesClases.Hac.Thumbprint.Trim.Length = 0 Then
                MsgBox("Debe indicar el certificado a usar en la firma")
            End If

            If FolderSalidaRespuesta.Trim.Length = 0 Then
                MsgBox("Debe indicar la ruta del folder donde grabar los archivos")
            End If
            If VariablesClases.Hac.APIUsuario.Trim.Length = 0 Then
                MsgBox("Debe indicar el usuario de conexión")
            End If
            If VariablesClases.Hac.APIClave.Trim.Length = 0 Then
                MsgBox("Debe indicar la clave de conexión")
            End If

            Procesa(txtXMLSinFirma.Text)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Writes each stage under Respuesta with NumeroConsecutivo as prefix. The stages are
    ''' _01_SF.xml (unsigned), _02_Firmado.xml (signed), _03_jsonEnvio.txt and _04_jsonRespuesta.txt
    ''' (request and reply bodies), and _05_RESP.xml or _05_RESP_SinRespuesta.txt (returned XML).
    ''' The signed XML is Base64-encoded into a Recepcion with the parties, key, date and
    ''' consecutive, then sent with a fresh token. The status cut from the reply is stored in
    ''' respuestas.
    ''' </summary>
    Public Sub Procesa(xmlFactura As String)


        FolderSalidaRespuesta = Application.StartupPath & "\Respuesta\"
        'SE CARGA EL XML SIN FIRMAR EN LA CLASE PARA GENERAR TODOS LOS ARCHIVOS XML, TALES COMO:{XML FIRMADO, XML RESPUESTA, XML HACIENDA FIRMADO}

        If Not FolderSalidaRespuesta.Trim.EndsWith("\") Then FolderSalidaRespuesta &= "\"

        Dim RUTA As String = FolderSalidaRespuesta
        Dim NOMBRECOMPROBANTE As String = NumeroConsecutivo

        'grabar el archivo sin firmar
        Dim xmlDoc As XmlDocument = New XmlDocument()
        xmlDoc.LoadXml(xmlFactura)
        ' Save writes the document; the XmlTextWriter then opens the same path again and rewrites
        ' it as UTF-8 without a byte order mark. The second write is the one that stays on disk.
        xmlDoc.Save(RUTA & NOMBRECOMPROBANTE & "_01_SF.xml")
        Dim xmlWrite As XmlTextWriter = New XmlTextWriter(RUTA & NOMBRECOMPROBANTE & "_01_SF.xml", New UTF8Encoding(False))
        xmlDoc.WriteTo(xmlWrite)
        xmlWrite.Close()
        xmlDoc = Nothing

        'FIRMAR XML
        Dim ElCertificado As String = ""
        ' With the installed-certificate option the thumbprint is passed; otherwise the
        ' certificate file path is passed. The same checked flag tells FirmaXML_Xades which of the
        ' two it received, and the PIN goes along in both cases.
        If rbCertInstalado.Checked Then
            ElCertificado = VariablesClases.Hac.Thumbprint.Trim
        Else
            ElCertificado = VariablesClases.Hac.PathCertificado.Trim
        End If
        Dim f As New Firma
        ' The signer gets the path prefix without extension. The next step loads
        ' <prefix>_02_Firmado.xml, so signing has to produce that file.
        f.FirmaXML_Xades(RUTA & NOMBRECOMPROBANTE, ElCertificado, rbCertInstalado.Checked, VariablesClases.Hac.CertificadoPIN)

        'CARGAR XML FIRMADO
        Dim xmlFirmado As New XmlDocument
        xmlFirmado.Load(RUTA & NOMBRECOMPROBANTE & "_02_Firmado.xml")
        txtXMLFirmado.Text = xmlFirmado.OuterXml

        'SE PREPARAN LOS DATOS PARA EL ENVIO DEL RESPUESTA DE ACEPTACION CONFORME AL COMPROBANTE RECIBIDO
        Variables.EmisorNumero = NumeroCedulaEmisor
        Variables.EmisorTipo = TipoIdentificacionEmisor
        Variables.ReceptorNumero = NumeroCedulaReceptor
        Variables.ReceptorTipo = TipoIdentificacionReceptor
        Variables.Fecha = FechaDelDocumento


        'PROCESO DE ENVIO DEL ARCHIVO A HACIENDA

        Dim elEmisor = New Emisor With {.numeroIdentificacion = Variables.EmisorNumero, .TipoIdentificacion = Variables.EmisorTipo}

        Dim elReceptor = New Receptor

        ' When there is no receiver ID, the receptor object is sent with sinReceptor set instead
        ' of an ID.
        If Variables.ReceptorNumero.Trim.Length > 0 Then
            elReceptor = New Receptor With {.numeroIdentificacion = Variables.ReceptorNumero, .TipoIdentificacion = Variables.ReceptorTipo}
        Else
            elReceptor.sinReceptor = True
        End If

        Dim laRecepcion As New Recepcion
        laRecepcion.emisor = elEmisor
        laRecepcion.receptor = elReceptor
        ' ClaveCompra, like the party fields, is set by CargarXmlMensajeReceptor or its resend
        ' variant, which must therefore run first.
        laRecepcion.clave = ClaveCompra
        laRecepcion.fecha = Variables.Fecha
        laRecepcion.consecutivoReceptor = NumeroConsecutivo
        laRecepcion.comprobanteXml = Funciones.EncodeStrToBase64(xmlFirmado.OuterXml)
        '--------------------------------------------
        'Enviar
        xmlFirmado = Nothing
        Dim sToken As String = ""
        Dim sJSON As String = ""
        Dim sJSONR As String = ""


        '---Obtenemos Token--------------------
        sToken = getToken()
        txtTokenHacienda.Text = sToken

        '--Llamamos a función enviar--------------
        Dim cx As New Comunicacion
        cx.EnvioDatosRespuesta(sToken, laRecepcion)

        sJSON = cx.jsonEnvio
        sJSONR = cx.jsonRespuesta

        txtJSONEnvio.Text = sJSON
        txtJSONRespuesta.Text = sJSONR

        '--Guardar JSON--------------
        Dim objWriter As New System.IO.StreamWriter(RUTA & NOMBRECOMPROBANTE & "_03_jsonEnvio.txt")
        objWriter.Write(sJSON)
        objWriter.Close()
        objWriter = New System.IO.StreamWriter(RUTA & NOMBRECOMPROBANTE & "_04_jsonRespuesta.txt")
        objWriter.Write(sJSONR)
        objWriter.Close()

        ' When no XML comes back, the empty _05_RESP_SinRespuesta.txt marks the attempt and the
        ' user is told to check again later by key.
        If Not IsNothing(cx.xmlRespuesta) Then
            'RECIBIMOS XML
            txtRespuestaHacienda.Text = cx.xmlRespuesta.OuterXml
            cx.xmlRespuesta.Save(RUTA & NOMBRECOMPROBANTE & "_05_RESP.xml")

        Else
            'NO RECIBIMOS XML
            objWriter = New System.IO.StreamWriter(RUTA & NOMBRECOMPROBANTE & "_05_RESP_SinRespuesta.txt")
            objWriter.Write("")
            objWriter.Close()
            txtRespuestaHacienda.Text = "Consulte en unos minutos, factura se está procesando."
            txtRespuestaHacienda.Text &= vbCrLf & vbCrLf & cx.mensajeRespuesta
            txtRespuestaHacienda.Text &= vbCrLf & vbCrLf & "Consulte por Clave"

        End If

        EstadoCompraRespuesta_DGT = ""
        EstadoEnvioCompra_DGT = ""

        EstadoEnvioCompra_DGT = cx.mensajeRespuesta
        ' Mid from position 45 keeps everything after the first 44 characters of the service
        ' message; a message of 44 characters or fewer gives "". Only a remainder exactly equal to
        ' "aceptado" makes the stored answer "procesando".
        EstadoEnvioCompra_DGT = Mid(EstadoEnvioCompra_DGT, 45)
        If EstadoEnvioCompra_DGT = "aceptado" Then
            EstadoCompraRespuesta_DGT = "procesando"
        End If
        If EstadoEnvioCompra_DGT = "" Then
            EstadoCompraRespuesta_DGT = ""
        End If
        ' The status is written to every respuestas row with this key. A database error goes to
        ' lblMsgError, and the message box below still shows the reply.
        Try
            ConexionBD.Conectar()
            Dim comando As MySqlCommand = New MySqlCommand("UPDATE respuestas Set EstadoEnvio=@EstadoEnvio,RespuestaHacienda=@RespuestaHacienda WHERE Clave= @Clave", ConexionBD.oConexion)
            comando.Parameters.AddWithValue("@EstadoEnvio", EstadoEnvioCompra_DGT.Trim)
            comando.Parameters.AddWithValue("@RespuestaHacienda", EstadoCompraRespuesta_DGT.Trim)
            comando.Parameters.AddWithValue("@Clave", txtClave.Text.Trim)
            comando.ExecuteNonQuery()
            ConexionBD.Desconectar()

        Catch myerror As MySqlException
            lblMsgError.Text = myerror.Message
        Finally
            ConexionBD.Desconectar()
        End Try

        MsgBox(cx.mensajeRespuesta)
    End Sub
    ''' <summary>
    ''' Builds a TokenHacienda, authenticates with the configured API user and key, and returns its
    ''' access token. Failures are rethrown unchanged to Procesa's caller.
    ''' </summary>
    Function getToken() As String
        Try
            Dim th As New TokenHacienda
            th.GetTokenHacienda(VariablesClases.Hac.APIUsuario.Trim, VariablesClases.Hac.APIClave.Trim)
            Return th.accessToken
        Catch ex As Exception
            Throw
        End Try


    End Function

    ''' <summary>
    ''' Full acceptance, with Mensaje "1" and type "05". It refuses an empty key and a document
    ''' whose receiver ID differs from the company's. Then it acts on the stored row. If the answer
    ''' was already accepted, the source XML is moved to RespEmail and nothing is sent. If there is
    ''' no row, a new answer is inserted, written, signed and sent. If a row exists with an empty
    ''' status, the stored answer is sent again under its stored number. Without internet nothing is
    ''' sent.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If txtClave.Text.Trim.Length = 0 Then
            MsgBox("Debe ingresar Numero Clave.....")
            Exit Sub
        End If

        If VariablesClases.Emp.Cedula.Trim() <> txtCedulaReceptor.Text.Trim Then
            MsgBox("Documento no pertenece a este receptor cedula es diferente...." + txtCedulaReceptor.Text)
            Exit Sub
        End If

        Mensaje = "1"
        CodigoMoneda = "CRC"
        TipoDocumento = "05"
        ' FechaRespuesta is a Date, so the formatted string is converted back into a date here.
        FechaRespuesta = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        CondicionImpuesto = Mid(comCodicion.Text, 1, 2)
        DetalleMensaje = txtDetalleMensaje.Text
        FacturaEnviada = txtClave.Text.Trim

        RevizarDocumentoEnviadoHacienda()
        ' This early exit uses ItemSeleccionado, so a row must have been double-clicked first. The
        ' source file is copied to RespEmail unless a copy is already there, then deleted from
        ' Email.
        If EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then
            MsgBox("YA ESTA ENVIADO Y  ECEPTADO EN  HACIENDA.......")
            Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If Not System.IO.File.Exists(NombreDeCopiada) Then
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
            End If
            Dim ArchivoS As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If File.Exists(ArchivoS) Then File.Delete(ArchivoS)
            Exit Sub
        End If

        If FuncionesMD.CompruebaConexionInternet() = True Then

            If EstadoEnvio.Trim = "" And CompraEnviada = False Then

                InsertDocumento()
                ' Stops when the insert or the building of the number failed.
                If NumeroConsecutivo = "" Then Exit Sub

                GenerarXmlMensajeReceptor4_3()

                CargarXmlMensajeReceptor()

                ProcesarDocumento()

                ' Only an "aceptado" send moves the source file and removes its row; any other
                ' result leaves the row listed for another attempt.
                If EstadoEnvioCompra_DGT = "aceptado" Then
                    If ItemSeleccionado IsNot Nothing Then

                        Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If Not System.IO.File.Exists(NombreDeCopiada) Then
                            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
                        End If
                        Dim ArchivoE As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If File.Exists(ArchivoE) Then File.Delete(ArchivoE)
                        LvAcuse.Items.Remove(ItemSeleccionado)
                    End If
                End If

            ElseIf EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then

                MsgBox("YA ESTA ENVIADO A HACIENDA")

            ElseIf EstadoEnvio.Trim = "" And CompraEnviada = True Then

                ' Resend: reloads the stored response file, then NumeroConsecutivo takes the
                ' stored number so Procesa names its files with it and sends the same consecutive.
                CargarXmlMensajeReceptorRenviar()

                NumeroConsecutivo = NumeroConsecutivo2

                ProcesarDocumento()


            End If
        Else
            MsgBox("NO SE TIENE ACCESO A INTERNET.......")
        End If

        LvAcuse.Focus()
    End Sub

    ''' <summary>
    ''' Partial acceptance. It follows the same flow as btnAceptar with Mensaje "2" and type "06",
    ''' so the type digits inside the receiver number are "06".
    ''' </summary>
    Private Sub btnParcial_Click(sender As Object, e As EventArgs) Handles btnParcial.Click

        If txtClave.Text.Trim.Length = 0 Then
            MsgBox("Debe ingresar el XML Sin Firmar.....")
            Exit Sub
        End If

        If VariablesClases.Emp.Cedula.Trim() <> txtCedulaReceptor.Text.Trim Then
            MsgBox("Documento no pertenece a este receptor cedula es diferente...." + txtCedulaReceptor.Text)
            Exit Sub
        End If

        Mensaje = "2"
        CodigoMoneda = "CRC"
        TipoDocumento = "06"
        FechaRespuesta = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        CondicionImpuesto = Mid(comCodicion.Text, 1, 2)
        DetalleMensaje = txtDetalleMensaje.Text
        FacturaEnviada = txtClave.Text.Trim

        RevizarDocumentoEnviadoHacienda()
        ' As in btnAceptar, an answer already accepted only moves the source XML to RespEmail and
        ' returns, and this path needs a double-clicked row.
        If EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then
            MsgBox("YA ESTA ENVIADO Y  ECEPTADO EN  HACIENDA.......")
            Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If Not System.IO.File.Exists(NombreDeCopiada) Then
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
            End If
            Dim ArchivoS As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If File.Exists(ArchivoS) Then File.Delete(ArchivoS)
            Exit Sub
        End If

        If FuncionesMD.CompruebaConexionInternet() = True Then

            If EstadoEnvio.Trim = "" And CompraEnviada = False Then

                InsertDocumento()
                If NumeroConsecutivo = "" Then Exit Sub

                GenerarXmlMensajeReceptor4_3()

                CargarXmlMensajeReceptor()

                ProcesarDocumento()

                ' Only an "aceptado" send moves the source file and drops the row from the list.
                If EstadoEnvioCompra_DGT = "aceptado" Then
                    If ItemSeleccionado IsNot Nothing Then

                        Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If Not System.IO.File.Exists(NombreDeCopiada) Then
                            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
                        End If
                        Dim ArchivoE As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If File.Exists(ArchivoE) Then File.Delete(ArchivoE)
                        LvAcuse.Items.Remove(ItemSeleccionado)
                    End If
                End If

            ElseIf EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then

                MsgBox("YA ESTA ENVIADO A HACIENDA")

            ElseIf EstadoEnvio.Trim = "" And CompraEnviada = True Then

                ' Reloads the stored response first; the stored number then replaces
                ' NumeroConsecutivo so Procesa reuses it.
                CargarXmlMensajeReceptorRenviar()

                NumeroConsecutivo = NumeroConsecutivo2

                ProcesarDocumento()


            End If
        Else
            MsgBox("NO SE TIENE ACCESO A INTERNET.......")
        End If

        LvAcuse.Focus()

    End Sub

    ''' <summary>
    ''' Rejection, with Mensaje "3" and type "07". A detail text is required, but that check comes
    ''' after the already-accepted case, so that case still moves the file without one.
    ''' </summary>
    Private Sub btnRechazar_Click(sender As Object, e As EventArgs) Handles btnRechazar.Click


        If txtClave.Text.Trim.Length = 0 Then
            MsgBox("Debe ingresar el XML Sin Firmar.....")
            Exit Sub
        End If

        If VariablesClases.Emp.Cedula.Trim() <> txtCedulaReceptor.Text.Trim Then
            MsgBox("Documento no pertenece a este receptor cedula es diferente...." + txtCedulaReceptor.Text)
            Exit Sub
        End If

        Mensaje = "3"
        CodigoMoneda = "CRC"
        TipoDocumento = "07"
        FechaRespuesta = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        CondicionImpuesto = Mid(comCodicion.Text, 1, 2)
        DetalleMensaje = txtDetalleMensaje.Text
        FacturaEnviada = txtClave.Text.Trim

        RevizarDocumentoEnviadoHacienda()
        If EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then
            MsgBox("YA ESTA ENVIADO Y  ECEPTADO EN  HACIENDA.......")
            Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If Not System.IO.File.Exists(NombreDeCopiada) Then
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
            End If
            Dim ArchivoS As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
            If File.Exists(ArchivoS) Then File.Delete(ArchivoS)
            Exit Sub
        End If
        If txtDetalleMensaje.Text = "" Then
            MsgBox("El campo detalle debe contener un texto de detalle ......")
            Exit Sub
        End If

        If FuncionesMD.CompruebaConexionInternet() = True Then

            If EstadoEnvio.Trim = "" And CompraEnviada = False Then

                InsertDocumento()
                If NumeroConsecutivo = "" Then Exit Sub

                GenerarXmlMensajeReceptor4_3()

                CargarXmlMensajeReceptor()

                ProcesarDocumento()

                ' Only an "aceptado" send moves the source file and drops the row from the list.
                If EstadoEnvioCompra_DGT = "aceptado" Then
                    If ItemSeleccionado IsNot Nothing Then
                        Dim NombreDeCopiada As String = Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If Not System.IO.File.Exists(NombreDeCopiada) Then
                            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml", Application.StartupPath & "\RespEmail\" & ItemSeleccionado.SubItems(11).Text + ".xml")
                        End If
                        Dim ArchivoE As String = Application.StartupPath & "\Email\" & ItemSeleccionado.SubItems(11).Text + ".xml"
                        If File.Exists(ArchivoE) Then File.Delete(ArchivoE)
                        LvAcuse.Items.Remove(ItemSeleccionado)
                    End If
                End If

            ElseIf EstadoEnvio.Trim = "aceptado" And CompraEnviada = True Then

                MsgBox("YA ESTA ENVIADO A HACIENDA")

            ElseIf EstadoEnvio.Trim = "" And CompraEnviada = True Then

                ' Reloads the stored response, and the stored number then replaces
                ' NumeroConsecutivo for file names and the sent consecutive.
                CargarXmlMensajeReceptorRenviar()

                NumeroConsecutivo = NumeroConsecutivo2

                ProcesarDocumento()

            End If
        Else
            MsgBox("NO SE TIENE ACCESO A INTERNET.......")
        End If

        LvAcuse.Focus()

    End Sub

    ''' <summary>
    ''' Stores the focused row's file name for the PDF builder and picks the document kind from the
    ''' row caption. It builds Email\&lt;name&gt;.pdf only when that file does not exist, and after
    ''' the user answers yes it hands that path to Process.Start. A caption outside the three kinds
    ''' keeps the PDF parameters from the previous call.
    ''' </summary>
    Private Sub btnVer_Click(sender As Object, e As EventArgs) Handles btnVer.Click

        Variables.xmlCompra = ""
        If LvAcuse.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Variables.xmlCompra = LvAcuse.FocusedItem.SubItems(11).Text

            If Variables.xmlCompra = "" Then MsgBox("NO hay un documento seleccionado : ", MsgBoxStyle.Critical, ":::FacturaCR:::") : Exit Sub
            If LvAcuse.FocusedItem.Text = "Factura Electronica" Then
                CreaDocumentosPDF.Parametro = "FacturaElectronica"
                CreaDocumentosPDF.NombreDocumento = "Factura Electronica"
            ElseIf LvAcuse.FocusedItem.Text = "Nota Debito Electronica" Then
                CreaDocumentosPDF.Parametro = "NotaDebitoElectronica"
                CreaDocumentosPDF.NombreDocumento = "Nota Debito Electronica"
            ElseIf LvAcuse.FocusedItem.Text = "Nota Credito Electronica" Then
                CreaDocumentosPDF.Parametro = "NotaCreditoElectronica"
                CreaDocumentosPDF.NombreDocumento = "Nota Credito Electronica"
            End If

            If System.IO.File.Exists(Application.StartupPath & "\Email\" & LvAcuse.FocusedItem.SubItems(11).Text & ".pdf") = False Then

                Try
                    CreaDocumentosPDF.CrearArchivoCompraPDF()
                Catch err As Exception
                    MsgBox("Se presento un problema al momento de crear el archivo: " & err.Message, MsgBoxStyle.Critical, ":::FacturaCR:::")
                End Try


            End If

            If LvAcuse.SelectedItems.Count > 0 Then
                If MsgBox("Decea ver factura..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso!") = MsgBoxResult.Yes Then

                    Dim pdfView As New ProcessStartInfo() '--Agregamos esta intruccion para poder visualizar el pdf
                    pdfView.FileName = Application.StartupPath & "\Email\" & LvAcuse.FocusedItem.SubItems(11).Text.Trim() & ".pdf"
                    Try
                        Process.Start(pdfView)

                    Catch myerror As Exception
                        MessageBox.Show(myerror.Message, ":::Se presento un problema al momento de ver el archivo::::", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally

                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the previous document's state before a new row is loaded. NumeroConsecutivo,
    ''' NumeroConsecutivo2, Mensaje and CondicionImpuesto are not reset here; the buttons and
    ''' InsertDocumento set them again.
    ''' </summary>
    Private Sub LimpiaDatos()

        ClaveCompra = ""
        NombreDeXml = ""
        NombreEmisor = ""
        TotalFactura = ""
        NombreReceptor = ""
        FechaEmicionDoc = ""
        NumeroCedulaEmisor = ""
        MontoTotalImpuesto = ""
        ElArchivoSextencion = ""
        NumeroCedulaReceptor = ""
        TipoIdentificacionEmisor = ""
        TipoIdentificacionReceptor = ""
        FechaDelDocumento = ""
        NombreDeFactura = ""
        EstadoCompraRespuesta_DGT = ""
        URLRespuesta = ""
        EstadoEnvioCompra_DGT = ""
        txtClave.Text = ""
        txtMsgEmisor.Text = ""
        txtDetalleMensaje.Text = ""
        txtNombreEmisor.Text = ""
        txtCedulaEmisor.Text = ""
        txtTipoIdentEmisor.Text = ""
        txtTotalImpuesto.Text = ""
        txtTotalDocumento.Text = ""
        txtNombreRector.Text = ""
        txtCedulaReceptor.Text = ""
        txtTipoIdentReceptor.Text = ""
        txtNumeroConsecutivo.Text = ""
        txtXMLFirmado.ResetText()
        txtJSONEnvio.ResetText()
        txtJSONRespuesta.ResetText()
        txtRespuestaHacienda.ResetText()
        txtTokenHacienda.ResetText()

    End Sub

    ''' <summary>
    ''' Fills the list with one row per XML in Email whose root is an invoice or a debit or credit
    ''' note. Sub-items are added in a fixed order that the double-click handler and the buttons
    ''' index: 1 key, 2 to 5 issuer and receiver names and IDs, 6 issue date, 7 total tax, 8 total,
    ''' 9 and 10 ID types, 11 file name without extension.
    ''' </summary>
    Sub LeerFacturasXML()

        Dim xmlDoc As XmlDocument
        LvAcuse.Items.Clear()
        'SE CARGA USANDO XML DOCUMENT
        Try
            '-Buscar todos los archivo xml para luego cargar los mismos a la grilla
            For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Email\", "*.xml", SearchOption.TopDirectoryOnly)
                Dim myFile As New IO.FileInfo(foundFile)
                ElArchivo = myFile.Name
                ElArchivoSextencion = System.IO.Path.GetFileNameWithoutExtension(ElArchivo)
                xmlDoc = New XmlDocument
                xmlDoc.Load(Application.StartupPath & "\Email\" & ElArchivo.Trim())
                ' The root element name decides the kind; files with any other root, such as
                ' response messages, are skipped.
                NombreDeXml = xmlDoc.DocumentElement.Name
                If NombreDeXml = "FacturaElectronica" Then
                    NombreDeFactura = "Factura Electronica"
                ElseIf NombreDeXml = "NotaCreditoElectronica" Then
                    NombreDeFactura = "Nota Credito Electronica"
                ElseIf NombreDeXml = "NotaDebitoElectronica" Then
                    NombreDeFactura = "Nota Debito Electronica"
                End If

                If NombreDeXml = "FacturaElectronica" Or NombreDeXml = "NotaCreditoElectronica" Or NombreDeXml = "NotaDebitoElectronica" Then
                    If xmlDoc.GetElementsByTagName("Clave").Count > 0 Then

                        With LvAcuse.Items.Add(NombreDeFactura)

                            .SubItems.Add(xmlDoc.GetElementsByTagName("Clave")(0).InnerText)

                            ' These lookups expect Emisor, Receptor, FechaEmision and
                            ' TotalComprobante to be present, and a missing one throws. Because
                            ' the Try wraps the whole loop, the remaining files are not listed,
                            ' while rows already added stay.
                            .SubItems.Add(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Nombre").InnerText)
                            .SubItems.Add(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Numero").InnerText)

                            .SubItems.Add(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Nombre").InnerText)
                            .SubItems.Add(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Numero").InnerText)
                            .SubItems.Add(xmlDoc.GetElementsByTagName("FechaEmision")(0).InnerText)
                            Dim lista As XmlNodeList = xmlDoc.GetElementsByTagName("TotalImpuesto")
                            ' A document without TotalImpuesto is listed with "0.000", and that
                            ' value is what the response XML later sends as MontoTotalImpuesto.
                            If lista.Count = 0 Then
                                .SubItems.Add("0.000")
                            Else
                                .SubItems.Add(xmlDoc.GetElementsByTagName("TotalImpuesto")(0).InnerText)
                            End If
                            .SubItems.Add(xmlDoc.GetElementsByTagName("TotalComprobante")(0).InnerText)
                            .SubItems.Add(xmlDoc.GetElementsByTagName("Emisor")(0).Item("Identificacion").Item("Tipo").InnerText)
                            .SubItems.Add(xmlDoc.GetElementsByTagName("Receptor")(0).Item("Identificacion").Item("Tipo").InnerText)
                            ' Sub-item 11 is the name the buttons use to find Email\<name>.xml and
                            ' .pdf and to copy the file to RespEmail.
                            .SubItems.Add(ElArchivoSextencion)
                        End With
                    End If
                End If

            Next
        Catch myerror As Exception
            lblMsgError.Text = myerror.Message
        Finally

        End Try

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes only the selected XML file in Email. The row stays until the next search, and any
    ''' PDF or RespEmail copy is left in place.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If LvAcuse.SelectedItems.Count > 0 Then
            Dim ArchivoS As String = Application.StartupPath & "\Email\" & LvAcuse.FocusedItem.SubItems(11).Text + ".xml"
            If File.Exists(ArchivoS) Then File.Delete(ArchivoS)
        End If

    End Sub


End Class
