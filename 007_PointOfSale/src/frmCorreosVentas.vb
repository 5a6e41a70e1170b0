' Prepares and emails the documents of one sale: it looks up the document picked elsewhere, loads
' the company mailbox, and sends either the electronic-invoice files or a plain-text ticket
' through Gmail SMTP. On load it takes the document id and type from shared Variables, writes
' Ticket.txt, reads the sender credentials, then reads the tax-authority key and consecutive. Only
' if the last lookup succeeded does it check that the Atv folder holds the XML, response and PDF
' named by that key, copying them from Respaldos when any is missing. Sending is a separate step
' behind the Enviar button, which validates the fields first.
Imports System.Data
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Net.Mail

Public Class frmCorreosVentas
    ''' <summary>
    ''' Key read from facturaelectronica; it names the three files in Atv and the attachments, and
    ''' Copiar_Archivos may replace it with the Clave element of the signed XML.
    ''' </summary>
    Dim ClaveHC As String
    ''' <summary>
    ''' Used both as ConsecutivoInterno in facturaelectronica and as the primary Id of the
    ''' document's main table.
    ''' </summary>
    Dim IdFactura As String
    ''' <summary>
    ''' Expected to be "1" to "4"; CrearTicket maps it to a main and detail table, and BuscarFactura
    ''' filters by it.
    ''' </summary>
    Dim TipoDoc As String
    ''' <summary>
    ''' Shared by BuscarCorreo and BuscarFactura; each overwrites it, so after Load it reflects the
    ''' last lookup that reached the database.
    ''' </summary>
    Dim Resp As Boolean = False
    ''' <summary>
    ''' Consecutive read with the key; trimmed and used as the file-name prefix of the backups in
    ''' Respaldos.
    ''' </summary>
    Dim ConsecutivoHC As String
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmCorreosVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim lngStatus As Integer
        ' The window handle is passed as Integer to match the Declare signatures above.
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' &H0 is MF_BYCOMMAND, so the Close item (SC_CLOSE, &HF060) of the window's system menu
        ' is removed by command id, not by position.
        lngStatus = RemoveMenu(hMenu, &HF060, &H0)
        ' These two values must be set before CrearTicket, BuscarFactura and Revizar_Copias, which
        ' all read them.
        IdFactura = Variables.PasaCodigo
        TipoDoc = Variables.PasaTipoDocumento
        ' The ticket is written first, so Ticket.txt exists for sending even if the later lookups
        ' fail.
        CrearTicket()
        ' The order matters: BuscarFactura runs after this and overwrites Resp, so a missing
        ' mailbox row alone does not stop the file check.
        BuscarCorreo()
        BuscarFactura()


        ' If BuscarFactura hits a database error it leaves Resp unchanged, so the value set by
        ' BuscarCorreo decides this branch.
        If Resp = True Then
            Revizar_Copias()
        End If
    End Sub
    Private Sub BuscarFactura()
        ' Only the first matching row is read; other rows with the same consecutive and type are
        ' ignored.
        Dim consultaSQL As String = "SELECT ConsecutivoHacienda,ClaveHacienda FROM facturaelectronica 
                             WHERE ConsecutivoInterno = @ConsecutivoInterno 
                             AND TipoDocumento = @TipoDocumento"

        ' The shared connection is opened here and closed in the Finally block, which runs on
        ' found, not found and error alike.
        ConexionDB.Conectar()

        Using comando As New MySqlCommand(consultaSQL, ConexionDB.Conexion)
            comando.Parameters.AddWithValue("@ConsecutivoInterno", IdFactura)
            comando.Parameters.AddWithValue("@TipoDocumento", TipoDoc)

            Try
                Using lector As MySqlDataReader = comando.ExecuteReader()
                    If lector.Read() Then
                        ClaveHC = lector("ClaveHacienda").ToString()
                        ConsecutivoHC = lector("ConsecutivoHacienda").ToString()
                        Resp = True
                    Else
                        MsgBox("Esta Factura no existe...")
                        Resp = False
                    End If
                End Using
            Catch ex As MySqlException
                ' Only MySqlException is caught; ClaveHC, ConsecutivoHC and Resp keep their
                ' previous values in that case.
                MsgBox("Error al buscar la factura: " & ex.Message)
            Finally
                ConexionDB.Desconectar()

            End Try
        End Using
    End Sub
    Private Sub BuscarCorreo()
        ' Always reads the single configuration row with Id 1.
        Dim consultaSQL As String = "SELECT CorreoElectronicoRecepcion,ClaveCorreo FROM hacienda 
                             WHERE Id = 1"

        ConexionDB.Conectar()

        Using comando As New MySqlCommand(consultaSQL, ConexionDB.Conexion)

            Try
                Using lector As MySqlDataReader = comando.ExecuteReader()
                    If lector.Read() Then
                        ' The values go into the text boxes, so the user can edit them before
                        ' sending; ValidarCampos and EnviarCorreo read the boxes, not the
                        ' database.
                        txtUsuario.Text = lector("CorreoElectronicoRecepcion").ToString()
                        txtPassword.Text = lector("ClaveCorreo").ToString()
                        Resp = True
                    Else
                        MsgBox("Correo de empresa no existe...")
                        Resp = False
                    End If
                End Using
            Catch ex As MySqlException
                MsgBox("Error al buscar la factura: " & ex.Message)
            Finally
                ConexionDB.Desconectar()

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Checks the Atv copies named by the current key and recopies all of them if any one is
    ''' missing.
    ''' </summary>
    Private Sub Revizar_Copias()
        ' Validamos que el campo de entrada no esté vacío
        If String.IsNullOrWhiteSpace(ClaveHC) Then
            MessageBox.Show("El campo no puede estar vacío.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Definir la carpeta de salida
        Dim carpetaSalida As String = Variables.FolderSalida & "Atv\"

        ' Definir los nombres esperados de los archivos
        Dim nombreXML As String = ClaveHC & ".xml"
        Dim nombrePDF As String = ClaveHC & ".pdf"
        Dim nombreRespuesta As String = ClaveHC & "_respuesta.xml"

        ' Rutas completas de los archivos en la carpeta Atv
        Dim rutaXML As String = Path.Combine(carpetaSalida, nombreXML)
        Dim rutaPDF As String = Path.Combine(carpetaSalida, nombrePDF)
        Dim rutaRespuesta As String = Path.Combine(carpetaSalida, nombreRespuesta)

        ' Verificamos si los archivos ya existen
        If File.Exists(rutaXML) AndAlso File.Exists(rutaPDF) AndAlso File.Exists(rutaRespuesta) Then
            lblMessagebox.Text = "Todos los archivos existen, no hacer nada"
        Else

            ' Ejecutar la función correspondiente si algún archivo no existe
            Copiar_Archivos()
        End If
    End Sub
    ''' <summary>
    ''' Copies the signed XML, the response XML and the PDF from Respaldos into Atv, renaming them
    ''' from the consecutive to the key; a consecutive X gives the source X_02_Firmado.xml and
    ''' targets named by the key.
    ''' </summary>
    Sub Copiar_Archivos()

        Dim rutaArchivo_01 As String = Variables.FolderSalida & "Respaldos\" & ConsecutivoHC.Trim & "_02_Firmado.xml"

        Try
            ' Without the signed XML the key cannot be read, so the method stops with a label
            ' message.
            If Not File.Exists(rutaArchivo_01) Then
                lblMessagebox.Text = "El archivo XML no existe: " & rutaArchivo_01
                Exit Sub
            End If

            Dim doc As New Xml.XmlDocument()
            ' The first Clave element anywhere in the document replaces ClaveHC; if there is none,
            ' the node is Nothing and reading InnerText throws, which the Catch reports before
            ' exiting.
            doc.Load(rutaArchivo_01)

            ' Asumimos que la factura tiene un nodo Clave
            ClaveHC = doc.GetElementsByTagName("Clave")(0).InnerText

        Catch ex As Exception
            MessageBox.Show("Error al leer el archivo XML: " & ex.Message)
            Exit Sub
        End Try


        ' Definir la carpeta de origen
        Dim carpetaEnvio As String = Path.Combine(Variables.FolderSalida & "Respaldos\")

        ' Rutas completas de los archivos originales
        Dim rutaOriginalXML As String = Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & "_02_Firmado.xml")


        ' The response file is optional: _07_RespuestaClave.xml is preferred, _05_RESP.xml is the
        ' fallback, and with neither the path stays empty and the response copy is skipped.
        Dim rutaOriginalRespuesta As String = ""
        If File.Exists(Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & "_07_RespuestaClave.xml")) Then
            rutaOriginalRespuesta = Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & "_07_RespuestaClave.xml")

        ElseIf File.Exists(Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & "_05_RESP.xml")) Then
            rutaOriginalRespuesta = Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & "_05_RESP.xml")

        End If

        ' The PDF is also optional; it is copied only if it exists.
        Dim rutaOriginalPDF As String = Path.Combine(carpetaEnvio, ConsecutivoHC.Trim & ".pdf")

        ' Verificar si los archivos existen antes de copiar
        If Not File.Exists(rutaOriginalXML) Then
            lblMessagebox.Text = "El archivo original 1 no existe: " & rutaOriginalXML
            Exit Sub
        End If


        ' Definir la carpeta de destino
        Dim carpetaDestino As String = Path.Combine(Variables.FolderSalida & "Atv")

        ' Definir nuevos nombres con clave del XML
        Dim nuevoNombreXML As String = ClaveHC & ".xml"
        ' The destination names use the key taken from the XML, which may differ from the key
        ' Revizar_Copias checked.
        Dim nuevoNombreRespuesta As String = ClaveHC & "_respuesta.xml"
        Dim nuevoNombrePDF As String = ClaveHC & ".pdf"

        ' Rutas completas de los archivos copiados
        Dim rutaCopiadaXML As String = Path.Combine(carpetaDestino, nuevoNombreXML)
        Dim rutaCopiadaRespuesta As String = Path.Combine(carpetaDestino, nuevoNombreRespuesta)
        Dim rutaCopiadaPDF As String = Path.Combine(carpetaDestino, nuevoNombrePDF)

        ' The destination folder is created on demand, and each File.Copy overwrites an existing
        ' target.
        Try
            ' Si la carpeta de destino no existe, crearla
            If Not Directory.Exists(carpetaDestino) Then
                Directory.CreateDirectory(carpetaDestino)
            End If

            ' Copiar los archivos con los nuevos nombres
            If File.Exists(rutaOriginalXML) Then
                File.Copy(rutaOriginalXML, rutaCopiadaXML, True)
            End If

            If Not String.IsNullOrEmpty(rutaOriginalRespuesta) Then
                If File.Exists(rutaOriginalRespuesta) Then
                    File.Copy(rutaOriginalRespuesta, rutaCopiadaRespuesta, True)
                End If
            End If

            If File.Exists(rutaOriginalPDF) Then
                File.Copy(rutaOriginalPDF, rutaCopiadaPDF, True)
            End If

            ' This message is shown even when the response or PDF was skipped because it did not
            ' exist.
            lblMessagebox.Text = "Los archivos se copiaron y renombraron con éxito."
        Catch ex As Exception
            MessageBox.Show("Error: ." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the message from the text boxes, attaches the files chosen by Variables.EnvioXml, and
    ''' sends it; the message is disposed on every exit path.
    ''' </summary>
    Private Sub EnviarCorreo()
        Dim mensaje As New MailMessage()
        Try
            ' Configurar el remitente y destinatario
            mensaje.From = New MailAddress(txtUsuario.Text, VariablesClases.Empresa.NombreComercial) ' Usuario de correo
            ' MailAddressCollection.Add accepts a comma-separated list, and a malformed address
            ' throws a FormatException that the outer Catch reports.
            mensaje.To.Add(txtDestinatario.Text)
            mensaje.Subject = txtSubject.Text
            mensaje.Body = txtBody.Text
            mensaje.IsBodyHtml = False

            ' Obtener rutas de los archivos adjuntos
            Dim carpetaSalida As String = Variables.FolderSalida & "Atv\"
            Dim nombreBase As String = ClaveHC

            ' Rutas de los archivos adjuntos
            Dim archivosAdjuntos() As String
            ' With EnvioXml the PDF, XML and response named by the current ClaveHC are attached;
            ' otherwise only the Ticket.txt written by CrearTicket.
            If Variables.EnvioXml = True Then
                archivosAdjuntos = {carpetaSalida & nombreBase & ".pdf", carpetaSalida & nombreBase & ".xml", carpetaSalida & nombreBase & "_respuesta.xml"}
            Else
                archivosAdjuntos = {Application.StartupPath & "\Ticket.txt"}
            End If

            ' Adjuntar los archivos si existen
            For Each archivo As String In archivosAdjuntos
                ' Any missing file aborts the whole send, so a partial email is never sent.
                If File.Exists(archivo) Then
                    mensaje.Attachments.Add(New Attachment(archivo))
                Else
                    MessageBox.Show("No se encontró el archivo: " & archivo, "Archivo faltante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mensaje.Dispose()
                    Exit Sub
                End If
            Next

            ' Configurar el servidor SMTP de Gmail
            Using clienteSmtp As New SmtpClient("smtp.gmail.com", 587)
                clienteSmtp.Credentials = New Net.NetworkCredential(txtUsuario.Text, txtPassword.Text)
                clienteSmtp.EnableSsl = True ' Habilitar SSL

                ' Enviar el correo
                clienteSmtp.Send(mensaje)
            End Using

            ' Mensaje de éxito
            MessageBox.Show("Correo enviado exitosamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Liberar recursos
            mensaje.Dispose()
        Catch ex As Exception
            mensaje.Dispose()
            MessageBox.Show("Error al enviar el correo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the fields in form order and stops at the first blank one, focusing it, so only one
    ''' warning appears per click.
    ''' </summary>
    Private Function ValidarCampos() As Boolean
        ' Validar campo Usuario
        If String.IsNullOrWhiteSpace(txtUsuario.Text) Then
            MessageBox.Show("Debe ingresar el usuario.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUsuario.Focus()
            Return False
        End If

        ' Validar campo Password
        If String.IsNullOrWhiteSpace(txtPassword.Text) Then
            MessageBox.Show("Debe ingresar la contraseña.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Focus()
            Return False
        End If

        ' Validar campo Destinatario
        If String.IsNullOrWhiteSpace(txtDestinatario.Text) Then
            MessageBox.Show("Debe ingresar el destinatario.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDestinatario.Focus()
            Return False
        End If

        ' Validar campo Asunto
        If String.IsNullOrWhiteSpace(txtSubject.Text) Then
            MessageBox.Show("Debe ingresar el asunto del correo.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSubject.Focus()
            Return False
        End If

        ' Validar campo Mensaje
        If String.IsNullOrWhiteSpace(txtBody.Text) Then
            MessageBox.Show("Debe ingresar el contenido del mensaje.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtBody.Focus()
            Return False
        End If

        ' Si todas las validaciones son correctas
        Return True
    End Function

    Public Sub CargarCliente()



        ' CargarDatosCliente must fill VariablesClases.Cliente before its email address is read.
        ConsultasSQL.CargarDatosCliente()

        txtDestinatario.Text = VariablesClases.Cliente.CorreoElectronico

    End Sub

    Private Sub btnDestino_Click_1(sender As Object, e As EventArgs) Handles btnDestino.Click
        ' The shared NombreForm is set before the client list opens, marking this form as the
        ' caller of that MDI child of Form1.
        Variables.NombreForm = "CorreosVentas"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()

    End Sub

    Private Sub btnEnviar_Click_1(sender As Object, e As EventArgs) Handles btnEnviar.Click
        If ValidarCampos() Then
            EnviarCorreo()
        End If
    End Sub
    ''' <summary>
    ''' Writes a plain-text receipt of the document to Ticket.txt: header from company data, one
    ''' line per detail row with its computed total, the summed total and the footers.
    ''' </summary>
    Private Sub CrearTicket()

        Dim sql As String = ""
        Dim tablaPrincipal As String = ""
        Dim tablaDetalle As String = ""
        Dim campoID As String = ""
        Dim campoFK As String = ""
        Dim IdProducto As String = ""
        Dim NombreProducto As String = ""
        Dim TotalDescuento As Double

        Dim FechaFac As String = ""
        Dim HoraFac As String = ""

        ' The table and column names are fixed literals chosen here, so the interpolated SQL below
        ' only ever contains one of these four sets.
        Select Case TipoDoc
            Case "1"
                tablaPrincipal = "factura"
                tablaDetalle = "facturadetalle"
                campoID = "Id"
                campoFK = "IdFactura"
            Case "2"
                tablaPrincipal = "notadebito"
                tablaDetalle = "notadebitodetalle"
                campoID = "Id"
                campoFK = "IdNotaDebito"
            Case "3"
                tablaPrincipal = "notacredito"
                tablaDetalle = "notacreditodetalle"
                campoID = "Id"
                campoFK = "IdNotaCredito"
            Case "4"
                tablaPrincipal = "tiquete"
                tablaDetalle = "tiquetedetalle"
                campoID = "Id"
                campoFK = "IdTiquete"
            Case Else
                MsgBox("Tipo de documento inválido.")
                Exit Sub
        End Select

        ' Obtener FECHA y HORA
        sql = $"SELECT Fecha, Hora FROM {tablaPrincipal} WHERE {campoID} = @Id"
        ConexionDB.Conectar()

        Using comando As New MySqlCommand(sql, ConexionDB.Conexion)
            ' IdFactura is matched against the main table's Id, the same value used as
            ' ConsecutivoInterno in BuscarFactura.
            comando.Parameters.AddWithValue("@Id", IdFactura)

            Try
                Using reader As MySqlDataReader = comando.ExecuteReader()
                    If reader.Read() Then
                        FechaFac = reader("Fecha").ToString()
                        HoraFac = reader("Hora").ToString()
                    Else
                        MsgBox("No se encontró el documento con ese ID.")
                        ConexionDB.Desconectar()
                        Exit Sub
                    End If
                End Using
            Catch ex As MySqlException
                ' After a database error the method continues with an empty date and time.
                MsgBox("Error al obtener la fecha y hora: " & ex.Message)
            Finally
                ConexionDB.Desconectar()
            End Try
        End Using

        ' Obtener detalle
        sql = $"
                SELECT 
                    td.IdProducto,
                    td.Cantidad,
                    td.Precio,
                    td.Impuesto,
                    td.Descuento,
                    td.MontoDescuento,
                    p.Detalle
                FROM 
                    {tablaDetalle} td
                JOIN 
                    productos p ON td.IdProducto = p.Codigo
                WHERE 
                    td.{campoFK} = @IdFactura"

        ' If the fill fails the table stays empty, so the ticket prints no items and a total of
        ' zero.
        Dim tablaTemporal As New DataTable()

        ConexionDB.Conectar()

        Using comando As New MySqlCommand(sql, ConexionDB.Conexion)
            comando.Parameters.AddWithValue("@IdFactura", IdFactura)

            Try
                Using adapter As New MySqlDataAdapter(comando)
                    adapter.Fill(tablaTemporal)
                End Using
            Catch ex As MySqlException
                MsgBox("Error al cargar el detalle: " & ex.Message)
            Finally
                ConexionDB.Desconectar()
            End Try
        End Using

        ' Generar el ticket
        Dim ticket As New clsImprimirRAW.CreaTicket


        ticket.TextoCentro(VariablesClases.Empresa.NombreComercial)
        ticket.TextoCentro(VariablesClases.Empresa.Cedula)
        ticket.TextoCentro(VariablesClases.Empresa.Telefono)
        ticket.TextoCentro(VariablesClases.Empresa.Direccion1)

        ticket.TextoCentro("**********************************")

        ticket.TextoIzquierda("")
        ticket.TextoCentro("Factura de Venta")

        ticket.TextoIzquierda("No Fac: " & IdFactura)
        ' Only the first ten characters of the date text are kept, dropping any time part that
        ' ToString adds.
        ticket.TextoIzquierda("Fecha: " & Mid(FechaFac, 1, 10) & " Hora: " & HoraFac)

        ticket.TextoIzquierda("Le Atendio: " & VariablesClases.Cajero.Nombre)
        ticket.TextoIzquierda("")

        ' These three helpers are called on the class itself, not on the ticket instance.
        clsImprimirRAW.CreaTicket.LineasGuion()
        clsImprimirRAW.CreaTicket.EncabezadoVenta()
        clsImprimirRAW.CreaTicket.LineasGuion()

        For Each row As DataRow In tablaTemporal.Rows
            IdProducto = row("IdProducto").ToString()
            NombreProducto = row("Detalle").ToString()
            Dim Cantidad As Double = Convert.ToDouble(row("Cantidad"))
            Dim Precio As Double = Convert.ToDouble(row("Precio"))
            Dim ImpuestoPorcentaje As Double = Convert.ToDouble(row("Impuesto"))
            Dim Descuento As Double = Convert.ToDouble(row("Descuento"))
            Dim MontoDescuento As Double = Convert.ToDouble(row("MontoDescuento"))

            ' Example: quantity 2, price 1000, discount 10 and tax 13 give subtotal 2000,
            ' discounted 1800, tax 234 and a line total of 2034.
            Dim Subtotal As Double = Cantidad * Precio
            Dim PrecioConDescuento As Double = Subtotal * (1 - Descuento / 100)
            Dim ImpuestoMonto As Double = PrecioConDescuento * (ImpuestoPorcentaje / 100)
            ' TotalDescuento sums these line totals including tax, so it holds the ticket's grand
            ' total.
            Dim Total As Double = PrecioConDescuento + ImpuestoMonto

            ' Acumular al total general
            TotalDescuento += Total

            ' The product name is cut to 14 characters to fit the ticket column.
            ticket.AgregaArticulo(Mid(NombreProducto, 1, 14), Precio.ToString("N2"), Cantidad, Total.ToString("N2"))

        Next


        clsImprimirRAW.CreaTicket.LineasGuion()
        ' Imprimir total al final del ticket

        ticket.TextoIzquierda(" ")
        ' Formatting with N2 and parsing back in the same culture rounds the sum to two decimals,
        ' so 2034.456 prints as 2034.46.
        ticket.AgregaTotales("Total", Double.Parse(TotalDescuento.ToString("N2")))

        ticket.TextoIzquierda(" ")
        ticket.TextoIzquierda(" ")
        ticket.TextoCentro("**********************************")
        ticket.TextoCentro(VariablesClases.Ticket.Pie1)
        ticket.TextoCentro(VariablesClases.Ticket.Pie2)
        ticket.TextoCentro(VariablesClases.Ticket.Pie3)
        ticket.TextoCentro("**********************************")

        ticket.TextoIzquierda(" ")

        ' This is the same path EnviarCorreo attaches when EnvioXml is off.
        Dim FileName As String = Application.StartupPath & "\" & "Ticket.txt"
        ticket.GuardarTicketEnArchivo(FileName)

    End Sub

    ''' <summary>
    ''' With the system-menu Close item removed in Load, this button is the form's own way to close.
    ''' </summary>
    Private Sub cmdSalir_Click_1(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
