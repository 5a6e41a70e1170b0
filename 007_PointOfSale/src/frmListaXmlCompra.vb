' Lists purchase invoice XML files from the Email subfolder of Variables.FolderSalida and lets the
' user view, check, back up and delete them, or open other forms on the selected one. The search
' runs on one of two background workers. The first lists every file whose root element is
' FacturaElectronica; the second lists only those last written on a chosen day. Both refill the
' shared dt table, which the completion handlers bind to the grid on the UI thread. The action
' buttons take the file name from the third grid column, pass it on through Variables.PasaCodigo
' and open other forms as MDI children of Form1. RevizaXML checks the issuer and each invoice line
' against MySQL and leaves the outcome in Respuesta before the purchase form opens.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Imports Zen.Barcode
Imports System.ComponentModel


Public Class frmListaXmlCompra
    ''' <summary>
    ''' Holds either the Email folder or a full file path. Each handler reassigns it before use, so
    ''' its value carried over from an earlier call is never relied on.
    ''' </summary>
    Dim rutaArchivo As String
    ''' <summary>
    ''' Backup folder, set only by RespadarArchivo just before copying.
    ''' </summary>
    Dim rutaRespaldo As String
    ''' <summary>
    ''' Outcome of RevizaXML. It is True only when the supplier exists and every LineaDetalle has a
    ''' linked product. It stays False for an invoice with no lines.
    ''' </summary>
    Dim Respuesta As Boolean

    ''' <summary>
    ''' Win32 imports used once in Load to strip Close from the window menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' Rebuilt from scratch by whichever worker runs. It is filled on the worker thread and bound
    ''' to the grid only in the RunWorkerCompleted handlers, after DoWork has finished.
    ''' </summary>
    Private dt As DataTable

    Private Sub frmListaXmlCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu, x As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' &H0 is MF_BYCOMMAND, so this removes the Close entry (SC_CLOSE, &HF060) of the
        ' window's system menu, wherever it sits.
        x = RemoveMenu(hMenu, &HF060, &H0)

        ' Both workers allow cancellation, and the completion handlers check e.Cancelled for that
        ' case.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True

        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
    End Sub

    Private Sub cmdBuscarFacturas_Click(sender As Object, e As EventArgs) Handles cmdBuscarFacturas.Click
        ' The date is written in the fixed dd/MM/yyyy form with the invariant culture.
        ' BackgroundWorker2 parses it back with the same pattern, so the result does not depend on
        ' the machine's regional settings.
        txtFilter.Text = datInicio.Value.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

        If rdbVerTodos.Checked = True Then
            ' The button stays disabled until a completion handler re-enables it, so
            ' RunWorkerAsync is not called again on a worker that is still running.
            cmdBuscarFacturas.Enabled = False
            pictloading.Visible = True

            BackgroundWorker1.RunWorkerAsync()
        End If

        If rdbVerFecha.Checked = True Then
            cmdBuscarFacturas.Enabled = False
            pictloading.Visible = True
            ' The date text reaches BackgroundWorker2_DoWork as e.Argument.
            BackgroundWorker2.RunWorkerAsync(txtFilter.Text)
        End If
    End Sub

    ''' <summary>
    ''' Scans the top level of the Email folder for *.xml files and loads each one. A file that
    ''' fails to parse or lacks a needed element throws inside the inner Try and is skipped with no
    ''' message, so the grid can show fewer rows than there are files. GetFiles sits outside every
    ''' Try, so a missing folder reaches the completion handler as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        rutaArchivo = Variables.FolderSalida & "Email\"

        Dim archivos() As String = IO.Directory.GetFiles(rutaArchivo, "*.xml", IO.SearchOption.TopDirectoryOnly)
        dt = New DataTable
        Dim item As DataRow

        Try
            dt.Columns.Add("Clave")
            dt.Columns.Add("Proveedor")
            dt.Columns.Add("Archivo")
            dt.Columns.Add("Fecha")

            For Each strFile As String In archivos
                Dim dateCreated As DateTime = System.IO.File.GetLastWriteTime(strFile)
                Dim objFso As IO.FileInfo = New IO.FileInfo(strFile)

                Dim xDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()

                Try
                    xDoc.Load(rutaArchivo & objFso.Name)

                    ' Only a FacturaElectronica root produces a row; any other root element is
                    ' passed over.
                    Select Case xDoc.DocumentElement.Name
                        Case "FacturaElectronica"
                            Dim Clave As String = xDoc.GetElementsByTagName("Clave").Item(0).InnerText
                            Dim Numero As String = xDoc.GetElementsByTagName("NumeroConsecutivo").Item(0).InnerText
                            ' Takes the first child element named Nombre under the first Emisor. A
                            ' missing Emisor gives Nothing and a NullReferenceException, which the
                            ' inner Catch absorbs.
                            Dim Proveedor As String = xDoc.GetElementsByTagName("Emisor").Item(0)("Nombre").InnerText

                            item = dt.NewRow
                            item.Item("Clave") = Clave
                            item.Item("Proveedor") = Proveedor
                            item.Item("Archivo") = objFso.Name
                            ' The column was added without a type, so it defaults to String and
                            ' the DateTime is stored as text.
                            item.Item("Fecha") = objFso.LastWriteTime
                            dt.Rows.Add(item)
                    End Select

                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            MessageBox.Show("Ocurrio un Error....!!!!   " & ex.ToString, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same scan as BackgroundWorker1 but keeps only files whose last write time falls
    ''' on the day passed in e.Argument. Here the directory listing and the date parse are inside
    ''' the outer Try. Their failures are shown from this method and never reach e.Error.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        rutaArchivo = Variables.FolderSalida & "Email\"

        Try
            Dim filtro As String = CStr(e.Argument)

            Dim archivos() As String = IO.Directory.GetFiles(rutaArchivo, "*.xml", IO.SearchOption.TopDirectoryOnly)
            dt = New DataTable
            Dim item As DataRow

            dt.Columns.Add("Clave")
            dt.Columns.Add("Proveedor")
            dt.Columns.Add("Archivo")
            dt.Columns.Add("Fecha")


            Dim provider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
            Dim format As String = "dd/MM/yyyy"
            Dim startDate As DateTime = DateTime.ParseExact(filtro, format, provider)
            ' The pattern has no time fields, so startDate is midnight of day D. The window
            ' therefore runs from D 00:00:00 to D 23:59:59, both ends inclusive.
            Dim endDate As New DateTime(startDate.Year, startDate.Month, startDate.Day, 23, 59, 59)

            For Each strFile As String In archivos
                ' This is the last write time, not the creation time, and it is the value compared
                ' against the window.
                Dim dateCreated As DateTime = System.IO.File.GetLastWriteTime(strFile)
                Dim objFso As IO.FileInfo = New IO.FileInfo(strFile)
                Dim xDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()

                Try
                    xDoc.Load(rutaArchivo & objFso.Name)

                    Select Case xDoc.DocumentElement.Name
                        Case "FacturaElectronica"
                            ' The date test is applied only after the root element has matched.
                            If dateCreated >= startDate And dateCreated <= endDate Then
                                Dim Clave As String = xDoc.GetElementsByTagName("Clave").Item(0).InnerText
                                Dim Numero As String = xDoc.GetElementsByTagName("NumeroConsecutivo").Item(0).InnerText
                                Dim Proveedor As String = xDoc.GetElementsByTagName("Emisor").Item(0)("Nombre").InnerText

                                item = dt.NewRow
                                item.Item("Clave") = Clave
                                item.Item("Proveedor") = Proveedor
                                item.Item("Archivo") = objFso.Name
                                item.Item("Fecha") = objFso.LastWriteTime
                                dt.Rows.Add(item)
                            End If
                    End Select

                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            MessageBox.Show("Ocurrio un Error....!!!!   " & ex.ToString, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the full scan. It binds dt and sets widths for the four columns,
    ''' in the order Clave, Proveedor, Archivo, Fecha. On an error it restores the button and hides
    ''' the loading picture.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Cancelled = True Then
            MessageBox.Show("La ación ha sido cancelada.")

        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("Seroducido un error durante la ejecución: " & e.Error.Message)
            pictloading.Visible = False
            cmdBuscarFacturas.Enabled = True

        Else
            dvgLista.Visible = True
            dvgLista.DataSource = dt
            lblCount.Text = dvgLista.RowCount.ToString

            With Me.dvgLista
                .Columns(0).Width = 365
                .Columns(1).Width = 300
                .Columns(2).Width = 400
                .Columns(3).Width = 150
            End With

            pictloading.Visible = False
            cmdBuscarFacturas.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Completion handler for the date-filtered scan, with the same binding and column widths as
    ''' BackgroundWorker1.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Cancelled = True Then
            MessageBox.Show("La ación ha sido cancelada.")

        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("Seroducido un error durante la ejecución: " & e.Error.Message)

        Else
            dvgLista.Visible = True
            dvgLista.DataSource = dt
            lblCount.Text = dvgLista.RowCount.ToString

            With Me.dvgLista
                .Columns(0).Width = 365
                .Columns(1).Width = 300
                .Columns(2).Width = 400
                .Columns(3).Width = 150
            End With

            pictloading.Visible = False
            cmdBuscarFacturas.Enabled = True
        End If
    End Sub

    Private Sub cmdVerXml_Click(sender As Object, e As EventArgs) Handles cmdVerXml.Click
        ' Each action button repeats these guards before reading CurrentRow.
        If dvgLista.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The handler stops only when there are no selected rows and also no current row.
        ' Otherwise the action uses CurrentRow, not the selection.
        If dvgLista.SelectedRows.Count = 0 And dvgLista.CurrentRow Is Nothing Then
            MessageBox.Show("Por favor, seleccione una fila primero", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Cells(2) is the Archivo column. The file may have been deleted since the list was built,
        ' so its existence is checked again here.
        rutaArchivo = Variables.FolderSalida + "Email\" + dvgLista.CurrentRow.Cells(2).Value
        If Not (File.Exists(rutaArchivo)) Then
            MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The bare file name is passed on, and rutaArchivoXml is cleared before the default form
        ' instance opens as an MDI child of Form1.
        Variables.PasaCodigo = Convert.ToString(dvgLista.CurrentRow.Cells(2).Value)
        Variables.rutaArchivoXml = ""
        frmVerXmlCompra.MdiParent = Form1
        frmVerXmlCompra.Show()
    End Sub

    Private Sub cmdFacturar_Click(sender As Object, e As EventArgs) Handles cmdFacturar.Click

        Dim Mensaje As DialogResult
        ' Yes opens the Cabys review, the same as cmdCabys. Any other answer validates the invoice
        ' and opens the purchase form.
        Mensaje = MessageBox.Show("¿Por favor revisar Cabys antes de guardar una factura?", "Salir", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Mensaje = Windows.Forms.DialogResult.Yes Then
            If dvgLista.RowCount = 0 Then
                MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If dvgLista.SelectedRows.Count = 0 And dvgLista.CurrentRow Is Nothing Then
                MessageBox.Show("Por favor, seleccione una fila primero")
                Exit Sub
            End If

            rutaArchivo = Variables.FolderSalida + "Email\" + dvgLista.CurrentRow.Cells(2).Value
            If Not (File.Exists(rutaArchivo)) Then
                MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Variables.PasaCodigo = Convert.ToString(dvgLista.CurrentRow.Cells(2).Value)
            Variables.rutaArchivoXml = ""
            frmRevizarCabys.MdiParent = Form1
            frmRevizarCabys.Show()

        Else
            If dvgLista.RowCount = 0 Then
                MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If dvgLista.SelectedRows.Count = 0 And dvgLista.CurrentRow Is Nothing Then
                MessageBox.Show("Por favor, seleccione una fila primero", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            rutaArchivo = Variables.FolderSalida + "Email\" + dvgLista.CurrentRow.Cells(2).Value
            If Not (File.Exists(rutaArchivo)) Then
                MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' RevizaXML shows its own message for each failure, so here a False result simply
            ' stops the handler. It also sets Variables.PasaCodigo from the current row.
            RevizaXML()

            If Respuesta = True Then
                Variables.rutaArchivoXml = ""
                frmCompraXml.MdiParent = Form1
                frmCompraXml.Show()
            End If
        End If
    End Sub

    Private Sub btnEliminarXml_Click(sender As Object, e As EventArgs) Handles btnEliminarXml.Click
        ' The handler refreshes the list by restarting BackgroundWorker1, and RunWorkerAsync
        ' throws on a busy worker, so it returns while either worker is running.
        If BackgroundWorker1.IsBusy Or BackgroundWorker2.IsBusy Then
            Exit Sub
        End If

        If dvgLista.SelectedRows.Count = 0 And dvgLista.CurrentRow Is Nothing Then
            MessageBox.Show("Por favor, seleccione una fila primero")
            Exit Sub
        End If

        RespadarArchivo()

        cmdBuscarFacturas.Enabled = False
        pictloading.Visible = True
        ' The refresh lists all files, whichever radio button is checked, and it runs even when
        ' the user declines the deletion.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, copies the selected file into the RespEmail folder and then deletes
    ''' it from Email. If a backup with that name already exists, it is not overwritten, but the
    ''' original is still deleted.
    ''' </summary>
    Private Sub RespadarArchivo()
        Dim ruta As String

        If dvgLista.RowCount > 0 Then
            ruta = Convert.ToString(dvgLista.CurrentRow.Cells(2).Value)
        Else
            Exit Sub
        End If

        Dim Mensaje As MsgBoxResult
        ' Question and YesNo are bit flags, so adding them combines both styles.
        Mensaje = MsgBox("En verdad desea borrar items de la lista..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso!")

        If Mensaje = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        rutaArchivo = Variables.FolderSalida & "Email\"
        rutaRespaldo = Variables.FolderSalida & "RespEmail\"

        Dim origen As String = rutaArchivo + ruta.Trim()
        Dim destino As String = rutaRespaldo + ruta

        If (File.Exists(origen)) Then
            If Not (File.Exists(destino)) Then
                ' CopyFile is called without the overwrite flag, so the File.Exists check just
                ' above stops it from throwing on an existing backup.
                My.Computer.FileSystem.CopyFile(rutaArchivo + ruta.Trim, rutaRespaldo + ruta.Trim)
            End If
        End If

        Dim rutaFE As String = rutaArchivo + ruta.Trim
        If (File.Exists(rutaFE)) Then
            ' The file is deleted whether or not a copy was made.
            File.Delete(rutaFE)
        End If

        MessageBox.Show("Archivo eliminado....!!!!", "Adelante...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Opens frmRevizarCabys for the selected file, with the same guards as cmdVerXml_Click.
    ''' </summary>
    Private Sub cmdCabys_Click(sender As Object, e As EventArgs) Handles cmdCabys.Click
        If dvgLista.RowCount = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dvgLista.SelectedRows.Count = 0 And dvgLista.CurrentRow Is Nothing Then
            MessageBox.Show("Por favor, seleccione una fila primero")
            Exit Sub
        End If

        rutaArchivo = Variables.FolderSalida + "Email\" + dvgLista.CurrentRow.Cells(2).Value
        If Not (File.Exists(rutaArchivo)) Then
            MessageBox.Show("EL XML YA NO EXISTE...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Variables.PasaCodigo = Convert.ToString(dvgLista.CurrentRow.Cells(2).Value)
        Variables.rutaArchivoXml = ""
        frmRevizarCabys.MdiParent = Form1
        frmRevizarCabys.Show()
    End Sub

    ''' <summary>
    ''' Validates the selected invoice in three steps. It loads the file and reads
    ''' Emisor/Identificacion/Numero. It then finds that supplier's Id in Proveedores. Finally it
    ''' checks each LineaDetalle's supplier code against the CodigoProveedor link to Productos. It
    ''' stops at the first line with no match and shows that line's code.
    ''' </summary>
    Private Sub RevizaXML()
        Respuesta = False

        If dvgLista.Rows.Count = 0 Then
            MessageBox.Show("No hay datos para procesar...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' PasaCodigo is taken from the current row.
        If dvgLista.CurrentRow IsNot Nothing Then
            Variables.PasaCodigo = Convert.ToString(dvgLista.CurrentRow.Cells(2).Value)
        End If

        rutaArchivo = Variables.FolderSalida & "Email\"

        Dim SQL As String = ""
        Dim CodProveedor As String = ""
        Dim Detalle As String = ""
        Dim IdProveedor As String = ""
        Dim Cedula As String = ""

        Dim doc As New Xml.XmlDocument

        Try
            doc.Load(rutaArchivo + Variables.PasaCodigo.Trim)
            ' Each Item in this chain returns Nothing when the element is absent. The next step
            ' then throws, and the Catch reports the error and leaves Respuesta False.
            Cedula = doc.GetElementsByTagName("Emisor").Item(0).Item("Identificacion").Item("Numero").InnerText

            ConexionDB.Conectar()
            Dim dato As MySqlDataReader = ConexionDB.buscar("Proveedores", "*", "WHERE Cedula=?", New Object() {Cedula.Trim})

            Respuesta = False
            If ConexionDB.hayDatos(dato) Then
                dato.Read()
                ' Only the first matching supplier row is read.
                IdProveedor = dato("Id").ToString.Trim

            Else
                MessageBox.Show("Proveedor o número de cédula no existe...!!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Respuesta = False
                ' Leaving from inside Try still runs Finally, which disconnects.
                Exit Sub
            End If
            ConexionDB.Desconectar()

            Dim items As Xml.XmlNodeList = doc.GetElementsByTagName("FacturaElectronica")
            ' items(0) is the root element, which the listing already required to be
            ' FacturaElectronica.
            Dim linea As Xml.XmlNodeList = DirectCast(items(0), Xml.XmlElement).GetElementsByTagName("LineaDetalle")

            Respuesta = False
            For Each ndoLinea As Xml.XmlElement In linea
                ' This is reset for every line, so a line without CodigoComercial is searched with
                ' an empty code rather than the previous line's code.
                CodProveedor = ""
                Dim xp As Xml.XmlNodeList = ndoLinea.GetElementsByTagName("CodigoComercial")

                Dim xnList As Xml.XmlNodeList
                If xp.Count > 0 Then
                    ' Only the first CodigoComercial of a line and its first Codigo are used.
                    xnList = DirectCast(xp(0), Xml.XmlElement).GetElementsByTagName("Codigo")
                    If xnList.Count > 0 Then
                        CodProveedor = xnList(0).InnerText
                    End If

                End If

                Dim xnDetalle As Xml.XmlNodeList
                xnDetalle = ndoLinea.GetElementsByTagName("Detalle")
                If xnDetalle.Count > 0 Then
                    Detalle = xnDetalle(0).InnerText
                End If

                ' The supplier Id and code go in as parameters, not as text joined into the SQL.
                SQL = "SELECT Productos.Codigo, Productos.Detalle, Productos.Tarifa, Productos.Costo, Productos.Precio1, Productos.Precio2, Productos.Precio3, Productos.Utilidad1, Productos.Utilidad2, Productos.Utilidad3, CodigoProveedor.IdProveedor, CodigoProveedor.CodigoProveedor FROM Productos INNER JOIN CodigoProveedor ON Productos.Codigo = CodigoProveedor.CodigoAlmacen WHERE CodigoProveedor.IdProveedor = @IdProveedor AND CodigoProveedor.CodigoProveedor = @CodigoProveedor"

                ConexionDB.Conectar()
                Dim Cmd As New MySqlCommand(SQL, ConexionDB.Conexion)

                Cmd.Parameters.AddWithValue("@IdProveedor", IdProveedor)
                Cmd.Parameters.AddWithValue("@CodigoProveedor", CodProveedor)

                Dim DtR As MySqlDataReader = Cmd.ExecuteReader

                ' One joined row is enough for the line to pass. Respuesta ends True only if no
                ' later line fails.
                If DtR.Read() Then
                    Respuesta = True
                Else
                    MessageBox.Show("El dato de uno o varios productos,el código ligado al proveedor no existe...!!!  " & CodProveedor & "  " & Detalle, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Respuesta = False
                    Exit Sub
                End If

                Cmd = Nothing
                DtR = Nothing

                ' The connection is closed and reopened for every invoice line.
                ConexionDB.Desconectar()
            Next
            ConexionDB.Desconectar()
        Catch ex As Exception
            Respuesta = False
            MessageBox.Show("Ha ocurrido un error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on every exit path, including the early Exit Sub statements inside the
            ' loop.
            ConexionDB.Desconectar()
        End Try
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Load removed the system menu's Close entry, which also disables the title bar close
        ' button, so this button is the provided way to close the form.
        Me.Close()
    End Sub

End Class
