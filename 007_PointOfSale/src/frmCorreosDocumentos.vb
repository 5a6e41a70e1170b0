' Emails an estimate or quotation as a PDF attachment. On load, the form reads the document number
' and type from shared globals. It fills one header table (the estimate joined to its client) and
' one detail table (the lines joined to product names). It draws both with PdfSharp into a fixed
' file under the startup folder, then loads the sender account from the hacienda settings row into
' the user and password boxes. Sending validates every box, rebuilds the same file name from the
' document type and attaches it, so the name written at load and the one attached at send must
' stay in step.
Imports System.IO
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Public Class frmCorreosDocumentos
    Dim IdFactura As String
    ''' <summary>
    ''' Either "Estimado" or "Cotizacion". The same value picks the PDF name both when it is written
    ''' at load and when it is attached at send, and any other value stops both.
    ''' </summary>
    Dim TipoDoc As String
    ''' <summary>
    ''' Set by BuscarCorreo to record whether the hacienda row holding the sender account was found.
    ''' </summary>
    Dim Resp As Boolean = False
    ''' <summary>
    ''' Document header: zero or one row from estimado left-joined to clientes. Every header and
    ''' totals section checks Rows.Count before reading row 0.
    ''' </summary>
    Private dtEstimado As New DataTable
    ''' <summary>
    ''' One row per document line, with the product name brought in as ProductoDetalle.
    ''' </summary>
    Private dtDetalle As New DataTable
    ''' <summary>
    ''' True only after both queries in LlenarDatosFactura succeed; Load uses it to decide whether
    ''' to build a PDF at all.
    ''' </summary>
    Private DatosCargados As Boolean = False
    Dim rutaArchivo As String = ""
    Private ValorExonerado As Integer
    Dim FormatoDerecha As New StringFormat
    Protected Ratio As Single = 0
    Protected CurrRow As Integer = 0

    ''' <summary>
    ''' Win32 imports used at load to strip the close command from the window menu, which also
    ''' disables the title-bar X.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmCorreosDocumentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SysMenu As Integer
        Dim Ret As Integer

        SysMenu = GetSystemMenu(Me.Handle, 0)
        ' &H0 is MF_BYCOMMAND, so &HF060 is the command id of the entry removed from this
        ' window's system menu (SC_CLOSE), not a position.
        Ret = RemoveMenu(SysMenu, &HF060, &H0)

        ' PasaCodigo and PasaTipoDocumento are shared values the caller must set before showing
        ' this form; copying them keeps later handlers on the values in force when the form
        ' opened.
        IdFactura = PasaCodigo
        TipoDoc = PasaTipoDocumento
        ' The trimmed code is passed to an Integer parameter, so it must be numeric text.
        LlenarDatosFactura(PasaCodigo.Trim)
        If Not DatosCargados Then
            ' No PDF is built for this document, so an earlier one must not be sent.
            btnEnviar.Enabled = False
            Exit Sub
        End If
        Select Case TipoDoc
            Case "Estimado"
                ' Each type has one fixed file name, so each load rewrites the previous PDF of
                ' that type.
                rutaArchivo = System.IO.Path.Combine(Application.StartupPath, "Estimado.pdf")
            Case "Cotizacion"
                rutaArchivo = System.IO.Path.Combine(Application.StartupPath, "Cotizacion.pdf")
            Case Else
                MsgBox("Tipo de documento inválido.")
                Exit Sub
        End Select

        ExportarFacturaAPdf(rutaArchivo)
        ' Runs after the PDF is saved. If this lookup finds nothing, the user and password boxes
        ' stay empty and ValidarCampos blocks sending until they are typed.
        BuscarCorreo()
    End Sub

    ''' <summary>
    ''' Both queries read the estimado tables whatever TipoDoc is, and both use the same id: matched
    ''' against estimado.Id for the header and estimadodetalle.IdEstimado for the lines.
    ''' </summary>
    Public Sub LlenarDatosFactura(ByVal numeroFactura As Integer)
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        DatosCargados = False

        If Conectar() = True Then
            Try
                ' Limpiar DataTables antes de llenarlos
                dtEstimado.Clear()
                dtDetalle.Clear()

                ' Obtener datos de la factura principal
                strSQL = "SELECT e.*, c.* 
                                 FROM estimado e
                                 LEFT JOIN clientes c ON e.IdCliente = c.Id
                                 WHERE e.Id = @Id"
                Using cmd As New MySqlCommand(strSQL, Conexion)
                    cmd.Parameters.AddWithValue("@Id", numeroFactura)
                    Using sqlDat As New MySqlDataAdapter(cmd)
                        sqlDat.Fill(dtEstimado)
                    End Using
                End Using

                ' Obtener detalles de la factura
                strSQL1 = "SELECT ed.*, p.Detalle AS ProductoDetalle
                                FROM estimadodetalle ed
                                LEFT JOIN productos p ON ed.IdProducto = p.Codigo
                                WHERE ed.IdEstimado = @Id; "
                Using cmd As New MySqlCommand(strSQL1, Conexion)
                    cmd.Parameters.AddWithValue("@Id", numeroFactura)
                    Using sqlDat As New MySqlDataAdapter(cmd)
                        sqlDat.Fill(dtDetalle)
                    End Using
                End Using
                ' Reached only when both fills succeed; an exception leaves the flag False after
                ' its message, and Finally closes the connection in every case.
                DatosCargados = True

            Catch ex As Exception
                MsgBox("Error al obtener los datos de la factura: " & ex.Message)
            Finally
                Desconectar()
            End Try
        Else
            MsgBox("No se pudo establecer conexión con la base de datos.")
        End If
    End Sub

    ''' <summary>
    ''' Draws on Letter pages measured in points: company and client header, column header, one line
    ''' per detail row, totals and footer. It starts a new page whenever the next line would pass 50
    ''' points above the bottom, then saves to the given path.
    ''' </summary>
    Public Sub ExportarFacturaAPdf(ByVal rutaArchivo As String)
        Dim pdfDoc As New PdfDocument()
        ' With no header row, the title is just "Factura ".
        pdfDoc.Info.Title = "Factura " & If(dtEstimado.Rows.Count > 0, dtEstimado.Rows(0)("Id").ToString(), "")

        Dim page As PdfPage = pdfDoc.AddPage()
        page.Size = PageSize.Letter

        Dim gfx As XGraphics = XGraphics.FromPdfPage(page)
        Dim fontTitulo As XFont = New XFont("Courier New", 14, XFontStyle.Bold)
        Dim fontNormal As XFont = New XFont("Courier New", 9, XFontStyle.Regular)

        ' Formatos de alineación
        Dim formatDerecha As New XStringFormat() With {.Alignment = XStringAlignment.Far, .LineAlignment = XLineAlignment.Near}
        Dim formatIzquierda As New XStringFormat() With {.Alignment = XStringAlignment.Near, .LineAlignment = XLineAlignment.Near}

        ' Coordenadas iniciales
        Dim y As Double = 40
        Dim posX As Double = 40
        Dim lineHeight As Double = 15

        ' EMPRESA
        y = DibujarEncabezadoEmpresaYCliente(gfx, fontTitulo, fontNormal, posX, y)
        DibujarEncabezadoColumnas(gfx, fontNormal, posX, y)
        y += lineHeight * 2

        ' DETALLE DE PRODUCTOS
        For Each row As DataRow In dtDetalle.Rows
            ' Verificar si se necesita nueva página
            If y + lineHeight > page.Height.Point - 50 Then
                page = pdfDoc.AddPage()
                page.Size = PageSize.Letter
                gfx = XGraphics.FromPdfPage(page)
                y = 40
                DibujarEncabezadoColumnas(gfx, fontNormal, posX, y)
                y += lineHeight * 2
            End If

            ' Columns are fixed boxes measured from x 40: quantity right-aligned in 40 to 80,
            ' description from 90, price ending at 350, tax at 450 and line total at 570.
            gfx.DrawString(Format(CDec(row("Cantidad")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX, y, 40, lineHeight), formatDerecha)
            ' PadRight then Substring keeps the name at exactly 20 characters, so short names
            ' cannot make Substring throw and long ones are cut. A product missing from the LEFT
            ' JOIN gives DBNull, whose ToString is empty and prints as blanks.
            gfx.DrawString(row("ProductoDetalle").ToString().PadRight(20).Substring(0, 20), fontNormal, XBrushes.Black, New XRect(posX + 50, y, 200, lineHeight), formatIzquierda)
            gfx.DrawString(Format(CDec(row("Precio")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 250, y, 60, lineHeight), formatDerecha)
            gfx.DrawString(Format(CDec(row("Impuesto")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 350, y, 60, lineHeight), formatDerecha)
            gfx.DrawString(Format(CDec(row("TotalLinea")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 450, y, 80, lineHeight), formatDerecha)
            y += lineHeight
        Next

        y += 10
        ' Verificar si hay suficiente espacio para el total
        If y + (lineHeight * 4) > page.Height.Point - 50 Then
            page = pdfDoc.AddPage()
            page.Size = PageSize.Letter
            gfx = XGraphics.FromPdfPage(page)
            y = 40
        End If
        ' TOTAL
        gfx.DrawString(New String("="c, 99), fontNormal, XBrushes.Black, posX, y) : y += lineHeight
        If dtEstimado.Rows.Count > 0 Then
            Dim rowFactura As DataRow = dtEstimado.Rows(0)
            ' Definir ancho fijo para todas las cajas de total
            Dim anchoCaja As Double = 120
            Dim anchoValor As Double = 80

            gfx.DrawString("SUB-TOTAL", fontNormal, XBrushes.Black, New XRect(posX + 320, y, anchoCaja, lineHeight), formatIzquierda)
            gfx.DrawString(Format(CDec(rowFactura("SubTotal")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 330 + anchoCaja, y, anchoValor, lineHeight), formatDerecha) : y += lineHeight
            gfx.DrawString("DESCUENTO", fontNormal, XBrushes.Black, New XRect(posX + 320, y, anchoCaja, lineHeight), formatIzquierda)
            gfx.DrawString(Format(CDec(rowFactura("DescTotal")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 330 + anchoCaja, y, anchoValor, lineHeight), formatDerecha) : y += lineHeight
            gfx.DrawString("IMPUESTO", fontNormal, XBrushes.Black, New XRect(posX + 320, y, anchoCaja, lineHeight), formatIzquierda)
            gfx.DrawString(Format(CDec(rowFactura("ImpVenta")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 330 + anchoCaja, y, anchoValor, lineHeight), formatDerecha) : y += lineHeight
            gfx.DrawString("TOTAL", fontNormal, XBrushes.Black, New XRect(posX + 320, y, anchoCaja, lineHeight), formatIzquierda)
            gfx.DrawString(Format(CDec(rowFactura("Total")), "0.00"), fontNormal, XBrushes.Black, New XRect(posX + 330 + anchoCaja, y, anchoValor, lineHeight), formatDerecha)
        End If
        ' PIE DE PÁGINA
        Dim footerLines As String() = {
            "Transferencia bancaria a la cuenta:",
            "Validez de este estimado: 7 días",
            "Este documento es estimado/cotización/proforma y no tiene validez fiscal.",
            "La factura oficial se emitirá al recibir el pago correspondiente.",
            "Cualquier modificación debe ser acordada por ambas partes.",
            "",
            "Gracias por su preferencia",
            "Atentamente",
            "Firma """ & Empresa.Representante & """"
        }

        ' Each footer line is checked on its own, so the footer may split across two pages.
        For Each line In footerLines
            ' Verificar si se necesita nueva página para el pie de página
            If y + lineHeight > page.Height.Point - 50 Then
                page = pdfDoc.AddPage()
                page.Size = PageSize.Letter
                gfx = XGraphics.FromPdfPage(page)
                y = 40
            End If
            gfx.DrawString(line, fontNormal, XBrushes.Black, posX, y) : y += lineHeight
        Next


        ' This writes the file that EnviarCorreo later looks for by the same name.
        pdfDoc.Save(rutaArchivo)
        pdfDoc.Close()
    End Sub

    ''' <summary>
    ''' Draws the company block from the shared Empresa values and, when a header row exists, the
    ''' document id, date and client fields, advancing y by fixed steps and returning the next free
    ''' y.
    ''' </summary>
    Private Function DibujarEncabezadoEmpresaYCliente(gfx As XGraphics, fuenteTitulo As XFont, fuenteNormal As XFont, X As Double, y As Double) As Double
        gfx.DrawString(Empresa.NombreComercial, fuenteTitulo, XBrushes.Black, X, y) : y += 20
        gfx.DrawString(Empresa.Representante, fuenteNormal, XBrushes.Black, X, y) : y += 15
        gfx.DrawString(Empresa.Cedula, fuenteNormal, XBrushes.Black, X, y) : y += 15
        gfx.DrawString(Empresa.Telefono, fuenteNormal, XBrushes.Black, X, y) : y += 15
        gfx.DrawString("Correo: " & Empresa.CorreoElectronico, fuenteNormal, XBrushes.Black, X, y) : y += 15
        gfx.DrawString("Dirección: " & Empresa.Direccion1, fuenteNormal, XBrushes.Black, X, y) : y += 15

        If dtEstimado.Rows.Count > 0 Then
            Dim row As DataRow = dtEstimado.Rows(0)
            gfx.DrawString($"Documento: {row("Id")}   Fecha: {row("Fecha")}", fuenteNormal, XBrushes.Black, X, y) : y += 20
            gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y) : y += 10
            gfx.DrawString($"Cliente: {row("NombreComercial")}", fuenteNormal, XBrushes.Black, X, y) : y += 15
            gfx.DrawString($"Cédula: {row("Cedula")}", fuenteNormal, XBrushes.Black, X, y) : y += 15
            gfx.DrawString($"Tel: {row("Telefono")}", fuenteNormal, XBrushes.Black, X, y) : y += 15
            gfx.DrawString($"Email: {row("CorreoElectronico")}", fuenteNormal, XBrushes.Black, X, y) : y += 15
            gfx.DrawString($"Dirección: {row("Direccion")}", fuenteNormal, XBrushes.Black, X, y) : y += 25
            gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y) : y += 15

        End If
        Return y
    End Function

    Private Sub DibujarEncabezadoColumnas(gfx As XGraphics, fuenteNormal As XFont, X As Double, y As Double)
        ' The titles are spaced with blanks in the monospaced font, so moving the column boxes in
        ' ExportarFacturaAPdf means realigning this string by hand.
        gfx.DrawString("Cant         Descripción                            Precio           Impuesto            Sub-Total", fuenteNormal, XBrushes.Black, X, y)
        ' Because y is ByVal, this increment only places the separator and is not seen by the
        ' caller.
        y += 15
        gfx.DrawString(New String("="c, 99), fuenteNormal, XBrushes.Black, X, y)
    End Sub

    ''' <summary>
    ''' Loads the sender address and its password from the hacienda row with Id 1; EnviarCorreo uses
    ''' them as the From address and SMTP credentials. A missing row or a MySqlException leaves the
    ''' boxes as they were, and other exception types are not caught here.
    ''' </summary>
    Private Sub BuscarCorreo()
        Dim strSQL As String = "SELECT CorreoElectronicoRecepcion,ClaveCorreo FROM hacienda 
                             WHERE Id = 1"

        If Conectar() = False Then
            MsgBox("No se pudo establecer conexión con la base de datos.")
            Exit Sub
        End If

        Using cmd As New MySqlCommand(strSQL, Conexion)
            Try
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        txtUsuario.Text = reader("CorreoElectronicoRecepcion").ToString()
                        txtPassword.Text = reader("ClaveCorreo").ToString()
                        Resp = True
                    Else
                        MsgBox("Correo de empresa no existe...")
                        Resp = False
                    End If
                End Using
            Catch ex As MySqlException
                MsgBox("Error al buscar la factura: " & ex.Message)
            Finally
                Desconectar()
            End Try
        End Using

    End Sub

    Private Sub btnDestino_Click(sender As Object, e As EventArgs) Handles btnDestino.Click
        ' Sets the shared NombreForm marker to this form's name before opening the client list as
        ' an MDI child of Form1.
        NombreForm = "CorreosDocumentos"
        frmListaClientes.MdiParent = Form1
        frmListaClientes.Show()
    End Sub

    Private Sub btnEnviar_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        If ValidarCampos() Then
            EnviarCorreo()
        End If
    End Sub

    ''' <summary>
    ''' Checks the boxes in screen order and stops at the first blank or whitespace-only one,
    ''' warning and focusing it. Address format is not checked here; a malformed address surfaces as
    ''' an exception caught in EnviarCorreo.
    ''' </summary>
    Private Function ValidarCampos() As Boolean
        ' Validación usuario
        If String.IsNullOrWhiteSpace(txtUsuario.Text) Then
            MessageBox.Show("Debe ingresar el usuario.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUsuario.Focus()
            Return False
        End If

        ' Validación password
        If String.IsNullOrWhiteSpace(txtPassword.Text) Then
            MessageBox.Show("Debe ingresar la contraseña.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Focus()
            Return False
        End If

        ' Validación destinatario
        If String.IsNullOrWhiteSpace(txtDestinatario.Text) Then
            MessageBox.Show("Debe ingresar el destinatario.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDestinatario.Focus()
            Return False
        End If

        ' Validación asunto
        If String.IsNullOrWhiteSpace(txtSubject.Text) Then
            MessageBox.Show("Debe ingresar el asunto del correo.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSubject.Focus()
            Return False
        End If

        ' Validación cuerpo del mensaje
        If String.IsNullOrWhiteSpace(txtBody.Text) Then
            MessageBox.Show("Debe ingresar el contenido del mensaje.", "Campo requerido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtBody.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Builds a plain-text message from the boxes, attaches the PDF written at load, and sends it
    ''' through an SMTP server on port 587 with SSL, logging in with the user and password shown in
    ''' the form.
    ''' </summary>
    Private Sub EnviarCorreo()
        Dim mail As New MailMessage()
        Try
            ' MailAddress and To.Add throw FormatException on malformed addresses, which the Catch
            ' below reports; To.Add also accepts several addresses separated by commas.
            mail.From = New MailAddress(txtUsuario.Text, Empresa.NombreComercial)
            mail.To.Add(txtDestinatario.Text)
            mail.Subject = txtSubject.Text
            mail.Body = txtBody.Text
            mail.IsBodyHtml = False

            ' Seleccionar la ruta de archivo según el tipo de documento
            Dim archivos1 As String()
            Select Case TipoDoc
                Case "Estimado"
                    ' The path is rebuilt here instead of reusing rutaArchivo, so it must match
                    ' the names used in Load.
                    archivos1 = New String() {Application.StartupPath & "\Estimado.pdf"}
                Case "Cotizacion"
                    archivos1 = New String() {Application.StartupPath & "\Cotizacion.pdf"}
                Case Else
                    MsgBox("Tipo de documento inválido.")
                    Exit Sub
            End Select

            ' Validar que todos los archivos existen antes de adjuntar
            For Each archivo In archivos1
                ' A missing file stops the send with a warning rather than sending without the
                ' attachment.
                If File.Exists(archivo) Then
                    mail.Attachments.Add(New Attachment(archivo))
                Else
                    MessageBox.Show("No se encontró el archivo: " & archivo, "Archivo faltante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next

            Using smtp As New SmtpClient("smtp.gmail.com", 587)
                smtp.Credentials = New System.Net.NetworkCredential(txtUsuario.Text, txtPassword.Text)
                smtp.EnableSsl = True

                smtp.Send(mail)
            End Using
            MessageBox.Show("Correo enviado exitosamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Disposing the message also disposes its attachments, releasing the open PDF so a
            ' later load can rewrite it.
            mail.Dispose()
        Catch ex As Exception
            mail.Dispose()
            MessageBox.Show("Error al enviar el correo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs CargarDatosCliente first, then copies the shared Cliente's email into the recipient
    ''' box, replacing anything typed there.
    ''' </summary>
    Public Sub CargarCliente()
        CargarDatosCliente()
        Me.txtDestinatario.Text = Cliente.CorreoElectronico

    End Sub

    ''' <summary>
    ''' The form's own way out, since the window-menu close command is removed at load.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
